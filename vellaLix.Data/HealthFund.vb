''' <summary>
''' Persisted health fund, keyed by a GUID made at construction, that clients reference by GUID.
''' </summary>
Public Class HealthFund
    Inherits XPCustomObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    <Key>
    Public Property HealthFundGUID As Guid = Guid.NewGuid()
    ''' <summary>The fund's identifying digits.</summary>
    Public Property HFDigits As String
    Public Property HFName As String
End Class
