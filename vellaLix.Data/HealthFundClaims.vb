''' <summary>
''' A HealthPoint claim lodged for an invoice, with the fund's response. Amounts are in dollars.
''' </summary>
Public Class HealthFundClaims
    Inherits XPCustomObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    <Key>
    Public Property ClaimGUID As Guid = Guid.NewGuid()
    ''' <summary>
    ''' GeneralLedger.HealthFundClaims finds claims through this reference.
    ''' </summary>
    Public Property GeneralLedger As GeneralLedger
    Public Property UserID As Guid
    Public Property ClaimItemCount As Integer
    ''' <summary>
    ''' The total and the rebate and gap amounts are stored as given, not derived from the invoice
    ''' items.
    ''' </summary>
    Public Property TotalClaimAmount As Decimal
    Public Property TotalRebateAmount As Decimal
    Public Property TotalGapAmount As Decimal
    Public Property PayloadRequest As String
    Public Property PayloadResponse As String
    Public Property FreeText As String
    Public Property MemberNumber As String
    Public Property Messages As String
    Public Property ResponseCode As String
    Public Property ResponseCodeDescription As String
    Public Property ReconHFResponseCode As String
    Public Property HealthFundDigits As String
    Public Property HealthFundName As String
    Public Property ProviderID As String
    Public Property ProviderMID As String
    Public Property TID As String
    Public Property ServiceType As String
    Public Property SettlementDateTime As Date
    Public Property TransactionDateTime As Date
    Public Property TransactionID As String
    Public Property VoidResponseCode As String
    ''' <summary>
    ''' GeneralLedger.GetTyroClaimStatus joins this with ResponseCode and ResponseCodeDescription
    ''' into its status text.
    ''' </summary>
    Public Property ClaimStatus As String
    Public Property ReconciliationClaimStatus As String
End Class
