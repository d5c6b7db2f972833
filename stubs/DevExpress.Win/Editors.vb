' Stand-in for the DevExpress WinForms controls: editors (TextEdit, MemoEdit, SimpleButton,
' XtraMessageBox, repository items, validation provider), handing the work on to Windows Forms.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors
    Public Class TextEdit
        Inherits TextBox
        Public ReadOnly Property Properties As Repository.RepositoryItemTextEdit
        Public Property StyleController As Object

        Public Sub New()
            Properties = New Repository.RepositoryItemTextEdit With {.Owner = Me}
        End Sub

        ''' <summary>
        ''' EditValue is only the control's text: a number set here comes back as a string, and
        ''' Nothing as an empty string, unlike DevExpress, which keeps the object that was set.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = Convert.ToString(value)
            End Set
        End Property
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public Property StyleController As Object
    End Class

    Public NotInheritable Class XtraMessageBox
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public ReadOnly Property DisplayFormat As New FormatInfo

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Friend Owner As TextBox
        Private _readOnly As Boolean, _maxLength As Integer
        ''' <summary>
        ''' Appearance, EditFormat and Mask are only stored: the text is never styled, formatted or
        ''' masked, unlike DevExpress.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property EditFormat As New FormatInfo
        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                If Owner IsNot Nothing Then Owner.ReadOnly = value
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value
                If Owner IsNot Nothing Then Owner.MaxLength = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItem
        Public ReadOnly Property Buttons As New List(Of DevExpress.XtraEditors.Controls.EditorButton)
        Public Property DataSource As Object
        Public Property ValueMember As String
        Public Property DisplayMember As String
        Public Property NullText As String

        ' The DisplayMember of the DataSource row whose ValueMember equals value.
        Friend Function GetDisplayValue(value As Object) As Object
            If value Is Nothing OrElse DataSource Is Nothing Then Return Nothing
            For Each row In CType(DataSource, IEnumerable)
                If Object.Equals(GetFieldValue(row, ValueMember), value) Then Return GetFieldValue(row, DisplayMember)
            Next
            Return Nothing
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        Numeric
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType
    End Class
End Namespace

Namespace DevExpress.XtraEditors.DXErrorProvider
    ''' <summary>
    ''' Validates nothing: it has no rules and never marks a control, unlike DevExpress.
    ''' </summary>
    Public Class DXValidationProvider
        Inherits Component
        Implements ISupportInitialize
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
