''' <summary>
''' Invoice sending state; NotSent is 0, the default value.
''' </summary>
Public Enum InvoiceStatuses
    NotSent
    TransactionApprovedSent
    Cancelled
End Enum

Public Class PayMethod
End Class
