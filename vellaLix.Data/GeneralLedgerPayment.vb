''' <summary>A payment towards an invoice.</summary>
Public Class GeneralLedgerPayment
    Inherits XPCustomObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>The invoice paid.</summary>
    Public Property InvoiceGUID As GeneralLedger
    ''' <summary>The payment's own record, whose GLPaymentTypeGUID says how it was paid.</summary>
    Public Property GLGUID As GeneralLedger
    Public Property AmountPaid As Decimal
End Class
