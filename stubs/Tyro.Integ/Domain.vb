' Stand-in for the Tyro.Integ terminal library: one terminal inside the process, no device.
' The domain types the adapters hand back. String getters give "" when unset.
Namespace Tyro.Integ.Domain

    Public Class POSInformation
    End Class

    Public Interface IError
        Function GetErrorMessage() As String
    End Interface

    Public Interface ITransactionResult
        Function GetError() As IError
        Function GetTransaction() As ITransaction
    End Interface

    Public Interface IReport
        Function GetError() As IError
        Function GetText() As String
    End Interface

    Public Interface ITransaction
        Function GetResult() As String
        Function GetHealthpointErrorCode() As String
        Function GetHealthpointErrorDescription() As String
        Function GetHealthpointClaimItems() As String
        Function GetHealthpointFreeText() As String
        Function GetHealthpointGapAmount() As String
        Function GetHealthpointMemberNumber() As String
        Function GetHealthpointMessages() As String
        Function GetHealthpointPhfResponseCode() As String
        Function GetHealthpointPhfResponseCodeDescription() As String
        Function GetHealthpointHealthFundIdentifyingDigits() As String
        Function GetHealthpointHealthFundName() As String
        Function GetHealthpointProviderID() As String
        Function GetHealthpointServiceType() As String
        Function GetHealthpointSettlementDateTime() As String
        Function GetHealthpointTotalAmount() As String
        Function GetHealthpointTransactionDateTime() As String
        Function GetHealthpointTransactionID() As String
        Function GetHealthpointVoidResponseCode() As String
    End Interface

    Public Class Question
        Private ReadOnly _answers As String()

        Friend Sub New(answers As String())
            _answers = answers
        End Sub

        Public Function GetAnswers() As String()
            Return _answers
        End Function
    End Class

    ' The terminal's journal keeps these, with the Friend fields.
    Public Class Transaction
        Implements ITransaction

        Public Property Question As Question

        Friend Result, ErrorCode, ErrorDescription, ClaimItems, MemberNumber, PhfCode, PhfDescription As String
        Friend ProviderID, ServiceType, SettlementDateTime, TransactionDateTime, TransactionID, VoidCode As String
        Friend Tid As String
        Friend ClaimCents, RebateCents As Long
        Friend RefTag As Integer
        Friend Cancelled As Boolean

        Public Function GetResult() As String Implements ITransaction.GetResult
            Return If(Result, "")
        End Function

        Public Function GetHealthpointErrorCode() As String Implements ITransaction.GetHealthpointErrorCode
            Return If(ErrorCode, "")
        End Function

        Public Function GetHealthpointErrorDescription() As String Implements ITransaction.GetHealthpointErrorDescription
            Return If(ErrorDescription, "")
        End Function

        Public Function GetHealthpointClaimItems() As String Implements ITransaction.GetHealthpointClaimItems
            Return If(ClaimItems, "")
        End Function

        Public Function GetHealthpointFreeText() As String Implements ITransaction.GetHealthpointFreeText
            Return ""
        End Function

        Public Function GetHealthpointGapAmount() As String Implements ITransaction.GetHealthpointGapAmount
            Return If(ClaimItems Is Nothing, "", (ClaimCents - RebateCents).ToString())
        End Function

        Public Function GetHealthpointMemberNumber() As String Implements ITransaction.GetHealthpointMemberNumber
            Return If(MemberNumber, "")
        End Function

        Public Function GetHealthpointMessages() As String Implements ITransaction.GetHealthpointMessages
            Return ""
        End Function

        Public Function GetHealthpointPhfResponseCode() As String Implements ITransaction.GetHealthpointPhfResponseCode
            Return If(PhfCode, "")
        End Function

        Public Function GetHealthpointPhfResponseCodeDescription() As String Implements ITransaction.GetHealthpointPhfResponseCodeDescription
            Return If(PhfDescription, "")
        End Function

        Public Function GetHealthpointHealthFundIdentifyingDigits() As String Implements ITransaction.GetHealthpointHealthFundIdentifyingDigits
            Return ""
        End Function

        Public Function GetHealthpointHealthFundName() As String Implements ITransaction.GetHealthpointHealthFundName
            Return ""
        End Function

        Public Function GetHealthpointProviderID() As String Implements ITransaction.GetHealthpointProviderID
            Return If(ProviderID, "")
        End Function

        Public Function GetHealthpointServiceType() As String Implements ITransaction.GetHealthpointServiceType
            Return If(ServiceType, "")
        End Function

        Public Function GetHealthpointSettlementDateTime() As String Implements ITransaction.GetHealthpointSettlementDateTime
            Return If(SettlementDateTime, "")
        End Function

        Public Function GetHealthpointTotalAmount() As String Implements ITransaction.GetHealthpointTotalAmount
            Return If(ClaimItems Is Nothing, "", RebateCents.ToString())
        End Function

        Public Function GetHealthpointTransactionDateTime() As String Implements ITransaction.GetHealthpointTransactionDateTime
            Return If(TransactionDateTime, "")
        End Function

        Public Function GetHealthpointTransactionID() As String Implements ITransaction.GetHealthpointTransactionID
            Return If(TransactionID, "")
        End Function

        Public Function GetHealthpointVoidResponseCode() As String Implements ITransaction.GetHealthpointVoidResponseCode
            Return If(VoidCode, "")
        End Function
    End Class

End Namespace
