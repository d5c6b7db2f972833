''' <summary>A product or service, with the code of its service type.</summary>
Public Class Items
    Inherits XPCustomObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    <Key>
    Public Property ItemGUID As Guid = Guid.NewGuid()
    Public Property ServiceType As String

    Public Shared ReadOnly Property Fields As New FieldsClass()

    Public Class FieldsClass
        Public ReadOnly Property ItemGUID As New OperandProperty("ItemGUID")
        Public ReadOnly Property ServiceType As New OperandProperty("ServiceType")
    End Class
End Class
