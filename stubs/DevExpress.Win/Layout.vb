' Stand-in for the DevExpress WinForms controls: the layout control, its groups and items
' (captions beside the controls), handing the work on to Windows Forms.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraLayout.Utils
    Public Class Padding
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraLayout
    Public Enum TextAlignModeItem
        UseParentOptions
        CustomSize
    End Enum

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
    End Class

    ' The controls stay where the designer put them; the items add captions.
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize
        Public Property Root As LayoutControlGroup
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize
        Private _text As String = "", _textVisible As Boolean = True, _textSize As Size
        Public Property Name As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property CustomizationFormText As String
        Public Property Padding As Utils.Padding
        Public Property TextAlignMode As TextAlignModeItem
        Public Property TextToControlDistance As Integer

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value : UpdateCaption()
            End Set
        End Property

        Public Property TextVisible As Boolean
            Get
                Return _textVisible
            End Get
            Set(value As Boolean)
                _textVisible = value : UpdateCaption()
            End Set
        End Property

        Public Property TextSize As Size
            Get
                Return _textSize
            End Get
            Set(value As Size)
                _textSize = value : UpdateCaption()
            End Set
        End Property

        Protected Overridable Sub UpdateCaption()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Private _control As System.Windows.Forms.Control, _label As Label, _placedSize As Size, _enabled As Boolean = True
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject

        Public Property Control As System.Windows.Forms.Control
            Get
                Return _control
            End Get
            Set(value As System.Windows.Forms.Control)
                _control = value
                AddHandler value.ParentChanged, Sub() UpdateCaption()
                UpdateCaption()
            End Set
        End Property

        ' Enabling or disabling the item does the same to its control.
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                If _control IsNot Nothing Then _control.Enabled = value
            End Set
        End Property

        ' Shows Text in a label left of the control.
        Protected Overrides Sub UpdateCaption()
            Dim show = TextVisible AndAlso Text <> ""
            If _control Is Nothing OrElse _control.Parent Is Nothing OrElse (_label Is Nothing AndAlso Not show) Then Return
            If _label Is Nothing OrElse _label.Parent IsNot _control.Parent Then
                ' The label takes the parent's font; AppearanceItemCaption is not applied, unlike
                ' DevExpress.
                _label = New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
                _control.Parent.Controls.Add(_label)
                _placedSize = Size.Empty
            End If
            ' A later text change keeps the width the label has (it may have been scaled with the form).
            Dim w = _label.Width
            ' TextAlignMode is not read: a nonzero TextSize.Width sets the width under
            ' UseParentOptions too, where DevExpress applies TextSize only with CustomSize.
            If TextSize.Width = 0 Then
                w = TextRenderer.MeasureText(Text, _label.Font).Width
            ElseIf TextSize <> _placedSize Then
                w = TextSize.Width
            End If
            _placedSize = TextSize
            _label.Text = Text
            _label.Visible = show
            ' Padding and TextToControlDistance are ignored: the label always ends 3 pixels left
            ' of the control and is as tall as it, unlike DevExpress, which lays both out from
            ' these settings.
            _label.Bounds = New Rectangle(_control.Left - w - 3, _control.Top, w, _control.Height)
        End Sub
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
        Public Property AllowHotTrack As Boolean
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Public ReadOnly Property Items As New List(Of BaseLayoutItem)
        Public Property EnableIndentsWithoutBorders As DefaultBoolean = DefaultBoolean.Default
        Public Property GroupBordersVisible As Boolean = True
        Public Property Spacing As Utils.Padding
    End Class

    Public Class TabPageAppearance
        Public ReadOnly Property Header As New AppearanceObject
    End Class

    ''' <summary>
    ''' Shows no tabs: every page's controls stay visible together, unlike DevExpress, which shows
    ''' only the selected page.
    ''' </summary>
    Public Class TabbedControlGroup
        Inherits BaseLayoutItem
        Public ReadOnly Property TabPages As New List(Of BaseLayoutItem)
        Public ReadOnly Property AppearanceTabPage As New TabPageAppearance
        Public Property HeaderAutoFill As DefaultBoolean = DefaultBoolean.Default
        Public Property SelectedTabPage As LayoutControlGroup
        Public Property SelectedTabPageIndex As Integer
    End Class
End Namespace
