Imports DevExpress.Xpo
Imports vellaLix.Data

''' <summary>
''' Does the practice program's part: puts a practitioner, a health fund, a client, a service type,
''' items, an appointment and a claim invoice with a HealthPoint payment into the default data
''' layer, opens the claim dialog through ProcessClaim, then prints today's reconciliation reports.
''' Arguments: [MID] [TID].
''' </summary>
Module Program

    ''' <summary>
    ''' Builds every record in one unit of work and commits once, then runs the lodge and view calls
    ''' on the same invoice, and last asks both terminal reports for today's date.
    ''' </summary>
    Sub Main(args As String())
        ' With no arguments the example uses MID10001 and TID20002; one argument replaces only the
        ' MID, two replace both.
        Dim mid As String = If(args.Length > 0, args(0), "MID10001")
        Dim tid As String = If(args.Length > 1, args(1), "TID20002")
        Dim uow As New UnitOfWork(XpoDefault.DataLayer)

        Dim practitioner As New Users(uow) With {.UserFirstLastName = "Alex Morgan"}
        PermissionsManager.CurrentUser = practitioner
        Dim provider As New ProviderDetails(uow) With {.User = practitioner, .ProviderNumber = "2405671B"}
        Dim fund As New HealthFund(uow) With {.HFDigits = "0042", .HFName = "Harbour Health Fund"}
        ' The client holds the fund's GUID value, not the fund object, so the two are linked only
        ' by that value.
        Dim client As New Clients(uow) With {.ClientFirstLastName = "Sam Taylor", .HFPatientID = "01", .HealthFundGUID = fund.HealthFundGUID}
        Dim physio As New ServiceType(uow) With {.ServiceType_ = "P", .Description = "Physiotherapy"}
        ' Both items carry service type P, the same code as the physiotherapy ServiceType, and the
        ' invoice lines below refer to them by ItemGUID.
        Dim consult As New Items(uow) With {.ServiceType = "P"}
        Dim exercise As New Items(uow) With {.ServiceType = "P"}
        Dim appointment As New Appointments(uow) With {.AppointmentDate = Today, .Client = client}

        Dim invoice As New GeneralLedger(uow) With {.GLID = 1001, .GLTransactionTypeID = 2, .GLTransactionDateTime = Now, .Client = client, .Practitioner = practitioner}
        ' The two lines, ordered 1 and 2 on the same invoice and appointment, total 95 + 40.50 =
        ' 135.50; the second has body part L, the first an empty one.
        Dim first As New InvoicesItems(uow) With {.GeneralLedger = invoice, .ItemOrder = 1, .ItemGUID = consult.ItemGUID, .Appointment = appointment,
            .InvoiceItemCode = "500", .InvoiceItemDescription = "Initial consultation", .InvoiceItemBodyPart = "", .ItemTotal = 95D}
        Dim second As New InvoicesItems(uow) With {.GeneralLedger = invoice, .ItemOrder = 2, .ItemGUID = exercise.ItemGUID, .Appointment = appointment,
            .InvoiceItemCode = "560", .InvoiceItemDescription = "Patient's exercise program", .InvoiceItemBodyPart = "L", .ItemTotal = 40.5D}
        ' The payment is its own ledger entry with no amount yet; the GeneralLedgerPayment below
        ' ties it to the invoice.
        Dim paymentRecord As New GeneralLedger(uow) With {.GLTransactionDateTime = Now, .Client = client, .GLPaymentTypeGUID = New Guid("11111111-1111-1111-1111-111111111112")}
        Dim payment As New GeneralLedgerPayment(uow) With {.InvoiceGUID = invoice, .GLGUID = paymentRecord}
        ' Until this commit the new objects live only in this unit of work, and other sessions on
        ' the default data layer don't find them, so the claim calls come after it.
        uow.CommitChanges()

        Dim message As String = ""
        ' The same message variable goes to both calls; the last argument is False for the lodge
        ' and True for the view, and the label passed to Print only names the step.
        Print("Lodge", TyroHealthPoint.ProcessClaim(mid, tid, invoice, message, False), invoice)

        ' If the lodge left no claim on the invoice, no amount is set on the payment and the view
        ' call and payment line are skipped.
        If invoice.HealthFundClaims.Count > 0 Then
            ' The fund pays the rebate through the HealthPoint payment.
            payment.AmountPaid = invoice.HealthFundClaims(0).TotalRebateAmount
            ' The ledger amount copies the paid amount, so both records carry the first claim's
            ' rebate; a rebate of 60.00 gives 60.00 in each.
            paymentRecord.GLAmount = payment.AmountPaid
            Print("View", TyroHealthPoint.ProcessClaim(mid, tid, invoice, message, True), invoice)
            Console.WriteLine("HealthPoint payment: " & payment.AmountPaid.ToString("0.00"))
        End If

        Dim healthPoint As New TyroHealthPoint()
        ' The report date is today as eight digits, year then month then day, the same string both
        ' reports are given.
        Dim claims = healthPoint.GetClaimsReconciliationReport(mid, tid, Today.ToString("yyyyMMdd"))
        Console.WriteLine("Claims reconciliation, terminal " & claims.claimsreconciliation.healthpointterminalid & ", " & claims.check.totalnumberclaims & " claim(s)")
        ' If(..., {}) turns a report without a claim array into an empty loop instead of a null
        ' error; the payments loop below does the same.
        For Each c In If(claims.claim, {})
            Console.WriteLine("  " & c.transactiondatetime & " " & c.status & " claimed " & c.totalclaimamount & " benefit " & c.privatehealthfundtotalbenefitamount & " " & c.text)
        Next
        Dim payments = healthPoint.GetPaymentsReconciliationReport(mid, tid, Today.ToString("yyyyMMdd"))
        ' The payment report's amounts are in cents, as printed, while the invoice totals above
        ' are decimal amounts.
        Console.WriteLine("Payments reconciliation, " & payments.check.totalnumberpayments & " payment(s), sum " & payments.check.sumpaymentamount & " cents")
        For Each p In If(payments.payment, {})
            Console.WriteLine("  " & p.paymentreference & " paid " & p.paymentamount & " cents of " & p.totalclaimamount & " to " & p.bsb & " " & p.accountnumber)
        Next
    End Sub

    ''' <summary>
    ''' Prints the call's integer result and the invoice status, then one line per claim with
    ''' ClaimStatus and ReconciliationClaimStatus split by a slash and amounts at two decimals, so
    ''' 40.5 prints as 40.50.
    ''' </summary>
    Private Sub Print(action As String, result As Integer, invoice As GeneralLedger)
        Console.WriteLine(action & ": ProcessClaim returned " & result & ", invoice status " & invoice.InvoiceStatus.ToString())
        For Each claim As HealthFundClaims In invoice.HealthFundClaims
            Console.WriteLine("  Claim " & claim.TransactionID & ": " & claim.ClaimStatus & "/" & claim.ReconciliationClaimStatus &
                              ", claimed " & claim.TotalClaimAmount.ToString("0.00") & ", rebate " & claim.TotalRebateAmount.ToString("0.00") & ", gap " & claim.TotalGapAmount.ToString("0.00"))
        Next
    End Sub

End Module
