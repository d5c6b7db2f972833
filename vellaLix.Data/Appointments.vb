''' <summary>
''' Persisted appointment, keyed by a GUID made at construction, holding its date and client; the
''' shared Fields object supplies criteria operands for building queries.
''' </summary>
Public Class Appointments
    Inherits XPCustomObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    <Key>
    Public Property AppointmentGUID As Guid = Guid.NewGuid()
    Public Property AppointmentDate As Date
    Public Property Client As Clients

    Public Shared ReadOnly Property Fields As New FieldsClass()

    Public Class FieldsClass
        Public ReadOnly Property AppointmentGUID As New OperandProperty("AppointmentGUID")
        Public ReadOnly Property AppointmentDate As New OperandProperty("AppointmentDate")
        ''' <summary>
        ''' Client operands take the "Client." prefix, so ClientGUID here names "Client.ClientGUID",
        ''' reached through the reference.
        ''' </summary>
        Public ReadOnly Property Client As New Clients.FieldsClass("Client.")
    End Class
End Class
