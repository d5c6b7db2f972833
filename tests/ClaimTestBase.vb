Imports DevExpress.Xpo
Imports vellaLix.Data

''' <summary>
''' Each test gets a new default data layer holding what the practice program would: a logged-in
''' practitioner with a provider number, a fund, its client with a family number, service type P,
''' an appointment today and a claim invoice with two items. The stand-in terminal's variables are
''' cleared and each test has a terminal id of its own, so the terminal's journal of other tests
''' stays out of its reports.
''' </summary>
Public MustInherit Class ClaimTestBase
    Protected Const MID As String = "MID1"
    Private Shared _lastTerminal As Integer
    Protected ReadOnly TID As String = "TID" & Threading.Interlocked.Increment(_lastTerminal)
    Protected ReadOnly Uow As UnitOfWork
    Protected ReadOnly Fund As HealthFund
    Protected ReadOnly Client As Clients
    Protected ReadOnly Appointment As Appointments
    Protected ReadOnly Invoice As GeneralLedger
    Protected ReadOnly Payment As GeneralLedgerPayment
    Protected ReadOnly HealthPoint As TyroHealthPoint

    Protected Sub New()
        For Each name In {"TYRO_STUB_RESULT", "TYRO_STUB_REBATE_PERCENT", "TYRO_STUB_LOYALTY_CENTS"}
            Environment.SetEnvironmentVariable(name, Nothing)
        Next
        XpoDefault.DataLayer = New SimpleDataLayer()
        Uow = New UnitOfWork(XpoDefault.DataLayer)
        PermissionsManager.CurrentUser = New Users(Uow) With {.UserFirstLastName = "Alex Morgan"}
        Dim provider As New ProviderDetails(Uow) With {.User = PermissionsManager.CurrentUser, .ProviderNumber = "2405671B"}
        Fund = New HealthFund(Uow) With {.HFDigits = "42", .HFName = "Harbour Health"}
        Client = New Clients(Uow) With {.ClientFirstLastName = "Sam Taylor", .HFPatientID = "1", .HealthFundGUID = Fund.HealthFundGUID}
        Dim physio As New ServiceType(Uow) With {.ServiceType_ = "P", .Description = "Physiotherapy"}
        Appointment = New Appointments(Uow) With {.AppointmentDate = Today, .Client = Client}
        Invoice = New GeneralLedger(Uow) With {.GLID = 1001, .GLTransactionTypeID = 2, .GLTransactionDateTime = Now, .Client = Client, .Practitioner = PermissionsManager.CurrentUser}
        Payment = New GeneralLedgerPayment(Uow) With {.InvoiceGUID = Invoice, .AmountPaid = 10D,
            .GLGUID = New GeneralLedger(Uow) With {.GLAmount = 10D, .GLPaymentTypeGUID = New Guid("11111111-1111-1111-1111-111111111112")}}
        AddItem("500", 95D)
        AddItem("560", 40.5D, "Patient's ""home"" program")
        Uow.CommitChanges()
        HealthPoint = New TyroHealthPoint() With {.Invoice = Invoice}
    End Sub

    Protected Function AddItem(code As String, total As Decimal, Optional description As String = "Consultation", Optional serviceType As String = "P") As InvoicesItems
        Dim product As New Items(Uow) With {.ServiceType = serviceType}
        product.Save()
        Dim item As New InvoicesItems(Uow) With {.GeneralLedger = Invoice, .ItemOrder = Invoice.InvoicesItems.Count + 1, .ItemGUID = product.ItemGUID,
            .Appointment = Appointment, .InvoiceItemCode = code, .InvoiceItemDescription = description, .InvoiceItemBodyPart = "", .ItemTotal = total}
        item.Save()
        Return item
    End Function

    Protected Shared Sub SetTerminal(name As String, value As String)
        Environment.SetEnvironmentVariable("TYRO_STUB_" & name, value)
    End Sub
End Class
