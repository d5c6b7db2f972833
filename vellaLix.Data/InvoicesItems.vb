''' <summary>
''' Persisted invoice line, tied to its invoice by the GeneralLedger reference; GeneralLedger sums
''' these amounts into its grand, rebate and loyalty totals.
''' </summary>
Public Class InvoicesItems
    Inherits XPCustomObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    Public Property GeneralLedger As GeneralLedger
    Public Property ItemOrder As Integer
    ''' <summary>The product or service (Items) invoiced.</summary>
    Public Property ItemGUID As Guid
    Public Property Appointment As Appointments
    Public Property InvoiceItemCode As String
    Public Property InvoiceItemDescription As String
    Public Property InvoiceItemBodyPart As String
    ''' <summary>
    ''' GeneralLedger's gap is the sum of ItemTotal less the rebate and loyalty amounts.
    ''' </summary>
    Public Property ItemTotal As Decimal
    Public Property InvoiceItemRebateAmount As Decimal
    Public Property InvoiceItemLoyaltyAmount As Decimal
    Public Property InvoiceItemResponseCode As String
End Class
