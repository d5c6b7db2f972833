''' <summary>
''' Persisted user, keyed by a GUID; its name serves as the practitioner's name.
''' </summary>
Public Class Users
    Inherits XPCustomObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    <Key>
    Public Property UserID As Guid = Guid.NewGuid()
    Public Property UserFirstLastName As String
End Class
