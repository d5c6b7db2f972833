Imports System.Windows.Forms
Imports Xunit

''' <summary>The claim dialog as ProcessClaim opens it, shown without waiting on it.</summary>
Public Class TyroClaimDetailsTests
    Inherits ClaimTestBase

    Private Function Open(isView As Boolean) As MPTyro.TyroClaimDetails
        Dim dialog As New MPTyro.TyroClaimDetails(MID, TID, Invoice, isView)
        dialog.Show()
        Return dialog
    End Function

    <Fact>
    Public Sub TheDialogShowsTheInvoiceAndLodgeClaimLodgesItAndClosesWithOK()
        Using dialog = Open(False)
            Assert.Equal("Sam Taylor - CLAIM: 1001", dialog.Text)
            Assert.Equal({"1001", Invoice.GLTransactionDateTime.ToString("dd/MM/yyyy"), "Alex Morgan", "2405671B", "Harbour Health", "P : Physiotherapy", "1", "Lodge Claim"},
                         {dialog.txtInvoiceID.Text, dialog.txtInvoiceDate.Text, dialog.txtProviderName.Text, dialog.txtProviderNo.Text,
                          dialog.txtHealthFund.Text, dialog.txtServiceType.Text, dialog.txtHFFamilyNo.Text, dialog.btnLodgeClaim.Text})
            Assert.Equal({2D, 135.5D, 0D, 135.5D}, {CDec(dialog.txtClaimItemCount.EditValue), CDec(dialog.txtTotalClaimAmount.EditValue), CDec(dialog.txtTotalRebateAmount.EditValue), CDec(dialog.txtTotalGapAmount.EditValue)})
            Assert.Equal("", dialog.MemoEditClaimDetails.Text)
            Assert.False(dialog.btnClaimCancel.Enabled)

            dialog.txtHFFamilyNo.Text = "3 "
            dialog.btnLodgeClaim.PerformClick()

            Assert.Equal(DialogResult.OK, dialog.DialogResult)
        End Using
        Assert.Equal("3", Client.HFPatientID)
        Assert.Contains("<patient-id>03</patient-id>", Invoice.HealthFundClaims.Single().PayloadRequest)
    End Sub

    <Fact>
    Public Sub LodgingIsDisabledInViewModeAndWithoutATerminal()
        Using dialog = Open(True)
            Assert.False(dialog.btnLodgeClaim.Enabled)
        End Using
        Using dialog As New MPTyro.TyroClaimDetails("", "", Invoice, False)
            dialog.Show()
            Assert.False(dialog.btnLodgeClaim.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AQuoteIsRequestedAndTheDialogStaysOpen()
        Invoice.GLTransactionTypeID = 5
        Using dialog = Open(False)
            Assert.Equal({"Sam Taylor - QUOTE: 1001", "Quote ID", "Request Quote"}, {dialog.Text, dialog.lciInvoiceId.Text, dialog.btnLodgeClaim.Text})

            dialog.btnLodgeClaim.PerformClick()

            Assert.Equal(DialogResult.None, dialog.DialogResult)
            Assert.True(dialog.Visible)
            Assert.Equal(67.75D, Invoice.InvoiceRebateTotal)
        End Using
    End Sub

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
