' Sends HealthPoint health-fund claims and cancellations for one invoice through Tyro terminal
' adapters, stores each outcome as a HealthFundClaims row, updates the invoice, its items and its
' payments, and fetches claims and payments reconciliation reports. The Invoice property must be
' set first, because SendClaim, GetServiceType, GetAppointmentDate and ValidateServiceCodes read
' the held invoice rather than a parameter. ValidateFields checks the fields the claim payload
' needs. SendClaim then builds an XML payload from the invoice items, calls the adapter, spreads
' per-item rebates back onto the items and records the claim. Adapters and the UnitOfWork are
' created lazily on first use, and terminal questions are answered automatically.
Imports vellaLix.Data
Imports Tyro.Integ
Imports Tyro.Integ.Domain
Imports Xpo = DevExpress.Xpo
Imports System.Text.RegularExpressions
Imports System.Xml
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter.UserInterface
Imports vellaLix.MPPresenter
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Linq
Imports System.IO

Public Class TyroHealthPoint
#Region "Constructors"
    ''' <summary>
    ''' Point-of-sale details handed to both terminal adapters when the AdapterHealthPoint getter
    ''' first creates them.
    ''' </summary>
    Private ReadOnly _posInfo As Domain.POSInformation

#End Region


    ''' <summary>
    ''' Created on first read over the default XPO data layer unless a caller assigns one first.
    ''' CancelClaim, GetServiceType and the claim commits all go through this same unit of work.
    ''' </summary>
    Public Property UOW As Xpo.UnitOfWork
        Get
            If IsNothing(_uOW) Then
                _uOW = New Xpo.UnitOfWork(Xpo.XpoDefault.DataLayer)
            End If
            Return _uOW
        End Get
        Set(ByVal value As Xpo.UnitOfWork)
            _uOW = value
        End Set
    End Property

    Private _adapterHealthPoint As TerminalAdapterHealthpoint
    ''' <summary>
    ''' Creating the HealthPoint adapter also creates the headless adapter and wires its
    ''' QuestionAsked and TransactionCompleted events. The headless adapter therefore exists only
    ''' after this getter runs once with no adapter assigned, and assigning an adapter through the
    ''' setter skips that wiring.
    ''' </summary>
    Private Property AdapterHealthPoint As TerminalAdapterHealthpoint
        Get
            If _adapterHealthPoint Is Nothing Then
                _adapterHealthPoint = New TerminalAdapterHealthpoint(_posInfo)
                _adapterTyroHeadless = New TerminalAdapterHeadless(_posInfo)
                AddHandler _adapterTyroHeadless.QuestionAsked, AddressOf QuestionAsked
                AddHandler _adapterTyroHeadless.TransactionCompleted, AddressOf TransactionCompleted
            End If
            Return _adapterHealthPoint
        End Get
        Set(ByVal value As TerminalAdapterHealthpoint)
            _adapterHealthPoint = value
        End Set
    End Property

    ''' <summary>
    ''' Created and hooked up only inside the AdapterHealthPoint getter; QuestionAsked uses it to
    ''' send answers back.
    ''' </summary>
    Private _adapterTyroHeadless As TerminalAdapterHeadless

    Private _adapterHealthPointReport As TerminalAdapterReports
    ''' <summary>
    ''' Report adapter used only by the two reconciliation methods, created on first use.
    ''' </summary>
    Private Property AdapterHealthPointReport As TerminalAdapterReports
        Get
            If _adapterHealthPointReport Is Nothing Then
                _adapterHealthPointReport = New TerminalAdapterReports()
            End If
            Return _adapterHealthPointReport
        End Get
        Set(ByVal value As TerminalAdapterReports)
            _adapterHealthPointReport = value
        End Set
    End Property

    ''' <summary>
    ''' Set by SendClaim before the payload is built; its first two characters become each claim
    ''' item's patient-id.
    ''' </summary>
    Private _familyNumber As String
    Private _healthPointTransaction As Domain.ITransaction
    ''' <summary>
    ''' Holds the result of the latest SendClaim adapter call, including failed and cancelled ones,
    ''' for ClaimResponce to return; it is Nothing until SendClaim runs.
    ''' </summary>
    Private _claimResult As ITransactionResult

    Private _uOW As Xpo.UnitOfWork
    Private _invoice As GeneralLedger

    ''' <summary>
    ''' Setting the invoice also selects its first existing claim as HFClaim. A claim assigned
    ''' earlier is replaced whenever the new invoice has claims and kept when it has none.
    ''' </summary>
    Public Property Invoice As GeneralLedger
        Get
            Return _invoice
        End Get
        Set(ByVal value As GeneralLedger)
            _invoice = value
            If _invoice.HealthFundClaims.Count > 0 Then
                _hfClaim = _invoice.HealthFundClaims(0)
            End If
        End Set
    End Property

    Private _hfClaim As HealthFundClaims

    Public Property HFClaim As HealthFundClaims
        Get
            Return _hfClaim
        End Get
        Set(ByVal value As HealthFundClaims)
            _hfClaim = value
        End Set
    End Property


    ''' <summary>
    ''' Returns an empty string when an approved claim is stored. Otherwise it returns lines
    ''' describing the outcome: the adapter error message, the HealthPoint error code and
    ''' description with any free text, CANCELLED, VOIDED, or CLAIM_DECLINED followed by the fund's
    ''' response code and description. A response that passes the error checks adds text only for
    ''' voided or declined claims on type 2 invoices.
    ''' </summary>
    Public Function SendClaim(ByVal MID As String, TID As String, familyNumber As String) As String

        Dim result As New Text.StringBuilder("")
        Dim transactionResult As ITransactionResult = Nothing

        ' _familyNumber must be set before HealthPointClaimPayloadRequest is read, since each
        ' claim item's patient-id comes from it. The service type sent is only the first character
        ' of GetServiceType's 'code : description' result, so 'X : description' sends 'X'. An
        ' empty service type cannot be sent; ValidateFields reports that case.
        _familyNumber = familyNumber

        'try to send transaction

        Dim serviceType As String = GetServiceType.Substring(0, 1)
        Dim payloadRequest As String = HealthPointClaimPayloadRequest
        ' Grand total in whole cents for the terminal, e.g. 125.50 becomes 12550. The item count
        ' sent is the number of invoice items, which ValidateFields rejects above 16.
        Dim amount As Integer = _invoice.InvoiceGrandTotal * 100

        ' The payload text built above is sent and also stored on the claim, so CancelClaim can
        ' replay it.
        transactionResult = AdapterHealthPoint.ClaimMidTid(MID, TID, _invoice.GetHealthFundProvider.ProviderNumber, serviceType, _invoice.InvoicesItems.Count, amount, payloadRequest)
        _claimResult = transactionResult

        ' An adapter-level error skips all invoice changes and only reports its message.
        Dim err As IError = transactionResult.GetError
        If err Is Nothing Then

            Dim healthPointTransaction As Domain.ITransaction = transactionResult.GetTransaction

            ' Success needs both HealthPoint error fields blank and a result other than CANCELLED.
            ' Declined and voided claims still pass this test and are recorded below.
            If String.IsNullOrWhiteSpace(healthPointTransaction.GetHealthpointErrorCode) AndAlso String.IsNullOrWhiteSpace(healthPointTransaction.GetHealthpointErrorDescription) AndAlso Not healthPointTransaction.GetResult = "CANCELLED" Then

                ' Runs before the claim row is built. It clears every item's rebate, loyalty and
                ' response code, applies the per-item figures from the response XML and saves the
                ' invoice.
                HealthPointPayloadResponse(healthPointTransaction)

                ' The claim is created in the invoice's own session and is saved only in the type
                ' 2 branch below.
                Dim claim As New HealthFundClaims(_invoice.Session)

                With claim

                    .GeneralLedger = _invoice
                    .UserID = vellaLix.Data.PermissionsManager.CurrentUser.UserID
                    .ClaimItemCount = _invoice.InvoicesItems.Count
                    .TotalClaimAmount = _invoice.InvoiceGrandTotal
                    .PayloadRequest = payloadRequest

                    ' Keeps the raw claim-items XML returned by HealthPoint, the same text
                    ' HealthPointPayloadResponse parsed.
                    .PayloadResponse = healthPointTransaction.GetHealthpointClaimItems
                    .FreeText = healthPointTransaction.GetHealthpointFreeText
                    ' Amounts arrive as cent strings: '1500' gives 15.00, and an empty string
                    ' gives 0.
                    .TotalGapAmount = If(healthPointTransaction.GetHealthpointGapAmount.Length > 0, CDbl(healthPointTransaction.GetHealthpointGapAmount) / 100, 0)


                    .MemberNumber = healthPointTransaction.GetHealthpointMemberNumber
                    .Messages = healthPointTransaction.GetHealthpointMessages
                    .ResponseCode = healthPointTransaction.GetHealthpointPhfResponseCode
                    .ResponseCodeDescription = healthPointTransaction.GetHealthpointPhfResponseCodeDescription

                    ' Blank fund digits and a blank fund name in the response fall back to the
                    ' values stored on the client.
                    Dim descr As String = healthPointTransaction.GetHealthpointHealthFundIdentifyingDigits
                    If descr = "" Then descr = _invoice.Client.GetHealthFundDigits
                    .HealthFundDigits = descr

                    Dim name As String = healthPointTransaction.GetHealthpointHealthFundName
                    If name = "" Then name = _invoice.Client.GetHealthFundName
                    .HealthFundName = name

                    .ProviderID = healthPointTransaction.GetHealthpointProviderID
                    .ServiceType = healthPointTransaction.GetHealthpointServiceType
                    ' ConvertString returns the default Date when the text is empty or cannot be
                    ' parsed, which the check below relies on.
                    .SettlementDateTime = ConvertString(Of Date)(healthPointTransaction.GetHealthpointSettlementDateTime)


                    .TotalRebateAmount = If(healthPointTransaction.GetHealthpointTotalAmount.Length > 0, CDbl(healthPointTransaction.GetHealthpointTotalAmount) / 100, 0)

                    .TransactionDateTime = ConvertString(Of Date)(healthPointTransaction.GetHealthpointTransactionDateTime)
                    ' A missing transaction time falls back to the settlement time, which may
                    ' itself be the default Date.
                    If .TransactionDateTime = Nothing Then
                        .TransactionDateTime = .SettlementDateTime
                    End If

                    .TransactionID = healthPointTransaction.GetHealthpointTransactionID
                    .VoidResponseCode = healthPointTransaction.GetHealthpointVoidResponseCode


                    .ProviderMID = MID
                    .TID = TID

                    ' The raw result string is kept as the claim status. Only APPROVED,
                    ' CLAIM_DECLINED and VOIDED map to a reconciliation status, and declined or
                    ' voided claims record no rebate.
                    .ClaimStatus = healthPointTransaction.GetResult


                    If .ClaimStatus = "APPROVED" Then
                        .ReconciliationClaimStatus = "NEW"
                    ElseIf .ClaimStatus = "CLAIM_DECLINED" Then
                        .ReconciliationClaimStatus = "DEC"
                        .TotalRebateAmount = 0
                    ElseIf .ClaimStatus = "VOIDED" Then
                        .ReconciliationClaimStatus = "VOID"
                        .TotalRebateAmount = 0
                    End If


                End With


                ' Only type 2 invoices save the claim and commit. For type 5, an approved claim
                ' goes straight to CancelClaim as the unsaved claim object, and any other result
                ' changes nothing.
                If _invoice.GLTransactionTypeID = 2 Then 'claim

                    If healthPointTransaction.GetResult = "APPROVED" Then
                        'set the health fund details before committing changes

                        For Each hf As HealthFund In New Xpo.XPCollection(Of HealthFund)(_invoice.Session)
                            ' Every health fund is scanned, and the last one whose digits match
                            ' after left-padding to four zeros wins, e.g. '45' matches '0045'.
                            ' Funds with no digits are skipped.
                            If Not hf.HFDigits Is Nothing Then
                                If hf.HFDigits.PadLeft(4, "0") = claim.HealthFundDigits.PadLeft(4, "0") Then _invoice.HealthFund = hf
                            End If
                        Next

                        ' An approved claim marks the invoice as sent and logs the transaction ID
                        ' in its history.
                        _invoice.InvoiceStatus = InvoiceStatuses.TransactionApprovedSent
                        _invoice.GLHistory = TransactionHistoryFormatter.TransactionEdited(Invoice.GLHistory, PermissionsManager.CurrentUser.UserFirstLastName, "", "HealthPoint Claim (" & claim.TransactionID & ") Approved.")
                    ElseIf healthPointTransaction.GetResult = "VOIDED" Then
                        ' Voided and declined claims return the invoice to NotSent and wipe the
                        ' per-item figures that HealthPointPayloadResponse just applied, so no
                        ' rebate remains on the items.
                        _invoice.InvoiceStatus = InvoiceStatuses.NotSent


                        For Each invoiceItem As InvoicesItems In _invoice.InvoicesItems 'clear items PHF info
                            invoiceItem.InvoiceItemRebateAmount = 0
                            invoiceItem.InvoiceItemLoyaltyAmount = 0
                            invoiceItem.InvoiceItemResponseCode = Nothing
                        Next
                        result.AppendLine("VOIDED")
                        _invoice.GLHistory = TransactionHistoryFormatter.TransactionEdited(Invoice.GLHistory, PermissionsManager.CurrentUser.UserFirstLastName, "", "HealthPoint Claim (" & claim.TransactionID & ") rejected by user.")
                    ElseIf healthPointTransaction.GetResult = "CLAIM_DECLINED" Then
                        _invoice.InvoiceStatus = InvoiceStatuses.NotSent

                        For Each invoiceItem As InvoicesItems In _invoice.InvoicesItems 'clear items PHF info
                            invoiceItem.InvoiceItemRebateAmount = 0
                            invoiceItem.InvoiceItemLoyaltyAmount = 0
                            invoiceItem.InvoiceItemResponseCode = Nothing
                        Next
                        result.AppendLine("CLAIM_DECLINED")
                        ' The fund's response code is added only when it comes with a description.
                        If claim.ResponseCodeDescription <> "" Then
                            result.AppendLine(claim.ResponseCode & " : " & claim.ResponseCodeDescription)
                        End If
                        _invoice.GLHistory = TransactionHistoryFormatter.TransactionEdited(Invoice.GLHistory, PermissionsManager.CurrentUser.UserFirstLastName, "", "HealthPoint Claim (" & claim.TransactionID & ") Declined by Health Fund.")

                    End If

                    ' Declined and voided claims are stored too, so each type 2 attempt that
                    ' passes the error checks leaves a claim row.
                    claim.Save()

                    UOW.CommitChanges()
                ElseIf _invoice.GLTransactionTypeID = 5 Then
                    If healthPointTransaction.GetResult = "APPROVED" Then
                        CancelClaim(MID, TID, _invoice, claim)
                    End If
                End If

            ElseIf Not healthPointTransaction.GetResult = "CANCELLED" Then

                ' Error text is 'code: description', followed by the free text on its own line
                ' when there is any.
                result.AppendLine(healthPointTransaction.GetHealthpointErrorCode() & ": " & healthPointTransaction.GetHealthpointErrorDescription)
                If Not String.IsNullOrWhiteSpace(healthPointTransaction.GetHealthpointFreeText) Then
                    result.AppendLine(healthPointTransaction.GetHealthpointFreeText)
                End If

            Else
                result.AppendLine("CANCELLED")

            End If
        Else
            result.AppendLine(err.GetErrorMessage())
        End If

        ' Trim removes the trailing line break left by AppendLine, so an approved claim yields an
        ' empty string.
        Return result.ToString.Trim

    End Function

    ''' <summary>
    ''' Only DateTime targets are converted; any other T, an empty value, or text that fails to
    ''' parse returns the type's default. Values longer than eight characters are read as
    ''' YYYYMMDDhhmmss and rewritten to 'YYYY/MM/DD hh:mm:ss'. Shorter values are split into two
    ''' characters, two characters and the rest, joined with slashes, and parsed with the current
    ''' culture.
    ''' </summary>
    Public Shared Function ConvertString(Of T)(ByVal value As String) As T
        Dim defaultValue As T = Nothing
        If value = Nothing Or value = "" Then
            Return Nothing
        Else
            ' Parse failures, including a value too short to slice, are swallowed by the empty
            ' Catch and end in the default return.
            Try

                ' For a Date target, defaultValue holds a boxed DateTime, so this test picks the
                ' date branch.
                If TypeOf defaultValue Is DateTime Then

                    If value.Length > 8 Then
                        value = value.Substring(0, 4) & "/" & value.Substring(4, 2) & "/" & value.Substring(6, 2) & " " & value.Substring(8, 2) & ":" & value.Substring(10, 2) & ":" & value.Substring(12, 2)
                    Else
                        value = value.Substring(0, 2) & "/" & value.Substring(2, 2) & "/" & value.Substring(4)
                    End If

                    Return CType(CObj(DateTime.Parse(value)), T)
                End If
            Catch ex As Exception
            End Try
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds the XML sent with a claim: a UTF-8 declaration, a healthpoint-claim-items root and
    ''' one claim-item per invoice item, in item order. Returns an empty string when no invoice is
    ''' held.
    ''' </summary>
    Private ReadOnly Property HealthPointClaimPayloadRequest As String
        Get

            Dim payloadRequest As String = ""

            If _invoice IsNot Nothing Then
                Dim xmlDoc As XmlDocument = New XmlDocument()

                Dim node As XmlNode = xmlDoc.CreateXmlDeclaration("1.0", "UTF-8", Nothing)
                xmlDoc.AppendChild(node)

                Dim root As XmlElement = xmlDoc.CreateElement("healthpoint-claim-items")
                xmlDoc.AppendChild(root)

                For Each invoiceItem As InvoicesItems In _invoice.InvoicesItems
                    Dim _xItem As XmlNode = xmlDoc.CreateElement("claim-item")
                    root.AppendChild(_xItem)

                    Dim _xAmount As XmlNode = xmlDoc.CreateElement("claim-amount")
                    ' Amount in whole cents, e.g. an ItemTotal of 45.50 becomes 4550.
                    ' HealthPointPayloadResponse later matches response items on this same value.
                    _xAmount.AppendChild(xmlDoc.CreateTextNode(CInt(invoiceItem.ItemTotal * 100)))
                    _xItem.AppendChild(_xAmount)

                    Dim _xServiceCode As XmlNode = xmlDoc.CreateElement("service-code")
                    _xServiceCode.AppendChild(xmlDoc.CreateTextNode(invoiceItem.InvoiceItemCode))
                    _xItem.AppendChild(_xServiceCode)

                    Dim _xServiceReference As XmlNode = xmlDoc.CreateElement("service-reference")
                    ' Only the first three characters of the body part or tooth number are sent,
                    ' the limit ValidateServiceCodes checks.
                    _xServiceReference.AppendChild(xmlDoc.CreateTextNode(Left(invoiceItem.InvoiceItemBodyPart, 3)))
                    _xItem.AppendChild(_xServiceReference)

                    Dim _xPatientId As XmlNode = xmlDoc.CreateElement("patient-id")
                    ' The patient id is the first two characters of the family number,
                    ' zero-padded: '3' becomes '03' and '123' becomes '12'.
                    _xPatientId.AppendChild(xmlDoc.CreateTextNode(Left(_familyNumber, 2).PadLeft(2, "0")))
                    _xItem.AppendChild(_xPatientId)

                    Dim _xServiceDate As XmlNode = xmlDoc.CreateElement("service-date")
                    ' Every item carries the same service date from GetAppointmentDate, formatted
                    ' yyyyMMdd.
                    _xServiceDate.AppendChild(xmlDoc.CreateTextNode(GetAppointmentDate().ToString("yyyyMMdd")))
                    _xItem.AppendChild(_xServiceDate)

                    Dim _xDescription As XmlNode = xmlDoc.CreateElement("description")
                    ' Descriptions are cut to 32 characters.
                    _xDescription.AppendChild(xmlDoc.CreateTextNode(Left(invoiceItem.InvoiceItemDescription, 32)))
                    _xItem.AppendChild(_xDescription)
                    ' Appending a node that is already a child moves it, so each claim-item stays
                    ' last and appears once.
                    root.AppendChild(_xItem)
                Next


                payloadRequest = xmlDoc.OuterXml

                ' XmlDocument leaves double and single quotes unescaped in element text, so this
                ' pass rewrites them as &quot; and &apos; inside each description only. \B matches
                ' here because the character before "<description>" is always ">". For example,
                ' Smith's becomes Smith&apos;s. Other characters are already escaped.
                Dim reg = New Regex("\B<description>")
                ' Each match marks the start of a description element. The loop copies the text
                ' before it unchanged, then copies the opening tag and the element text with
                ' quotes replaced.
                Dim matches As MatchCollection = reg.Matches(payloadRequest)

                Dim patched As String = ""
                Dim prev As Integer = 0

                For Each m As Match In matches
                    patched += payloadRequest.Substring(prev, m.Index - prev)

                    ' The span runs from '<description>' up to, but not including, the next
                    ' '</description>'.
                    Dim toReplace As String = payloadRequest.Substring(m.Index, payloadRequest.IndexOf("</description>", m.Index) - m.Index)

                    Dim replace As String = toReplace.Replace("""", "&quot;").Replace("'", "&apos;")

                    patched += replace

                    ' prev now points at the closing tag, so that tag is copied with the next
                    ' unchanged chunk or by the final append after the loop.
                    prev = payloadRequest.IndexOf("</description>", m.Index)
                Next

                ' The remainder after the last description is copied as is. With no matches, prev
                ' is 0 and the whole payload is kept.
                patched += payloadRequest.Substring(prev)

                payloadRequest = patched

            End If

            Return payloadRequest

        End Get
    End Property


    ''' <summary>
    ''' Answers every question the headless adapter raises with the first answer it offers; this
    ''' handler shows no prompt of its own.
    ''' </summary>
    Private Sub QuestionAsked(question As Domain.Question)
        Dim answers() As String = question.GetAnswers

        _adapterTyroHeadless.AnswerQuestion(answers(0))

    End Sub

    'Transaction completed.
    Private Sub TransactionCompleted(transaction As Domain.Transaction)
    End Sub

    ''' <summary>
    ''' Applies HealthPoint's per-item results to the invoice items. All items are cleared first, so
    ''' any item not matched in the response ends with zero rebate and an empty response code.
    ''' </summary>
    Private Sub HealthPointPayloadResponse(transaction As Domain.ITransaction)
        For Each invoiceItem As InvoicesItems In _invoice.InvoicesItems 'clear items PHF info
            invoiceItem.InvoiceItemRebateAmount = 0
            invoiceItem.InvoiceItemLoyaltyAmount = 0
            invoiceItem.InvoiceItemResponseCode = ""
        Next

        Dim xmlDoc As New XmlDocument()
        ' LoadXml throws if the returned claim-items text is not well-formed XML.
        xmlDoc.LoadXml(transaction.GetHealthpointClaimItems)

        Dim claimItems As XmlNodeList = xmlDoc.SelectNodes("healthpoint-claim-items/claim-item")

        Dim rebateAmount As Decimal

        For Each _xItem As XmlNode In claimItems

            For Each invoiceItem As InvoicesItems In _invoice.InvoicesItems
                ' An item matches when its code padded to five digits, its total in cents and its
                ' body part all equal the response values. For example, code '123', total 45.50
                ' and body part '11' match service-code '00123', claim-amount '4550' and
                ' service-reference '11'. Every matching item receives the rebate in dollars.
                If Left(invoiceItem.InvoiceItemCode, 5).PadLeft(5, "0") = _xItem.SelectSingleNode("service-code").InnerText AndAlso
                                CInt(invoiceItem.ItemTotal * 100) = _xItem.SelectSingleNode("claim-amount").InnerText AndAlso
                                invoiceItem.InvoiceItemBodyPart = _xItem.SelectSingleNode("service-reference").InnerText Then
                    invoiceItem.InvoiceItemRebateAmount = Convert.ToInt32(_xItem.SelectSingleNode("rebate-amount").InnerText) / 100
                    invoiceItem.InvoiceItemResponseCode = _xItem.SelectSingleNode("response-code").InnerText
                End If
            Next
        Next

        For Each xitem As XmlNode In claimItems
            ' A loyalty line is found by service code or description. Its rebate goes to the first
            ' item whose remainder (total minus rebate and loyalty) strictly exceeds it. With a
            ' total of 100, a rebate of 80 and a loyalty rebate of 10, 20 exceeds 10, so that item
            ' takes 10. An item whose remainder equals the amount is passed over, and if no item
            ' qualifies the loyalty is not applied.
            If xitem.SelectSingleNode("service-code").InnerText = "00992" Or xitem.SelectSingleNode("description").InnerText = "PHF LOYALTY" Then

                For Each invoiceItem As InvoicesItems In _invoice.InvoicesItems 'apply loyalty
                    rebateAmount = Convert.ToInt32(xitem.SelectSingleNode("rebate-amount").InnerText) / 100

                    If invoiceItem.ItemTotal - (invoiceItem.InvoiceItemRebateAmount + invoiceItem.InvoiceItemLoyaltyAmount) > rebateAmount Then
                        invoiceItem.InvoiceItemLoyaltyAmount = Convert.ToInt32(xitem.SelectSingleNode("rebate-amount").InnerText) / 100
                        Exit For
                    End If
                Next

            End If

        Next

        ' Saves the invoice so the applied figures persist before SendClaim builds the claim row.
        _invoice.Save()
    End Sub

    ''' <summary>
    ''' Cancels a stored claim by replaying its original details through the adapter. Returns an
    ''' empty string on success, when no claim is found, or when the result is CANCELLED with no
    ''' error text. Otherwise it returns the adapter error, 'code : description', or the
    ''' non-approved result with the fund's description.
    ''' </summary>
    Public Function CancelClaim(ByVal MID As String, TID As String, invoice As GeneralLedger, Optional hfClaim As HealthFundClaims = Nothing) As String

        Dim Result As New Text.StringBuilder("")
        Dim transactionResult As ITransactionResult = Nothing

        ' Without an hfClaim, the invoice's first claim is cancelled.
        If hfClaim Is Nothing AndAlso invoice.HealthFundClaims.Count > 0 Then
            hfClaim = invoice.HealthFundClaims(0)
        End If

        ' The claim is looked up in UOW by invoice and claim GUID, so the updates below land in
        ' that unit of work. If it is not found there, the passed-in object is used instead.
        Dim claim = New Xpo.XPCollection(Of HealthFundClaims)(UOW).FirstOrDefault(Function(r) hfClaim IsNot Nothing AndAlso (r.GeneralLedger.GLGUID = invoice.GLGUID And r.ClaimGUID = hfClaim.ClaimGUID))

        If claim Is Nothing AndAlso Not hfClaim Is Nothing Then
            claim = hfClaim
        ElseIf claim Is Nothing AndAlso hfClaim Is Nothing Then
            Return Result.ToString.Trim
        End If

        ' Total claim amount in cents, e.g. 125.50 becomes 12550.
        Dim amount = CLng(claim.TotalClaimAmount * 100)

        ' Provider, service type, item count, transaction ID and payload all come from the stored
        ' claim, not from the invoice's current state.
        transactionResult = AdapterHealthPoint.CancelMidTid(MID, TID, claim.ProviderID, claim.ServiceType, claim.ClaimItemCount, amount, claim.TransactionID, claim.PayloadRequest)


        Dim err As IError = transactionResult.GetError
        If err Is Nothing Then

            Dim healthPointTransaction As Domain.ITransaction = transactionResult.GetTransaction

            If String.IsNullOrWhiteSpace(healthPointTransaction.GetHealthpointErrorCode) AndAlso String.IsNullOrWhiteSpace(healthPointTransaction.GetHealthpointErrorDescription) AndAlso Not healthPointTransaction.GetResult = "CANCELLED" Then

                ' Record updates depend on the held Invoice property being type 2. For any other
                ' type, the cancellation is sent but no claim or invoice change is saved.
                If _invoice.GLTransactionTypeID = 2 Then

                    Dim claimCode As String = healthPointTransaction.GetHealthpointPhfResponseCode
                    Dim claimDescription As String = healthPointTransaction.GetHealthpointPhfResponseCodeDescription

                    If healthPointTransaction.GetResult = "APPROVED" Then
                        ' On approval, the claim is marked CANCELLED with reconciliation code CAN,
                        ' the invoice returns to NotSent, and all per-item claim figures are
                        ' cleared.
                        claim.ReconHFResponseCode = claimCode
                        claim.ResponseCodeDescription = claimDescription

                        claim.ClaimStatus = "CANCELLED"
                        claim.ReconciliationClaimStatus = "CAN"

                        _invoice.InvoiceStatus = InvoiceStatuses.NotSent

                        For Each invoiceItem As InvoicesItems In _invoice.InvoicesItems 'clear items PHF info
                            invoiceItem.InvoiceItemRebateAmount = 0
                            invoiceItem.InvoiceItemLoyaltyAmount = 0
                            invoiceItem.InvoiceItemResponseCode = Nothing
                        Next

                        ' reset payment as invoice is cancelled 
                        For Each pay As GeneralLedgerPayment In _invoice.GeneralLedgerPayments
                            ' Payments whose ledger entry has the fixed payment type GUID get that
                            ' entry cancelled and zeroed, and the claim's transaction ID is logged
                            ' in the entry's history.
                            If pay.GLGUID.GLPaymentTypeGUID = New Guid("11111111-1111-1111-1111-111111111112") Then 'HealthPoint
                                pay.GLGUID.InvoiceStatus = InvoiceStatuses.Cancelled
                                pay.AmountPaid = 0
                                pay.GLGUID.GLAmount = 0
                                pay.GLGUID.GLHistory = TransactionHistoryFormatter.TransactionEdited(pay.GLGUID.GLHistory, PermissionsManager.CurrentUser.UserFirstLastName, "", "Payment removed as HealthPoint Claim (" & claim.TransactionID & ") Cancelled by user.")
                            End If
                        Next

                        _invoice.GLHistory = TransactionHistoryFormatter.TransactionEdited(invoice.GLHistory, PermissionsManager.CurrentUser.UserFirstLastName, "", "HealthPoint Claim (" & claim.TransactionID & ")  Cancelled by user.")
                    Else
                        ' A non-approved result leaves the claim's fields unchanged but still
                        ' saves and commits it.
                        Result.AppendLine(healthPointTransaction.GetResult & " : " & claimDescription)
                    End If


                    claim.Save()
                    UOW.CommitChanges()

                End If

            ElseIf (healthPointTransaction.GetHealthpointErrorCode <> "" Or healthPointTransaction.GetHealthpointErrorDescription <> "") Then
                ' The error code and description are joined with ' : ', unlike the ': ' in
                ' SendClaim.
                Result.AppendLine(healthPointTransaction.GetHealthpointErrorCode() & " : " & healthPointTransaction.GetHealthpointErrorDescription)
            End If

        Else
            Result.AppendLine(err.GetErrorMessage())
        End If

        Return Result.ToString.Trim

    End Function

    Public Function ClaimResponce() As Domain.ITransactionResult
        Return _claimResult
    End Function

    ''' <summary>
    ''' Collects one line per failed check, so an empty string means the invoice can be claimed.
    ''' Some checks read the invoice argument while others read the Invoice property through the
    ''' methods they call, so both must refer to the same invoice.
    ''' </summary>
    Public Function ValidateFields(invoice As GeneralLedger) As String

        Dim result As New Text.StringBuilder("")

        If invoice.Client.HealthFundGUID = Nothing Then
            result.AppendLine("Health Fund is required, please enter in Client Details > Health Fund.")

        Else

            Dim provider As ProviderDetails = invoice.GetHealthFundProvider

            ' A missing provider and a blank provider number give the same message.
            If provider Is Nothing OrElse String.IsNullOrWhiteSpace(provider.ProviderNumber) Then
                result.AppendLine("Practitioner: " & invoice.GetPractionerName & ", requires Health Fund Provider Number. Please enter this information into User Administration > Provider Numbers")

            Else
                ' Provider numbers may hold only letters, digits and underscores; an empty number
                ' has already failed above.
                Dim regAC As Regex = New Regex("^[a-zA-Z0-9_]*$", RegexOptions.IgnoreCase)

                If Not regAC.Match(provider.ProviderNumber).Success Then
                    result.AppendLine("Practitioner: " & invoice.GetPractionerName & ", has an invalid provider number, remove the special characters. Please check this information into User Administration > Provider Numbers")
                End If
            End If

        End If

        If String.IsNullOrWhiteSpace(GetServiceType()) Then
            result.AppendLine("Service Type required, and all invoice items should belong to one Service Type. Please enter service type in Data Maintenance > Products and Services")
        End If

        If String.IsNullOrWhiteSpace(invoice.Client.HFPatientID) Then
            result.AppendLine("HF Family Number required, please enter in Client Details > HF Family Number.")
        Else
            Dim nr As Regex = New Regex("^[[0-9]{1,2}]*$")
            If Not nr.Match(invoice.Client.HFPatientID).Success Then
                result.AppendLine("HF Family Number should be a number, please enter in Client Details > HF Family Number.")
            End If
        End If

        ' Dates are compared by day. Today passes, any later day is in the future, and a date
        ' exactly one year before today is too old, while the day after it passes.
        If Me.GetAppointmentDate.Date.Ticks > Date.Now.Date.Ticks Then
            If invoice.GLTransactionTypeID = 2 Then
                result.AppendLine("Appointment Date cannot be in the future.")
            Else
                result.AppendLine("Quote/Appointment Date cannot be in the future.")
            End If
        ElseIf Me.GetAppointmentDate.Date.Ticks <= Date.Now.Date.AddYears(-1).Ticks Then
            If invoice.GLTransactionTypeID = 2 Then
                result.AppendLine("Appointment date must be less than 12 months old to submit electronically.")
            Else
                result.AppendLine("Quote/Appointment date must be less than 12 months old to submit electronically.")
            End If
        End If

        ' Code and body-part problems are appended as one block of lines.
        Dim svcMsg As String = ValidateServiceCodes()
        If svcMsg <> "" Then
            result.AppendLine(svcMsg)
        End If


        ' More than 16 items are rejected; exactly 16 is allowed.
        If invoice.InvoicesItems.Count > 16 Then
            result.AppendLine("Maximum number of invoice items for a claim is 16.")
        End If

        Return result.ToString.Trim

    End Function

    ''' <summary>
    ''' Returns 'code : description' for the single service type shared by all invoice items, e.g.
    ''' 'X : description'. Items missing from the catalog are skipped. Mixed types, or no item that
    ''' can be found, give an empty string.
    ''' </summary>
    Public Function GetServiceType() As String
        Dim svc As String = ""

        For Each ii As InvoicesItems In _invoice.InvoicesItems
            Dim item As Items = UOW.GetObjectByKey(Of Items)(ii.ItemGUID)
            If item IsNot Nothing Then
                ' The first non-blank type found becomes the expected one. A later item with any
                ' different type, including a blank one, clears it and stops the scan.
                If svc = "" Then svc = item.ServiceType
                If svc <> item.ServiceType Then
                    svc = ""
                    Exit For
                End If
            End If
        Next

        Dim descr As String
        If svc <> "" Then
            ' The description comes from the ServiceType row whose code matches.
            descr = svc & " : " & New Xpo.XPCollection(Of ServiceType)(UOW).FirstOrDefault(Function(r) r.ServiceType_ = svc).Description
        Else
            descr = svc
        End If

        Return descr

    End Function


    ''' <summary>
    ''' Lists every item with a bad code or reference, one line each, rather than stopping at the
    ''' first.
    ''' </summary>
    Public Function ValidateServiceCodes() As String
        Dim result As New Text.StringBuilder("")

        For Each invoiceItem As InvoicesItems In _invoice.InvoicesItems
            If Not ValidServiceCode(invoiceItem.InvoiceItemCode) Then
                result.AppendLine("Item code: '" & invoiceItem.InvoiceItemCode & "' is not valid for HealthPoint Claim, check the item code.")
            End If
            If Not ValidServiceReference(invoiceItem.InvoiceItemBodyPart) Then
                result.AppendLine("Item: '" & invoiceItem.InvoiceItemCode & "', body part or tooth number should be maximum of 3 characters long for HealthPoint Claim.")
            End If

        Next
        Return result.ToString.Trim
    End Function

    ''' <summary>
    ''' Accepts up to five characters, all ASCII digits: '00123' passes, while '123456' and '12A'
    ''' fail. An empty code passes because the loop never runs.
    ''' </summary>
    Private Function ValidServiceCode(code As String) As Boolean
        If code.Length > 5 Then
            Return False
        End If

        For Each ch As Char In code
            If Not "0123456789".Contains(ch) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Nothing and strings of up to three characters pass; only longer values fail.
    ''' </summary>
    Private Function ValidServiceReference(bodyPartToothNo As String) As Boolean
        If Not bodyPartToothNo Is Nothing AndAlso bodyPartToothNo.Length() > 3 Then Return False
        Return True
    End Function


    ''' <summary>
    ''' Uses the appointment of the last item that has one, otherwise the invoice's transaction
    ''' date.
    ''' </summary>
    Public Function GetAppointmentDate() As Date

        Dim apptDate As Date = Nothing

        For Each ii As InvoicesItems In _invoice.InvoicesItems
            If ii.Appointment IsNot Nothing Then
                apptDate = ii.Appointment.AppointmentDate
            End If
        Next

        If apptDate = Nothing Then apptDate = _invoice.GLTransactionDateTime

        ' For a credit (type 5), the two checks together pick the first of the appointment date,
        ' the transaction date and the current time that is not later than today.
        If _invoice.GLTransactionTypeID = 5 Then  'credit assumes the appointment date of the original invoice
            If apptDate.Date.Ticks > Date.Today.Ticks Then
                apptDate = _invoice.GLTransactionDateTime
            End If
        End If

        If _invoice.GLTransactionTypeID = 5 Then  'credit assumes the appointment date of the original invoice
            If apptDate.Date.Ticks > Date.Today.Ticks Then
                apptDate = Date.Now
            End If
        End If

        Return apptDate

    End Function


#Region " Reconcilliation "


    ''' <summary>
    ''' Fetches the claims reconciliation report for a date passed through as text and deserializes
    ''' it. Adapter errors and deserialization failures are raised as exceptions, so callers must
    ''' catch them.
    ''' </summary>
    Public Function GetClaimsReconciliationReport(ByVal MID As String, TID As String, recDate As String) As claimsreconciliationresponse

        Dim report As IReport = AdapterHealthPointReport.HealthpointClaimsReconciliationReportMidTid(MID, TID, recDate)


        Dim serialiser As Xml.Serialization.XmlSerializer
        Dim reportData As claimsreconciliationresponse = Nothing

        If report.GetError Is Nothing Then

            serialiser = New Xml.Serialization.XmlSerializer(GetType(claimsreconciliationresponse))
            Dim textReader As TextReader = New StringReader(FixXMLString(report.GetText()))

            Try
                reportData = CType(serialiser.Deserialize(textReader), claimsreconciliationresponse)
            Catch ex As Exception
                Throw ex
            Finally
                textReader.Close()
            End Try

        Else
            Throw New Exception(report.GetError().GetErrorMessage())
        End If

        Return reportData
    End Function

    ''' <summary>
    ''' Follows the same flow as the claims report, for the payments reconciliation response.
    ''' </summary>
    Public Function GetPaymentsReconciliationReport(ByVal MID As String, TID As String, recDate As String) As paymentsreconciliationresponse

        Dim report As IReport = AdapterHealthPointReport.HealthpointPaymentsReconciliationReportMidTid(MID, TID, recDate)


        Dim serialiser As Xml.Serialization.XmlSerializer
        Dim reportData As paymentsreconciliationresponse = Nothing

        If report.GetError Is Nothing Then

            serialiser = New Xml.Serialization.XmlSerializer(GetType(paymentsreconciliationresponse))
            Dim textReader As TextReader = New StringReader(FixXMLString(report.GetText()))

            Try
                reportData = CType(serialiser.Deserialize(textReader), paymentsreconciliationresponse)
            Catch ex As Exception
                Throw ex
            Finally
                textReader.Close()
            End Try

        Else
            Throw New Exception(report.GetError().GetErrorMessage())
        End If

        Return reportData
    End Function

    ''' <summary>
    ''' Strips line-feed characters, including any inside text values, then reparses and
    ''' reserializes the XML before XmlSerializer reads it. Text that is not well-formed throws
    ''' here.
    ''' </summary>
    Private Function FixXMLString(reportXML As String) As String
        reportXML = reportXML.Replace(vbLf, "")
        Dim xDoc As XmlDocument = New XmlDocument()
        xDoc.LoadXml(reportXML)
        Return xDoc.OuterXml
    End Function

#End Region


    ''' <summary>
    ''' Shows the claim details dialog for the invoice and returns 0 when it closes with OK and 9999
    ''' for any other result. The Using block disposes the dialog afterwards.
    ''' </summary>
    Public Shared Function ProcessClaim(ByVal MID As String, ByVal TID As String, ByRef Invoice As GeneralLedger, ByRef resultMessage As String, ByVal isView As Boolean) As Integer

        Using result As MPTyro.TyroClaimDetails = New MPTyro.TyroClaimDetails(MID, TID, Invoice, isView)

            If result.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Return 0
            Else
                Return 9999
            End If
        End Using

    End Function

End Class
