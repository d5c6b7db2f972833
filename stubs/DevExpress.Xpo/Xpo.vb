' Stand-in for DevExpress XPO: an in-memory object store. All sessions on one data layer share one
' set of objects; Save (or a unit of work's CommitChanges) stores an object and from then on every
' session's collections and GetObjectByKey find it. Nothing is written to disk.
Imports DevExpress.Data.Filtering

Namespace DevExpress.Xpo

    Public Class SimpleDataLayer
        Friend ReadOnly Objects As New List(Of Object)
    End Class

    Public NotInheritable Class XpoDefault
        Private Shared _dataLayer As SimpleDataLayer

        ''' <summary>The layer the program set, else an in-memory layer made on first use.</summary>
        Public Shared Property DataLayer As SimpleDataLayer
            Get
                If _dataLayer Is Nothing Then _dataLayer = New SimpleDataLayer()
                Return _dataLayer
            End Get
            Set(value As SimpleDataLayer)
                _dataLayer = value
            End Set
        End Property
    End Class

    Public Class Session
        Public ReadOnly Property DataLayer As SimpleDataLayer

        Public Sub New(dataLayer As SimpleDataLayer)
            Me.DataLayer = dataLayer
        End Sub

        Friend Overridable Sub Created(obj As Object)
        End Sub

        Friend Sub Store(obj As Object)
            If Not DataLayer.Objects.Contains(obj) Then DataLayer.Objects.Add(obj)
        End Sub

        ''' <summary>The stored T whose property marked Key equals key, else Nothing.</summary>
        Public Function GetObjectByKey(Of T)(key As Object) As T
            Dim keyProperty = GetType(T).GetProperties().First(Function(p) p.IsDefined(GetType(KeyAttribute), True))
            Return New XPCollection(Of T)(Me, New OperandProperty(keyProperty.Name) = key).FirstOrDefault()
        End Function
    End Class

    Public Class UnitOfWork
        Inherits Session

        Private ReadOnly _created As New List(Of Object)

        Public Sub New(dataLayer As SimpleDataLayer)
            MyBase.New(dataLayer)
        End Sub

        Friend Overrides Sub Created(obj As Object)
            _created.Add(obj)
        End Sub

        ''' <summary>Stores what was created in this unit of work and not yet stored.</summary>
        Public Sub CommitChanges()
            _created.ForEach(AddressOf Store)
            _created.Clear()
        End Sub
    End Class

    Public MustInherit Class XPCustomObject
        Public ReadOnly Property Session As Session

        Public Sub New(session As Session)
            Me.Session = session
            session.Created(Me)
        End Sub

        Public Sub Save()
            Session.Store(Me)
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property)>
    Public NotInheritable Class KeyAttribute
        Inherits Attribute
    End Class

    ''' <summary>The stored objects of T, or those that meet the criteria, as they are when it is made.</summary>
    Public Class XPCollection(Of T)
        Inherits List(Of T)

        Public Sub New(session As Session)
            Me.New(session, Nothing)
        End Sub

        Public Sub New(session As Session, criteria As CriteriaOperator)
            MyBase.New(session.DataLayer.Objects.OfType(Of T)().Where(Function(o) criteria Is Nothing OrElse criteria.Fit(o)))
        End Sub
    End Class

End Namespace

Namespace DevExpress.Data.Filtering

    Public Class CriteriaOperator
        Friend ReadOnly Fit As Func(Of Object, Boolean)

        Friend Sub New(fit As Func(Of Object, Boolean))
            Me.Fit = fit
        End Sub
    End Class

    ''' <summary>A property of the object, or a dotted path such as Client.ClientGUID that follows references.</summary>
    Public Class OperandProperty
        Public ReadOnly Property PropertyName As String

        Public Sub New(propertyName As String)
            Me.PropertyName = propertyName
        End Sub

        Private Function Evaluate(obj As Object) As Object
            For Each name In PropertyName.Split("."c)
                If obj Is Nothing Then Return Nothing
                obj = CallByName(obj, name, CallType.Get)
            Next
            Return obj
        End Function

        Public Shared Operator =(operand As OperandProperty, value As Object) As CriteriaOperator
            Return New CriteriaOperator(Function(o) Equals(operand.Evaluate(o), value))
        End Operator

        Public Shared Operator <>(operand As OperandProperty, value As Object) As CriteriaOperator
            Return New CriteriaOperator(Function(o) Not Equals(operand.Evaluate(o), value))
        End Operator
    End Class

End Namespace
