Imports DevExpress.Xpo
Imports vellaLix.Data
Imports Xunit

''' <summary>The module's jobs, through TyroHealthPoint on the default data layer and the stand-in terminal.</summary>
Public Class TyroHealthPointTests
    Inherits ClaimTestBase

    <Fact>
    Public Sub ValidateFieldsPassesAClaimableInvoiceAndNamesEachProblem()
        Assert.Equal("", HealthPoint.ValidateFields(Invoice))

        ' Each check spoils one field, expects its message and undoes the change, so the next
        ' check starts again from a valid invoice.
        Dim check = Sub(spoil As Action, undo As Action, expected As String)
                        spoil()
                        Assert.Contains(expected, HealthPoint.ValidateFields(Invoice))
                        undo()
                    End Sub
        Dim provider = Invoice.GetHealthFundProvider
        check(Sub() Client.HealthFundGUID = Guid.Empty, Sub() Client.HealthFundGUID = Fund.HealthFundGUID, "Health Fund is required")
        ' A provider number of one blank counts as missing; one with a dash counts as invalid.
        check(Sub() provider.ProviderNumber = " ", Sub() provider.ProviderNumber = "2405671B", "Practitioner: Alex Morgan, requires Health Fund Provider Number")
        check(Sub() provider.ProviderNumber = "2405-671", Sub() provider.ProviderNumber = "2405671B", "has an invalid provider number")
        check(Sub() Client.HFPatientID = "", Sub() Client.HFPatientID = "1", "HF Family Number required")
        check(Sub() Client.HFPatientID = "A1", Sub() Client.HFPatientID = "1", "HF Family Number should be a number")
        check(Sub() Appointment.AppointmentDate = Today.AddDays(1), Sub() Appointment.AppointmentDate = Today, "Appointment Date cannot be in the future.")
        ' An appointment exactly a year old is already too old.
        check(Sub() Appointment.AppointmentDate = Today.AddYears(-1), Sub() Appointment.AppointmentDate = Today, "Appointment date must be less than 12 months old")
        Dim item = Invoice.InvoicesItems(0)
        check(Sub() item.InvoiceItemCode = "5A0", Sub() item.InvoiceItemCode = "500", "Item code: '5A0' is not valid")
        check(Sub() item.InvoiceItemBodyPart = "LEFT", Sub() item.InvoiceItemBodyPart = "", "body part or tooth number should be maximum of 3 characters")
        ' The type C item has no undo, so the invoice keeps three items and mixed service types
        ' through the remaining checks; Contains still finds each new message among the others.
        check(Sub() AddItem("600", 10D, serviceType:="C"), Sub() Return, "Service Type required")
        ' As a quote (type 5) the age message names the quote date.
        Invoice.GLTransactionTypeID = 5
        check(Sub() Appointment.AppointmentDate = Today.AddYears(-2), Sub() Return, "Quote/Appointment date must be less than 12 months old")
        ' Fifteen more items on top of the three already there make 18, over the limit of 16.
        For i = 1 To 15
            AddItem("500", 1D)
        Next
        Assert.Contains("Maximum number of invoice items for a claim is 16.", HealthPoint.ValidateFields(Invoice))
    End Sub

    <Fact>
    Public Sub SendClaimRecordsTheApprovedClaimOnTheInvoice()
        ' An approved claim gives an empty message.
        Assert.Equal("", HealthPoint.SendClaim(MID, TID, "1"))

        Dim claim = New XPCollection(Of HealthFundClaims)(New UnitOfWork(XpoDefault.DataLayer)).Single()
        Assert.Same(claim, Invoice.HealthFundClaims.Single())
        Assert.Equal("APPROVED", claim.ClaimStatus)
        Assert.Equal("NEW", claim.ReconciliationClaimStatus)
        ' The amounts follow the terminal's default 50 per cent: 95 + 40.50 = 135.50 claimed,
        ' 67.75 back, a gap of 135.50 - 67.75 = 67.75, and per item 47.50 and 20.25.
        Assert.Equal(2, claim.ClaimItemCount)
        Assert.Equal(135.5D, claim.TotalClaimAmount)
        Assert.Equal(67.75D, claim.TotalRebateAmount)
        Assert.Equal(67.75D, claim.TotalGapAmount)
        ' Fund digits and name are copied from the client's fund onto the claim.
        Assert.Equal("42", claim.HealthFundDigits)
        Assert.Equal("Harbour Health", claim.HealthFundName)
        Assert.Equal({MID, TID, "2405671B", "P"}, {claim.ProviderMID, claim.TID, claim.ProviderID, claim.ServiceType})
        Assert.Equal(Today, claim.TransactionDateTime.Date)
        Assert.Equal(PermissionsManager.CurrentUser.UserID, claim.UserID)
        Assert.Equal({47.5D, 20.25D}, Invoice.InvoicesItems.Select(Function(i) i.InvoiceItemRebateAmount))
        Assert.All(Invoice.InvoicesItems, Sub(i) Assert.Equal("0000", i.InvoiceItemResponseCode))
        Assert.Equal(InvoiceStatuses.TransactionApprovedSent, Invoice.InvoiceStatus)
        Assert.Same(Fund, Invoice.HealthFund)
        Assert.EndsWith("Alex Morgan: HealthPoint Claim (" & claim.TransactionID & ") Approved.", Invoice.GLHistory)
    End Sub

    <Fact>
    Public Sub SendClaimReportsDeclinedAndVoidedClaimsAndRecordsThemWithoutRebate()
        ' A declined claim is still recorded, with reconciliation status DEC and no rebate, its
        ' message adds the fund's response code and description on a new line, and the invoice
        ' stays not sent.
        SetTerminal("RESULT", "CLAIM_DECLINED")
        Dim message = HealthPoint.SendClaim(MID, TID, "1")
        Dim declined = Invoice.HealthFundClaims.Single()
        Assert.Equal("CLAIM_DECLINED" & Environment.NewLine & declined.ResponseCode & " : " & declined.ResponseCodeDescription, message)
        Assert.Equal({"CLAIM_DECLINED", "DEC", "0"}, {declined.ClaimStatus, declined.ReconciliationClaimStatus, declined.TotalRebateAmount.ToString()})
        Assert.All(Invoice.InvoicesItems, Sub(i) Assert.Equal({0D, 0D}, {i.InvoiceItemRebateAmount, i.InvoiceItemLoyaltyAmount}))
        Assert.Equal(InvoiceStatuses.NotSent, Invoice.InvoiceStatus)
        Assert.EndsWith("Declined by Health Fund.", Invoice.GLHistory)

        ' A voided claim returns just VOIDED and is recorded beside the declined one, hence the
        ' filtered Single.
        SetTerminal("RESULT", "VOIDED")
        Assert.Equal("VOIDED", HealthPoint.SendClaim(MID, TID, "1"))
        Dim voided = Invoice.HealthFundClaims.Single(Function(c) c.ClaimStatus = "VOIDED")
        Assert.Equal({"VOID", "0"}, {voided.ReconciliationClaimStatus, voided.TotalRebateAmount.ToString()})
        Assert.All(Invoice.InvoicesItems, Sub(i) Assert.Equal(0D, i.InvoiceItemRebateAmount))
        Assert.EndsWith("rejected by user.", Invoice.GLHistory)
    End Sub

    <Fact>
    Public Sub SendClaimRecordsNothingWhenTheTerminalCancelsFailsOrIsNotPaired()
        ' Cancelled, failed and unpaired sends each return a message but leave no claim, no status
        ' change and no history line.
        SetTerminal("RESULT", "CANCELLED")
        Assert.Equal("CANCELLED", HealthPoint.SendClaim(MID, TID, "1"))
        SetTerminal("RESULT", "ERROR")
        Dim failure = HealthPoint.SendClaim(MID, TID, "1")
        ' A terminal error reads as code, colon, description.
        Assert.Matches("^\S+: \S", failure)
        SetTerminal("RESULT", Nothing)
        Assert.NotEqual("", HealthPoint.SendClaim("", TID, "1"))

        Assert.Empty(Invoice.HealthFundClaims)
        Assert.Equal(InvoiceStatuses.NotSent, Invoice.InvoiceStatus)
        Assert.Null(Invoice.GLHistory)
    End Sub

    <Fact>
    Public Sub AQuoteShowsTheRebatesAndCancelsItsClaimAtOnce()
        Invoice.GLTransactionTypeID = 5

        Assert.Equal("", HealthPoint.SendClaim(MID, TID, "1"))

        ' The quote writes its rebates onto the invoice but stores no claim and leaves the invoice
        ' not sent; the terminal's claims report shows its transaction as CANCELLED.
        Assert.Equal(67.75D, Invoice.InvoiceRebateTotal)
        Assert.Empty(New XPCollection(Of HealthFundClaims)(Uow))
        Assert.Equal(InvoiceStatuses.NotSent, Invoice.InvoiceStatus)
        Assert.Equal("CANCELLED", HealthPoint.GetClaimsReconciliationReport(MID, TID, Today.ToString("yyyyMMdd")).claim.Single().status)

        ' A quote on an invoice that has an earlier claim cancels its own claim, not the earlier one.
        Invoice.GLTransactionTypeID = 2
        HealthPoint.SendClaim(MID, TID, "1")
        Invoice.GLTransactionTypeID = 5
        Assert.Equal("", HealthPoint.SendClaim(MID, TID, "1"))
        ' The report lists the day's transactions of this TID in the order lodged: the first
        ' quote, the claim, then the second quote; only the quotes' own transactions were
        ' cancelled.
        Assert.Equal({"CANCELLED", "APPROVED", "CANCELLED"}, HealthPoint.GetClaimsReconciliationReport(MID, TID, Today.ToString("yyyyMMdd")).claim.Select(Function(c) c.status))
    End Sub

    <Fact>
    Public Sub CancelClaimCancelsTheLodgedClaimAndResetsTheHealthPointPayment()
        HealthPoint.SendClaim(MID, TID, "1")
        Dim claim = Invoice.HealthFundClaims.Single()

        ' An empty string means the cancel succeeded.
        Assert.Equal("", HealthPoint.CancelClaim(MID, TID, Invoice))

        Assert.Equal({"CANCELLED", "CAN"}, {claim.ClaimStatus, claim.ReconciliationClaimStatus})
        Assert.NotEmpty(claim.ReconHFResponseCode)
        Assert.Equal(InvoiceStatuses.NotSent, Invoice.InvoiceStatus)
        Assert.Equal(0D, Invoice.InvoiceRebateTotal)
        ' The base payment of 10 is zeroed on both the payment and its ledger entry, and that
        ' entry is marked cancelled.
        Assert.Equal({0D, 0D}, {Payment.AmountPaid, Payment.GLGUID.GLAmount})
        Assert.Equal(InvoiceStatuses.Cancelled, Payment.GLGUID.InvoiceStatus)
        Assert.EndsWith("Cancelled by user.", Invoice.GLHistory)
        Assert.DoesNotContain("Approved.", Payment.GLGUID.GLHistory)
        Assert.EndsWith("Payment removed as HealthPoint Claim (" & claim.TransactionID & ") Cancelled by user.", Payment.GLGUID.GLHistory)

        ' Cancelling again fails with a response code and leaves the claim as it was.
        Dim again = HealthPoint.CancelClaim(MID, TID, Invoice)
        Assert.DoesNotContain("APPROVED", again)
        Assert.Matches("^\S+ : ", again)
        Assert.Equal("CANCELLED", claim.ClaimStatus)
    End Sub

    <Fact>
    Public Sub TheReconciliationReportsHoldTheLodgedClaimAndItsPayment()
        ' A third item of 1400 makes 95 + 40.50 + 1400 = 1535.50 claimed and 767.75 back at 50 per
        ' cent; the check totals carry these as cents, 153550 and 76775.
        AddItem("600", 1400D)
        HealthPoint.SendClaim(MID, TID, "1")
        Dim claim = Invoice.HealthFundClaims.Single()
        Dim day = Today.ToString("yyyyMMdd")

        Dim claims = HealthPoint.GetClaimsReconciliationReport(MID, TID, day)
        Assert.Equal(TID, claims.claimsreconciliation.healthpointterminalid)
        Assert.Equal(CUInt(day), claims.claimsreconciliation.claimdate)
        Dim reported = claims.claim.Single()
        ' The claims report gives the date-time as a formatted string, the payments report as a
        ' yyyyMMddHHmmss number.
        Assert.Equal(claim.TransactionDateTime.ToString("yyyy-MM-dd HH:mm:ss"), reported.transactiondatetime)
        Assert.Equal({1535.5D, 767.75D}, {reported.totalclaimamount, reported.privatehealthfundtotalbenefitamount})
        Assert.Equal({1UI, 153550UI, 76775UI}, {claims.check.totalnumberclaims, claims.check.sumclaimamount, claims.check.sumbenefitamount})

        Dim payments = HealthPoint.GetPaymentsReconciliationReport(MID, TID, day)
        Dim payment = payments.payment.Single()
        Assert.Equal(CULng(claim.TransactionDateTime.ToString("yyyyMMddHHmmss")), payment.transactiondatetime)
        Assert.Equal({76775UI, 153550UI, 76775UI}, {payment.paymentamount, payment.totalclaimamount, payment.privatehealthfundtotalbenefitamount})
        Assert.Equal({76775UI, 153550UI}, {payments.check.sumpaymentamount, payments.check.sumclaimamount})
        ' Response code 00, with the stub terminal's fixed merchant BSB and account.
        Assert.Equal({"00", "082001", "12345678"}, {payment.privatehealthfundresponsecode, payment.bsb, payment.accountnumber})

        ' Unlike SendClaim, the report calls throw on an unpaired terminal or a date not in
        ' yyyyMMdd.
        Assert.ThrowsAny(Of Exception)(Function() HealthPoint.GetClaimsReconciliationReport("", TID, day))
        Assert.ThrowsAny(Of Exception)(Function() HealthPoint.GetPaymentsReconciliationReport(MID, TID, "15/12/2026"))
    End Sub

    <Fact>
    Public Sub ClaimResponceGivesTheLastClaimsResult()
        ' Before any claim there is no result.
        Assert.Null(HealthPoint.ClaimResponce())

        HealthPoint.SendClaim(MID, TID, "1")

        ' After a send, the last terminal result's transaction carries the same ID as the claim
        ' recorded on the invoice.
        Dim transaction = HealthPoint.ClaimResponce().GetTransaction()
        Assert.Equal("APPROVED", transaction.GetResult())
        Assert.Equal(Invoice.HealthFundClaims.Single().TransactionID, transaction.GetHealthpointTransactionID())
    End Sub
End Class
