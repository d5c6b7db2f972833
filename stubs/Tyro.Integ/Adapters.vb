' Stand-in for the Tyro.Integ terminal library: one terminal inside the process, no device.
' The adapters work on that terminal (Terminal.vb). posInfo may be Nothing.
Imports Tyro.Integ.Domain
Imports Tyro.Integ.Terminal

Namespace Tyro.Integ

    ' Claims and cancels on the terminal. A cancel finds an approved claim by its transaction id.
    Public Class TerminalAdapterHealthpoint

        Public Sub New(posInfo As POSInformation)
        End Sub

        Public Function ClaimMidTid(mid As String, tid As String, providerId As String, serviceType As String, claimItemCount As Integer, totalCents As Long, claimItemsXml As String) As ITransactionResult
            Return Run(mid, tid, providerId, serviceType,
                Sub(t)
                    Dim items = Read(claimItemsXml)
                    ' The outcome comes from the TYRO_STUB_RESULT setting, in any letter case,
                    ' instead of a terminal or fund: CANCELLED and ERROR force those results and
                    ' anything else lodges the claim.
                    Dim outcome = Setting("TYRO_STUB_RESULT").ToUpperInvariant()
                    t.ClaimCents = totalCents
                    If items Is Nothing Then
                        Fail(t, "HP03", "The claim items could not be read.")
                    ElseIf items.Count <> claimItemCount Then
                        Fail(t, "HP01", "The item count " & claimItemCount & " does not match the " & items.Count & " claim items.")
                    ElseIf items.Sum(AddressOf Cents) <> totalCents Then
                        Fail(t, "HP02", "The total " & totalCents & " does not match the claim items.")
                    ElseIf Not Confirm(t) OrElse outcome = "CANCELLED" Then
                        t.Result = "CANCELLED"
                    ElseIf outcome = "ERROR" Then
                        Fail(t, "HP09", "Terminal error.")
                    Else
                        Lodge(t, items, outcome)
                    End If
                End Sub)
        End Function

        Public Function CancelMidTid(mid As String, tid As String, providerId As String, serviceType As String, claimItemCount As Integer, totalCents As Long, transactionId As String, claimItemsXml As String) As ITransactionResult
            Return Run(mid, tid, providerId, serviceType,
                Sub(t)
                    Dim claim = Journal.Find(Function(j) j.TransactionID = transactionId AndAlso Paid(j))
                    If Not Confirm(t) Then
                        t.Result = "CANCELLED"
                    ElseIf claim Is Nothing Then
                        t.Result = "DECLINED"
                        t.PhfCode = "05"
                        t.PhfDescription = "No approved claim " & transactionId & " to cancel"
                    Else
                        claim.Cancelled = True
                        t.Result = "APPROVED"
                        t.PhfCode = "00"
                        t.PhfDescription = "Claim " & transactionId & " cancelled"
                    End If
                End Sub)
        End Function
    End Class

    ' Every headless adapter made in the process hears the terminal's questions and completions.
    Public Class TerminalAdapterHeadless

        Public Event QuestionAsked(question As Question)
        Public Event TransactionCompleted(transaction As Transaction)

        Public Sub New(posInfo As POSInformation)
            Listeners.Add(Me)
        End Sub

        Public Sub AnswerQuestion(answer As String)
            Terminal.Answer(answer)
        End Sub

        Friend Sub Ask(question As Question)
            RaiseEvent QuestionAsked(question)
        End Sub

        Friend Sub Complete(transaction As Transaction)
            RaiseEvent TransactionCompleted(transaction)
        End Sub
    End Class

    Public Class TerminalAdapterReports

        Public Function HealthpointClaimsReconciliationReportMidTid(mid As String, tid As String, reportDate As String) As IReport
            Return Report(mid, tid, reportDate, False)
        End Function

        Public Function HealthpointPaymentsReconciliationReportMidTid(mid As String, tid As String, reportDate As String) As IReport
            Return Report(mid, tid, reportDate, True)
        End Function
    End Class

    ' What the terminal hands back: a transaction, a report text, or itself as the error.
    Friend Class Outcome
        Implements ITransactionResult, IReport, IError

        Private ReadOnly _message As String
        Private ReadOnly _transaction As Transaction
        Private ReadOnly _text As String

        Friend Sub New(errorMessage As String, Optional transaction As Transaction = Nothing, Optional text As String = "")
            _message = errorMessage
            _transaction = transaction
            _text = text
        End Sub

        Public Function GetError() As IError Implements ITransactionResult.GetError, IReport.GetError
            Return If(_message Is Nothing, Nothing, Me)
        End Function

        Public Function GetErrorMessage() As String Implements IError.GetErrorMessage
            Return _message
        End Function

        Public Function GetTransaction() As ITransaction Implements ITransactionResult.GetTransaction
            Return _transaction
        End Function

        Public Function GetText() As String Implements IReport.GetText
            Return _text
        End Function
    End Class

End Namespace
