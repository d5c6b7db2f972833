' Shows a health-fund claim, or a quote, for one invoice and lets the user lodge it, request it or
' cancel an already approved claim. The constructor wraps the invoice in a TyroHealthPoint and
' keeps the MID and TID that every send or cancel call receives. On Load, LoadInvoice fills the
' fields, lookups, grid and status text. Every button handler sets DialogResult before calling
' Close, because FormClosing vetoes any close while DialogResult is None.
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports vellaLix.Data
Imports System.Text

Namespace MPTyro
Public Class TyroClaimDetails

#Region "Private Properties"
    Private _claimInfo As Object
    Private _clientName As String
    Private _paymentType As PayMethod
    Private _healthPoint As TyroHealthPoint
    Private _MID As String
    Private _TID As String
#End Region

#Region "Constructors"
    Public Sub New(MID As String, TID As String, invoice As GeneralLedger, isView As Boolean)
        InitializeComponent()
        ' Starts as Cancel, so the FormClosing veto does not apply until a handler sets None.
        Me.DialogResult = DialogResult.Cancel
        _healthPoint = New TyroHealthPoint()
        _healthPoint.Invoice = invoice
        _MID = MID
        _TID = TID
        ' In view mode the lodge button starts disabled, and LoadInvoice can also disable it
        ' later.
        btnLodgeClaim.Enabled = Not isView
    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' The button has no DialogResult of its own: the handler sets DialogResult on every path to
    ''' decide whether the dialog really closes.
    ''' </summary>
    Private Sub btnLodgeClaim_Click(sender As Object, e As EventArgs) Handles btnLodgeClaim.Click
        ' The typed family number is written to the client before validation runs, so
        ' ValidateFields checks the edited value. It stays on the client even when validation
        ' fails.
        _healthPoint.Invoice.Client.HFPatientID = Trim(CStr(txtHFFamilyNo.EditValue))
        Dim err As String
        err = _healthPoint.ValidateFields(_healthPoint.Invoice)
        If String.IsNullOrEmpty(err) Then
            Dim msg As String
            msg = _healthPoint.SendClaim(_MID, _TID, CStr(txtHFFamilyNo.EditValue).Trim)
            ' An empty message means the send succeeded, and only then is the invoice saved.
            If msg = "" Then
                _healthPoint.Invoice.Save()
                ' For transaction type 5, which LoadInvoice labels a quote, the result is None, so
                ' the Close call below is vetoed and the dialog stays open after the request.
                If _healthPoint.Invoice.GLTransactionTypeID = 5 Then
                    Me.DialogResult = Windows.Forms.DialogResult.None
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If

            Else
                ' CANCELLED and VOIDED produce no error box, but the dialog still stays open
                ' because the result is set to None.
                If msg <> "CANCELLED" AndAlso msg <> "VOIDED" Then
                    XtraMessageBox.Show(msg, "Fix the Error(s)", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
            ' Close is always called here, and FormClosing decides whether the form actually
            ' closes.
            Me.Close()
        Else
            XtraMessageBox.Show(err, "Fix the Error(s)", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ClaimDetails_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Vetoes any close while DialogResult is None, which keeps the dialog open after a failed
        ' or quote send.
        If Me.DialogResult = Windows.Forms.DialogResult.None Then
            e.Cancel = True
        End If
    End Sub

    Private Sub TyroClaimDetails_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadInvoice()
    End Sub

#End Region

#Region "Methods"
    Private Sub LoadInvoice()
        GetAppointmentList()
        GetItemsList()

        Me.Text = _healthPoint.Invoice.Client.ClientFirstLastName
        ' Type 5 relabels the title, the ID and date captions and the lodge button for a quote.
        ' Every other type is shown as a claim.
        If _healthPoint.Invoice.GLTransactionTypeID = 5 Then
            Me.Text &= " - QUOTE: " & _healthPoint.Invoice.GLID.ToString
            lciInvoiceId.Text = "Quote ID"
            lciInvoiceDate.Text = "Quote Date"
            btnLodgeClaim.Text = "Request Quote"
        Else
            Me.Text &= " - CLAIM: " & _healthPoint.Invoice.GLID.ToString
            lciInvoiceId.Text = "Invoice ID"
            lciInvoiceDate.Text = "Invoice Date"
            btnLodgeClaim.Text = "Lodge Claim"
        End If


        txtProviderName.Text = _healthPoint.Invoice.GetPractionerName
        Dim providerDetails As ProviderDetails
        providerDetails = _healthPoint.Invoice.GetHealthFundProvider
        If providerDetails IsNot Nothing Then
            txtProviderNo.Text = providerDetails.ProviderNumber
        End If

        txtServiceType.Text = _healthPoint.GetServiceType()
        txtHFFamilyNo.Text = _healthPoint.Invoice.Client.HFPatientID
        txtTotalClaimAmount.EditValue = _healthPoint.Invoice.InvoiceGrandTotal
        txtClaimItemCount.EditValue = _healthPoint.Invoice.InvoicesItems.Count

        ' A stored claim response supplies the totals. Without one, the rebate total is the
        ' invoice rebate plus the loyalty total, for example 40 + 5 gives 45.
        If _healthPoint.HFClaim IsNot Nothing Then
            txtTotalRebateAmount.EditValue = _healthPoint.HFClaim.TotalRebateAmount
            txtTotalGapAmount.EditValue = _healthPoint.HFClaim.TotalGapAmount
        Else
            txtTotalRebateAmount.EditValue = _healthPoint.Invoice.InvoiceRebateTotal + _healthPoint.Invoice.InvoiceLoyaltyTotal
            txtTotalGapAmount.EditValue = _healthPoint.Invoice.InvoiceGapTotal
        End If

        grdClaimItems.DataSource = _healthPoint.Invoice.InvoicesItems

        Me.txtHFFamilyNo.Select()

        ' Claim cancel is enabled only for transaction type 2 with a claim transacted today whose
        ' status is APPROVED. The tick comparison is on whole dates, so the time of day is
        ' ignored.
        If _healthPoint.HFClaim IsNot Nothing AndAlso _healthPoint.Invoice.GLTransactionTypeID = 2 Then
            If (_healthPoint.HFClaim.TransactionDateTime.Date.Ticks = DateTime.Now.Date.Ticks) AndAlso (_healthPoint.HFClaim.ClaimStatus = "APPROVED") Then
                btnCancelLayoutControlItem.Enabled = True
            Else
                btnCancelLayoutControlItem.Enabled = False
            End If
        Else
            btnCancelLayoutControlItem.Enabled = False
        End If
        ' Lodging is disabled only when both MID and TID are empty. One of them alone does not
        ' disable it.
        If _MID = "" AndAlso _TID = "" Then
            btnLodgeClaim.Enabled = False
        End If
        txtInvoiceID.Text = _healthPoint.Invoice.GLID.ToString
        txtInvoiceDate.Text = _healthPoint.Invoice.GLTransactionDateTime.ToString("dd/MM/yyyy")
        txtHealthFund.Text = _healthPoint.Invoice.Client.GetHealthFundName
        DisplayClaimStatus()
    End Sub

    Public Sub GetAppointmentList()
        ' Each call opens its own UnitOfWork, so the appointment list is read independently of the
        ' invoice's session.
        Dim uow As New UnitOfWork(XpoDefault.DataLayer)
        ' Lists only this client's appointments, with the appointment date shown and the GUID
        ' stored as the value.
        ddAppointmentDate.DataSource = New XPCollection(Of Appointments)(uow,
                                                                         Appointments.Fields.Client.ClientGUID = _healthPoint.Invoice.Client.ClientGUID)
        ddAppointmentDate.ValueMember = Appointments.Fields.AppointmentGUID.PropertyName
        ddAppointmentDate.DisplayMember = Appointments.Fields.AppointmentDate.PropertyName
    End Sub

    Public Sub GetItemsList()
        Dim uow As New UnitOfWork(XpoDefault.DataLayer)
        ' Loads every item without a filter, with the service type shown and the item GUID stored
        ' as the value.
        ddItemServiceType.DataSource = New XPCollection(Of Items)(uow)
        ddItemServiceType.ValueMember = Items.Fields.ItemGUID.PropertyName
        ddItemServiceType.DisplayMember = Items.Fields.ServiceType.PropertyName
    End Sub

    Private Sub DisplayClaimStatus()
        Dim strBuilder As New StringBuilder("")

        strBuilder.AppendLine(_healthPoint.Invoice.GetTyroClaimStatus)

        ' AppendLine always adds a newline, so the text is trimmed before testing. A blank claim
        ' status skips all the detail lines.
        If Not String.IsNullOrWhiteSpace(strBuilder.ToString.Trim) Then
            'Invoice Claim Status
            If _healthPoint.Invoice.HealthFundClaims.Count > 0 AndAlso Not String.IsNullOrWhiteSpace(_healthPoint.Invoice.HealthFundClaims(0).FreeText) Then
                strBuilder.AppendLine("Extra info: " & _healthPoint.Invoice.HealthFundClaims(0).FreeText)
            End If

            strBuilder.AppendLine()

            strBuilder.AppendLine("Item Status:")

            For Each inVoiceItem As InvoicesItems In _healthPoint.Invoice.InvoicesItems
                ' Adds at most one "0000: Approved" line however many items have code 0000,
                ' because the text built so far is checked first. Items with other codes add no
                ' line.
                If inVoiceItem.InvoiceItemResponseCode = "0000" AndAlso Not strBuilder.ToString.Contains("0000: Approved") Then
                    strBuilder.AppendLine("0000: Approved")
                End If
            Next

        End If
        MemoEditClaimDetails.Text = strBuilder.ToString.Trim
    End Sub

    Private Sub btnClaimCancel_Click(sender As Object, e As EventArgs) Handles btnClaimCancel.Click
        ' Only Yes goes ahead. No and Cancel both leave the dialog unchanged.
        If System.Windows.Forms.DialogResult.Yes = XtraMessageBox.Show("Do you really want to Cancel the Submitted Claim?",
                                                                        "Cancel Submitted Claim", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) Then
            Dim msg As String

            msg = _healthPoint.CancelClaim(_MID, _TID, _healthPoint.Invoice, Nothing)
            ' The invoice is saved whether or not the cancel call returned an error message.
            _healthPoint.Invoice.Save()
            ' On an error the dialog stays open, and DialogResult is left as it was.
            If msg <> "" Then
                XtraMessageBox.Show(msg, "Fix the Error(s)", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub
#End Region
End Class
End Namespace
