' Stand-in for the DevExpress WinForms controls: the grid (GridControl, GridView, GridColumn),
' handing the work on to a read-only Windows Forms DataGridView.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid
    Public Class GridControl
        Inherits DataGridView
        Private _dataSource As Object
        Public Property MainView As BaseView
        Public Property ShowOnlyPredefinedDetails As Boolean
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
        Public ReadOnly Property ViewCollection As New List(Of BaseView)

        Public Sub New()
            ' Cells are always read-only, whatever OptionsColumn.AllowEdit says, unlike
            ' DevExpress, where they are editable by default.
            [ReadOnly] = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            RowHeadersVisible = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End Sub

        Public Shadows Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                ' Columns and rows are built only when DataSource is assigned, so MainView and its
                ' columns must be set before it; DevExpress picks up later view changes.
                Fill()
            End Set
        End Property

        ' Fills text cells: the view's visible columns in VisibleIndex order, rows sorted by SortInfo.
        Private Sub Fill()
            Rows.Clear()
            Columns.Clear()
            Dim view = TryCast(MainView, Views.Grid.GridView)
            If view Is Nothing Then Return
            Dim cols = view.Columns.Where(Function(c) c.Visible AndAlso c.VisibleIndex >= 0).OrderBy(Function(c) c.VisibleIndex).ToList()
            For Each c In cols
                ' Clicking a header does not sort, unlike DevExpress; only SortInfo orders the
                ' rows.
                Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = c.Caption, .Width = c.Width, .SortMode = DataGridViewColumnSortMode.NotSortable, .Tag = c})
            Next
            If _dataSource Is Nothing Then Return
            Dim sorted = CType(_dataSource, IEnumerable).Cast(Of Object)().OrderBy(Function(r) r, Comparer(Of Object).Create(Function(a, b) Compare(view, a, b)))
            For Each r In sorted
                Rows(Rows.Add()).Tag = r
            Next
            ShowCurrentValues(Me, EventArgs.Empty)
        End Sub

        ' Like the real grid, which follows its rows' objects, the cells show the rows' current values:
        ' those that changed are shown anew whenever the program is idle.
        Private Sub ShowCurrentValues(sender As Object, e As EventArgs)
            For Each row As DataGridViewRow In Rows
                For Each cell As DataGridViewCell In row.Cells
                    Dim text = CType(cell.OwningColumn.Tag, GridColumn).GetDisplayText(row.Tag)
                    If Not Equals(cell.Value, text) Then cell.Value = text
                Next
            Next
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            AddHandler Application.Idle, AddressOf ShowCurrentValues
        End Sub

        Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
            RemoveHandler Application.Idle, AddressOf ShowCurrentValues
            MyBase.OnHandleDestroyed(e)
        End Sub

        Private Shared Function Compare(view As Views.Grid.GridView, a As Object, b As Object) As Integer
            For Each s In view.SortInfo
                Dim r = Comparer.Default.Compare(GetFieldValue(a, s.Column.FieldName), GetFieldValue(b, s.Column.FieldName))
                If r <> 0 Then Return If(s.SortOrder = ColumnSortOrder.Descending, -r, r)
            Next
            Return 0
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String
        Public Property GridControl As GridControl

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Class GridView
        Inherits BaseView
        Public ReadOnly Property Columns As New List(Of GridColumn)
        Public ReadOnly Property SortInfo As New List(Of GridColumnSortInfo)
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
    End Class

    Public Class GridColumn
        Inherits Component
        Public Property Name As String
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public Property ColumnEdit As RepositoryItem
        Public ReadOnly Property DisplayFormat As New DevExpress.Utils.FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn

        ' The cell text for a row; a lookup column shows the matching DisplayMember.
        Friend Function GetDisplayText(row As Object) As String
            ' A FieldName that is no property of the row throws here instead of giving an empty
            ' cell as in DevExpress.
            Dim v = GetFieldValue(row, FieldName)
            Dim lookUp = TryCast(ColumnEdit, RepositoryItemLookUpEdit)
            If lookUp IsNot Nothing Then v = lookUp.GetDisplayValue(v)
            ' DisplayFormat is ignored; the value shows as Convert.ToString gives it, unlike
            ' DevExpress.
            Return Convert.ToString(v)
        End Function
    End Class

    Public Class GridColumnSortInfo
        Public Property Column As GridColumn
        Public Property SortOrder As ColumnSortOrder
        Public Sub New(column As GridColumn, sortOrder As ColumnSortOrder)
            Me.Column = column : Me.SortOrder = sortOrder
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Layout
    Public Class LayoutViewFieldOptionsToolTip
        Public Property ToolTip As String
        Public Property ToolTipIconType As DevExpress.Utils.ToolTipIconType
        Public Property ToolTipTitle As String
    End Class

    Public Class LayoutViewField
        Inherits DevExpress.XtraLayout.BaseLayoutItem
        Public Property EditorPreferredWidth As Integer
        Public ReadOnly Property OptionsToolTip As New LayoutViewFieldOptionsToolTip
    End Class
End Namespace
