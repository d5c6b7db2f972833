''' <summary>A practitioner's health fund provider number.</summary>
Public Class ProviderDetails
    Inherits XPCustomObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    Public Property User As Users
    Public Property ProviderNumber As String
End Class
