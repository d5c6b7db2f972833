''' <summary>
''' Persisted client, keyed by a GUID made at construction. It stores its health fund only as that
''' fund's GUID and loads the fund on demand to give its digits and name. The nested FieldsClass
''' builds criteria operand names under a path prefix, so other classes can query through their
''' client reference.
''' </summary>
Public Class Clients
    Inherits XPCustomObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    <Key>
    Public Property ClientGUID As Guid = Guid.NewGuid()
    Public Property ClientFirstLastName As String
    ''' <summary>The HF family number.</summary>
    Public Property HFPatientID As String
    Public Property HealthFundGUID As Guid

    Private ReadOnly Property HealthFund As HealthFund
        Get
            ' Each access loads the fund through the session by key; a GUID with no matching fund
            ' gives Nothing.
            Return Session.GetObjectByKey(Of HealthFund)(HealthFundGUID)
        End Get
    End Property

    Public Function GetHealthFundDigits() As String
        ' Both getters return "" rather than Nothing when no fund matches.
        Return If(HealthFund?.HFDigits, "")
    End Function

    Public Function GetHealthFundName() As String
        Return If(HealthFund?.HFName, "")
    End Function

    ''' <summary>Criteria fields under a path, such as "Client." from Appointments.</summary>
    Public Class FieldsClass
        Private ReadOnly _path As String

        Public Sub New(path As String)
            _path = path
        End Sub

        Public ReadOnly Property ClientGUID As OperandProperty
            Get
                ' The prefix is joined to the name as given, so it must already end in its dot.
                Return New OperandProperty(_path & "ClientGUID")
            End Get
        End Property
    End Class
End Class
