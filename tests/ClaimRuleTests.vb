Imports System.Globalization
Imports vellaLix.Data
Imports Xunit

''' <summary>The rules that lodging a claim rests on.</summary>
Public Class ClaimRuleTests
    Inherits ClaimTestBase

    ''' <summary>
    ''' The base items' 95.00 and 40.50 go out as whole cents, 9500 and 4050, and family number 3
    ''' goes out as 03; the expected string also fixes the element order, an unpadded service code
    ''' 500 and an empty service reference.
    ''' </summary>
    <Fact>
    Public Sub ThePayloadSendsCentsThePaddedFamilyNumberAndEscapedDescriptions()
        HealthPoint.SendClaim(MID, TID, "3")

        Dim payload = Invoice.HealthFundClaims.Single().PayloadRequest
        Assert.Contains("<claim-item><claim-amount>9500</claim-amount><service-code>500</service-code><service-reference></service-reference><patient-id>03</patient-id>" &
                        "<service-date>" & Today.ToString("yyyyMMdd") & "</service-date><description>Consultation</description></claim-item>", payload)
        Assert.Contains("<claim-amount>4050</claim-amount>", payload)
        ' The apostrophe and double quotes in the second item's description must arrive as XML
        ' entities.
        Assert.Contains("<description>Patient&apos;s &quot;home&quot; program</description>", payload)
    End Sub

    ''' <summary>
    ''' At the terminal's default 50 per cent, items of 95, 40.50 and 200 get 47.50, 20.25 and 100;
    ''' the 60.00 loyalty (6000 cents) is more than the 47.50 or 20.25 left on the first two items,
    ''' so it lands on the third, which has 100 left, and the claim totals 47.50 + 20.25 + 100 + 60
    ''' = 227.75.
    ''' </summary>
    <Fact>
    Public Sub ResponseLinesGoToTheirItemsAndLoyaltyToTheFirstItemItFits()
        SetTerminal("LOYALTY_CENTS", "6000")
        AddItem("12", 200D)

        HealthPoint.SendClaim(MID, TID, "1")

        Assert.Equal({47.5D, 20.25D, 100D}, Invoice.InvoicesItems.Select(Function(i) i.InvoiceItemRebateAmount))
        Assert.Equal({0D, 0D, 60D}, Invoice.InvoicesItems.Select(Function(i) i.InvoiceItemLoyaltyAmount))
        Assert.Equal(227.75D, Invoice.HealthFundClaims.Single().TotalRebateAmount)
    End Sub

    <Fact>
    Public Sub ConvertStringReadsTerminalDatesAndGivesTheDefaultOtherwise()
        ' Fourteen digits read as yyyyMMddHHmmss; an empty or ten-digit string gives Date's
        ' default, and the same fourteen digits overflow Integer, giving 0.
        Assert.Equal(New Date(2026, 12, 15, 9, 30, 5), TyroHealthPoint.ConvertString(Of Date)("20261215093005"))
        Assert.Equal(Date.MinValue, TyroHealthPoint.ConvertString(Of Date)(""))
        Assert.Equal(Date.MinValue, TyroHealthPoint.ConvertString(Of Date)("2026121509"))
        Assert.Equal(0, TyroHealthPoint.ConvertString(Of Integer)("20261215093005"))
        Dim culture = CultureInfo.CurrentCulture
        Try
            ' The eight-digit day-first form is checked only under en-AU, and the Finally restores
            ' the thread's culture so later tests keep theirs.
            Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-AU")
            Assert.Equal(New Date(2026, 12, 15), TyroHealthPoint.ConvertString(Of Date)("15122026"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub GetServiceTypeNeedsOneTypeAcrossTheKnownItems()
        Assert.Equal("P : Physiotherapy", HealthPoint.GetServiceType())
        ' An item pointing at no known product is left out, so the type stays P; a known item of
        ' type C makes the types disagree and gives an empty string.
        Invoice.InvoicesItems(0).ItemGUID = Guid.NewGuid()
        Assert.Equal("P : Physiotherapy", HealthPoint.GetServiceType())

        AddItem("600", 10D, serviceType:="C")

        Assert.Equal("", HealthPoint.GetServiceType())
    End Sub

    <Fact>
    Public Sub TheAppointmentDateIsTheLastItemsElseTheInvoicesAndAQuotesIsNeverAhead()
        ' The second item's appointment, three days back, wins over the first item's appointment
        ' today.
        Invoice.InvoicesItems(1).Appointment = New Appointments(Uow) With {.AppointmentDate = Today.AddDays(-3), .Client = Client}
        Assert.Equal(Today.AddDays(-3), HealthPoint.GetAppointmentDate())

        Invoice.InvoicesItems(1).Appointment = Nothing
        Invoice.InvoicesItems(0).Appointment = Nothing
        ' With no appointment on any item, the invoice's own date is used.
        Invoice.GLTransactionDateTime = Today.AddDays(-5)
        Assert.Equal(Today.AddDays(-5), HealthPoint.GetAppointmentDate())

        Invoice.InvoicesItems(0).Appointment = Appointment
        Appointment.AppointmentDate = Today.AddDays(2)
        Assert.Equal(Today.AddDays(2), HealthPoint.GetAppointmentDate())
        ' As a quote (type 5) the +2 appointment no longer counts and the invoice date, -5, comes
        ' back; once that date is 4 days ahead it is held to today.
        Invoice.GLTransactionTypeID = 5
        Assert.Equal(Today.AddDays(-5), HealthPoint.GetAppointmentDate())
        Invoice.GLTransactionDateTime = Today.AddDays(4)
        Assert.Equal(Today, HealthPoint.GetAppointmentDate().Date)
    End Sub
End Class
