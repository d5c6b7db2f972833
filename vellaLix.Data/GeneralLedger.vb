''' <summary>
''' An invoice, quote or payment record, with its items, health fund claims and payments.
''' </summary>
Public Class GeneralLedger
    Inherits XPCustomObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    <Key>
    Public Property GLGUID As Guid = Guid.NewGuid()
    Public Property GLID As Integer
    ''' <summary>2 is a claim invoice, 5 a quote.</summary>
    Public Property GLTransactionTypeID As Integer
    Public Property GLTransactionDateTime As Date
    Public Property Client As Clients
    Public Property Practitioner As Users
    Public Property HealthFund As HealthFund
    Public Property InvoiceStatus As InvoiceStatuses
    Public Property GLHistory As String
    Public Property GLPaymentTypeGUID As Guid
    Public Property GLAmount As Decimal

    Public ReadOnly Property InvoicesItems As XPCollection(Of InvoicesItems)
        Get
            ' Each read builds a new collection filtered on the item's GeneralLedger reference, so
            ' nothing is cached and every total below queries again.
            Return New XPCollection(Of InvoicesItems)(Session, New OperandProperty("GeneralLedger") = Me)
        End Get
    End Property

    Public ReadOnly Property HealthFundClaims As XPCollection(Of HealthFundClaims)
        Get
            Return New XPCollection(Of HealthFundClaims)(Session, New OperandProperty("GeneralLedger") = Me)
        End Get
    End Property

    Public ReadOnly Property GeneralLedgerPayments As XPCollection(Of GeneralLedgerPayment)
        Get
            ' Payments point back to this invoice through their InvoiceGUID reference, not through
            ' a property named GeneralLedger.
            Return New XPCollection(Of GeneralLedgerPayment)(Session, New OperandProperty("InvoiceGUID") = Me)
        End Get
    End Property

    Public ReadOnly Property InvoiceGrandTotal As Decimal
        Get
            Return InvoicesItems.Sum(Function(i) i.ItemTotal)
        End Get
    End Property

    Public ReadOnly Property InvoiceRebateTotal As Decimal
        Get
            Return InvoicesItems.Sum(Function(i) i.InvoiceItemRebateAmount)
        End Get
    End Property

    Public ReadOnly Property InvoiceLoyaltyTotal As Decimal
        Get
            Return InvoicesItems.Sum(Function(i) i.InvoiceItemLoyaltyAmount)
        End Get
    End Property

    Public ReadOnly Property InvoiceGapTotal As Decimal
        Get
            ' Gap is the remainder after rebate and loyalty, e.g. items 100, rebate 60 and loyalty
            ' 10 give 30; each of the three totals loads the items anew.
            Return InvoiceGrandTotal - InvoiceRebateTotal - InvoiceLoyaltyTotal
        End Get
    End Property

    ''' <summary>The practitioner's health fund provider record, Nothing when there is none.</summary>
    Public Function GetHealthFundProvider() As ProviderDetails
        ' Matches ProviderDetails by the practitioner; when several match, no order is set, so
        ' which one comes first is not fixed here.
        Return New XPCollection(Of ProviderDetails)(Session, New OperandProperty("User") = Practitioner).FirstOrDefault()
    End Function

    Public Function GetPractionerName() As String
        ' Gives Nothing when no practitioner is set.
        Return Practitioner?.UserFirstLastName
    End Function

    ''' <summary>"" without a claim, else the first claim's status and the fund's response.</summary>
    Public Function GetTyroClaimStatus() As String
        ' Only the first claim is reported, even if several are linked to this invoice.
        Dim claim As HealthFundClaims = HealthFundClaims.FirstOrDefault()
        If claim Is Nothing Then Return ""
        Return "Claim Status: " & claim.ClaimStatus & " (" & claim.ResponseCode & ": " & claim.ResponseCodeDescription & ")"
    End Function
End Class
