''' <summary>
''' Persisted service type, holding a code and its description.
''' </summary>
Public Class ServiceType
    Inherits XPCustomObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>The code, such as "P".</summary>
    Public Property ServiceType_ As String
    Public Property Description As String
End Class
