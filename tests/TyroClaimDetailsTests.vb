Imports System.Windows.Forms
Imports Xunit

''' <summary>The claim dialog, opened modally through ProcessClaim as the program opens it, or shown without waiting on it.</summary>
Public Class TyroClaimDetailsTests
    Inherits ClaimTestBase

    ''' <summary>
    ''' Shows the dialog without waiting, so its controls can be read at once; the caller disposes
    ''' it.
    ''' </summary>
    Private Function Open(isView As Boolean) As MPTyro.TyroClaimDetails
        Dim dialog As New MPTyro.TyroClaimDetails(MID, TID, Invoice, isView)
        dialog.Show()
        Return dialog
    End Function

    ''' <summary>
    ''' ProcessClaim's result, while a timer runs the steps in turn on the open dialog, one a tick.
    ''' The test fails when a step fails or when the dialog closes before the last step has run.
    ''' </summary>
    Private Function Process(ParamArray steps As Action(Of MPTyro.TyroClaimDetails)()) As Integer
        Dim pending As New Queue(Of Action(Of MPTyro.TyroClaimDetails))(steps)
        Dim failure As Exception = Nothing
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' The dialog is looked up on each tick, since it exists only once ProcessClaim
                    ' has opened it; ticks before that, or after the last step, do nothing.
                    Dim dialog = Application.OpenForms.OfType(Of MPTyro.TyroClaimDetails).SingleOrDefault()
                    If dialog Is Nothing OrElse pending.Count = 0 Then Return
                    Try
                        pending.Dequeue()(dialog)
                    Catch ex As Exception
                        failure = ex
                        pending.Clear()
                        dialog.DialogResult = DialogResult.Abort
                    End Try
                End Sub
            timer.Start()
            ' ProcessClaim does not return until the dialog closes; the timer keeps ticking
            ' meanwhile because the modal dialog runs its own message loop on this thread.
            Dim result = TyroHealthPoint.ProcessClaim(MID, TID, Invoice, "", False)
            ' Rethrown through ExceptionDispatchInfo so the failing step's own stack trace shows.
            If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
            ' Steps still queued mean the dialog closed before they could run.
            Assert.Empty(pending)
            Return result
        End Using
    End Function

    ''' <summary>Clicks the button, then closes the message box it opens as the box's OK button does.</summary>
    Private Shared Sub ClickAndCloseMessageBox(button As Button)
        Using timer As New Timer With {.Interval = 100}
            ' The timer starts before the click because the click does not return while the box is
            ' open; each tick gives OK to the form opened last.
            AddHandler timer.Tick, Sub() Application.OpenForms.OfType(Of Form).Last().DialogResult = DialogResult.OK
            timer.Start()
            button.PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' Before lodging the dialog shows 2 items totalling 95 + 40.50 = 135.50, no rebate and so a
    ''' gap of 135.50; an empty family number makes Lodge Claim show a message and record nothing,
    ''' leaving the dialog open for the second step, where the trimmed number 3 is saved on the
    ''' client, sent as 03, and ProcessClaim returns 0.
    ''' </summary>
    <Fact>
    Public Sub TheDialogShowsTheInvoiceStaysOpenOnAnErrorAndLodgeClaimLodgesItAndClosesWithOK()
        Assert.Equal(0, Process(
            Sub(dialog)
                Assert.Equal("Sam Taylor - CLAIM: 1001", dialog.Text)
                Assert.Equal({"1001", Invoice.GLTransactionDateTime.ToString("dd/MM/yyyy"), "Alex Morgan", "2405671B", "Harbour Health", "P : Physiotherapy", "1", "Lodge Claim"},
                             {dialog.txtInvoiceID.Text, dialog.txtInvoiceDate.Text, dialog.txtProviderName.Text, dialog.txtProviderNo.Text,
                              dialog.txtHealthFund.Text, dialog.txtServiceType.Text, dialog.txtHFFamilyNo.Text, dialog.btnLodgeClaim.Text})
                Assert.Equal({2D, 135.5D, 0D, 135.5D}, {CDec(dialog.txtClaimItemCount.EditValue), CDec(dialog.txtTotalClaimAmount.EditValue), CDec(dialog.txtTotalRebateAmount.EditValue), CDec(dialog.txtTotalGapAmount.EditValue)})
                Assert.Equal("", dialog.MemoEditClaimDetails.Text)
                Assert.False(dialog.btnClaimCancel.Enabled)

                dialog.txtHFFamilyNo.Text = ""
                ClickAndCloseMessageBox(dialog.btnLodgeClaim)
            End Sub,
            Sub(dialog)
                Assert.Empty(Invoice.HealthFundClaims)
                dialog.txtHFFamilyNo.Text = "3 "
                dialog.btnLodgeClaim.PerformClick()
            End Sub))
        Assert.Equal("3", Client.HFPatientID)
        Assert.Contains("<patient-id>03</patient-id>", Invoice.HealthFundClaims.Single().PayloadRequest)
    End Sub

    <Fact>
    Public Sub LodgingIsDisabledInViewModeAndWithoutATerminal()
        Using dialog = Open(True)
            Assert.False(dialog.btnLodgeClaim.Enabled)
        End Using
        ' Empty MID and TID stand for an unpaired terminal.
        Using dialog As New MPTyro.TyroClaimDetails("", "", Invoice, False)
            dialog.Show()
            Assert.False(dialog.btnLodgeClaim.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Type 5 makes the invoice a quote: ProcessClaim returns 9999, and the grid's cells 7 and 8
    ''' hold each item's rebate and response code, 47.50 and 20.25 at 50 per cent, which add to the
    ''' 67.75 kept as the invoice's rebate total.
    ''' </summary>
    <Fact>
    Public Sub AQuoteIsRequestedShownInTheGridAndTheDialogStaysOpen()
        Invoice.GLTransactionTypeID = 5
        Assert.Equal(9999, Process(
            Sub(dialog)
                Assert.Equal({"Sam Taylor - QUOTE: 1001", "Quote ID", "Request Quote"}, {dialog.Text, dialog.lciInvoiceId.Text, dialog.btnLodgeClaim.Text})
                dialog.btnLodgeClaim.PerformClick()
            End Sub,
            Sub(dialog)
                Assert.Equal({"47.5", "0000", "20.25", "0000"},
                             dialog.grdClaimItems.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) {r.Cells(7).Value, r.Cells(8).Value}))
                dialog.btnCancel.PerformClick()
            End Sub))
        Assert.Equal(67.75D, Invoice.InvoiceRebateTotal)
    End Sub

    ''' <summary>
    ''' The view of an approved claim shows the 67.75 rebate and a gap of 135.50 - 67.75 = 67.75;
    ''' moving the claim to yesterday, or marking it declined, takes the cancel button away.
    ''' </summary>
    <Fact>
    Public Sub CancelClaimIsOfferedOnlyForAClaimApprovedToday()
        HealthPoint.SendClaim(MID, TID, "1")
        Dim claim = Invoice.HealthFundClaims.Single()
        Using dialog = Open(True)
            Assert.True(dialog.btnClaimCancel.Enabled)
            Assert.Equal({67.75D, 67.75D}, {CDec(dialog.txtTotalRebateAmount.EditValue), CDec(dialog.txtTotalGapAmount.EditValue)})
            Assert.StartsWith("Claim Status: APPROVED", dialog.MemoEditClaimDetails.Text)
            Assert.EndsWith("Item Status:" & Environment.NewLine & "0000: Approved", dialog.MemoEditClaimDetails.Text)
        End Using

        claim.TransactionDateTime = Today.AddDays(-1)
        Using dialog = Open(True)
            Assert.False(dialog.btnClaimCancel.Enabled)
        End Using

        claim.TransactionDateTime = Now
        claim.ClaimStatus = "CLAIM_DECLINED"
        Using dialog = Open(True)
            Assert.False(dialog.btnClaimCancel.Enabled)
        End Using
    End Sub
End Class
