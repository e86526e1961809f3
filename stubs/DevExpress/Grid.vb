' Stand-in for DevExpress.XtraGrid (GridControl, GridView, GridColumn, summaries), built on the Windows Forms DataGridView.
Option Explicit On

Imports System.Collections.ObjectModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    ''' <summary>
    ''' Shows the rows of its DataSource/DataMember in the visible columns of its MainView (by
    ''' FieldName), with the view's footer summaries below. A member that names nothing shows no rows.
    ''' </summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

#Region " Fields "

        Friend ReadOnly Grid As New DataGridView
        Private ReadOnly mFooter As New Label
        Private mDataSource As Object
        Private mDataMember As String = String.Empty
        Private mMainView As GridView
        Private mInitializing As Boolean
        Private mList As Object
        Private mFooterPending As Boolean

#End Region

#Region " Construction "

        Public Sub New()
            Grid.Dock = DockStyle.Fill
            Grid.AutoGenerateColumns = False
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Grid.MultiSelect = False
            Grid.ReadOnly = True
            mFooter.Dock = DockStyle.Bottom
            mFooter.Height = 22
            mFooter.TextAlign = ContentAlignment.MiddleLeft
            mFooter.Visible = False
            Controls.Add(Grid)
            Controls.Add(mFooter)
            AddHandler Grid.CellContentClick, AddressOf OnCellContentClick
        End Sub

#End Region

#Region " Properties "

        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                mDataSource = value
                Rebind()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return mDataMember
            End Get
            Set(ByVal value As String)
                mDataMember = If(value, String.Empty)
                Rebind()
            End Set
        End Property

        Public Property MainView As GridView
            Get
                Return mMainView
            End Get
            Set(ByVal value As GridView)
                mMainView = value
                If value IsNot Nothing Then value.GridControl = Me
                Rebind()
            End Set
        End Property

        ''' <summary>
        ''' The list now shown (a DataView for tables), Nothing when the source names nothing.
        ''' </summary>
        Friend ReadOnly Property List As Object
            Get
                Return mList
            End Get
        End Property

#End Region

#Region " Binding "

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            Rebind()
        End Sub

        ''' <summary>
        ''' Rebuilds the columns from the view and binds the resolved list.
        ''' </summary>
        Friend Sub Rebind()
            If mInitializing Then Exit Sub
            Dim oldList As IBindingList = TryCast(mList, IBindingList)
            If oldList IsNot Nothing Then RemoveHandler oldList.ListChanged, AddressOf OnListChanged
            mList = DataBinding.Resolve(mDataSource, mDataMember)
            Grid.DataSource = Nothing
            If mMainView IsNot Nothing Then mMainView.BuildColumns()
            Grid.DataSource = mList
            Dim newList As IBindingList = TryCast(mList, IBindingList)
            If newList IsNot Nothing Then AddHandler newList.ListChanged, AddressOf OnListChanged
            If mMainView IsNot Nothing Then mMainView.ApplySort()
            UpdateFooter()
        End Sub

        ''' <summary>
        ''' Row changes update the footer once per burst, on the control's thread.
        ''' </summary>
        Private Sub OnListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If Not IsHandleCreated Then
                UpdateFooter()
            ElseIf Not mFooterPending Then
                mFooterPending = True
                BeginInvoke(New MethodInvoker(Sub()
                                                  mFooterPending = False
                                                  UpdateFooter()
                                              End Sub))
            End If
        End Sub

        ''' <summary>
        ''' Footer summaries of the visible columns (count, sum, average, min, max) over the rows shown.
        ''' </summary>
        Private Sub UpdateFooter()
            mFooter.Visible = mMainView IsNot Nothing AndAlso mMainView.OptionsView.ShowFooter
            If Not mFooter.Visible Then Exit Sub
            Dim rows As List(Of Object) = If(TryCast(mList, IList) Is Nothing, New List(Of Object), CType(mList, IList).Cast(Of Object)().ToList())
            Dim parts As New List(Of String)
            For Each col In mMainView.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
                For Each item In col.Summary
                    Dim values = rows.Select(Function(r) DataBinding.FieldValue(r, item.FieldName)).Where(Function(v) v IsNot Nothing AndAlso Not IsDBNull(v)).ToList()
                    Dim nums = values.Where(Function(v) IsNumeric(v)).Select(Function(v) CDbl(v)).ToList()
                    Dim result As Object
                    Select Case item.SummaryType
                        Case SummaryItemType.Count : result = rows.Count
                        Case SummaryItemType.Sum : result = nums.Sum()
                        Case SummaryItemType.Average : result = If(nums.Count = 0, 0.0, nums.Average())
                        Case SummaryItemType.Min : result = If(nums.Count = 0, 0.0, nums.Min())
                        Case SummaryItemType.Max : result = If(nums.Count = 0, 0.0, nums.Max())
                        Case Else : Continue For
                    End Select
                    parts.Add(If(String.IsNullOrEmpty(item.DisplayFormat), CStr(result), String.Format(item.DisplayFormat, result)))
                Next
            Next
            mFooter.Text = String.Join("     ", parts)
        End Sub

        ''' <summary>
        ''' A click on a button cell focuses its row, then raises the column editor's ButtonClick.
        ''' </summary>
        Private Sub OnCellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            Dim col As GridColumn = TryCast(Grid.Columns(e.ColumnIndex).Tag, GridColumn)
            Dim edit As RepositoryItemButtonEdit = If(col Is Nothing, Nothing, TryCast(col.ColumnEdit, RepositoryItemButtonEdit))
            If edit Is Nothing OrElse Not col.OptionsColumn.AllowEdit OrElse Not mMainView.OptionsBehavior.Editable Then Exit Sub
            Grid.CurrentCell = Grid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ' Only the editor's first button is reported, and it is shown as one button cell
            ' whichever buttons the editor has. The sender is the GridControl. In XtraGrid each
            ' visible button is drawn, the clicked one is reported, and the sender is the in-place
            ' ButtonEdit.
            edit.RaiseButtonClick(Me, edit.Buttons.FirstOrDefault())
        End Sub

#End Region

    End Class

    Public Class GridSummaryItem
        Public Property SummaryType As SummaryItemType
        Public Property FieldName As String
        Public Property DisplayFormat As String
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New(ByVal summaryType As SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ScrollVisibility
        Always
    End Enum

    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = String.Empty
        Public Property GridControl As GridControl

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        RowFullFocus
    End Enum

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class GridOptionsView
        Public Property ShowFooter As Boolean
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
    End Class

    ''' <summary>
    ''' The grid's view: its columns, the focused (= selected) row and sorting. Row handles are the
    ''' positions of rows as shown.
    ''' </summary>
    Public Class GridView
        Inherits BaseView

        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Private mSortLock As Integer

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsView As New GridOptionsView
        ''' <summary>
        ''' Appearance, FocusRectStyle and HorzScrollVisibility are stored but never applied to the
        ''' grid in this stub. In XtraGrid they set the row colors, the focus frame and the
        ''' horizontal scroll bar.
        ''' </summary>
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property HorzScrollVisibility As ScrollVisibility

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Private ReadOnly Property Grid As DataGridView
            Get
                Return If(GridControl Is Nothing, Nothing, GridControl.Grid)
            End Get
        End Property

#Region " Rows "

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(Grid Is Nothing, 0, Grid.Rows.Count)
            End Get
        End Property

        Public Property FocusedRowHandle As Integer
            Get
                If Grid Is Nothing OrElse Grid.CurrentRow Is Nothing Then Return InvalidRowHandle
                Return Grid.CurrentRow.Index
            End Get
            Set(ByVal value As Integer)
                If Grid Is Nothing OrElse value < 0 OrElse value >= Grid.Rows.Count OrElse Grid.Columns.Count = 0 Then Exit Property
                Dim firstCol As DataGridViewColumn = Grid.Columns.Cast(Of DataGridViewColumn)().FirstOrDefault(Function(c) c.Visible)
                If firstCol IsNot Nothing Then Grid.CurrentCell = Grid.Rows(value).Cells(firstCol.Index)
            End Set
        End Property

        ''' <summary>
        ''' Single selection: the focused row's handle, or none when no row is focused.
        ''' </summary>
        Public Function GetSelectedRows() As Integer()
            Dim handle As Integer = FocusedRowHandle
            Return If(handle >= 0, New Integer() {handle}, New Integer() {})
        End Function

        ''' <summary>
        ''' The DataRow shown at a row handle; Nothing for an invalid handle or a non-table source.
        ''' </summary>
        Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
            If Grid Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= Grid.Rows.Count Then Return Nothing
            Dim drv As DataRowView = TryCast(Grid.Rows(rowHandle).DataBoundItem, DataRowView)
            Return If(drv Is Nothing, Nothing, drv.Row)
        End Function

#End Region

#Region " Sorting "

        Public Sub BeginSort()
            mSortLock += 1
        End Sub

        Public Sub EndSort()
            mSortLock = Math.Max(0, mSortLock - 1)
            ApplySort()
        End Sub

        Public Sub ClearSorting()
            BeginSort()
            For Each col In Columns
                col.SortOrder = ColumnSortOrder.None
            Next
            EndSort()
        End Sub

        ''' <summary>
        ''' Sorts the shown table by the columns that have a sort order, in column order.
        ''' </summary>
        Friend Sub ApplySort()
            If mSortLock > 0 OrElse GridControl Is Nothing Then Exit Sub
            Dim dv As DataView = TryCast(GridControl.List, DataView)
            If dv Is Nothing Then Exit Sub
            dv.Sort = String.Join(", ", Columns.Where(Function(c) c.SortOrder <> ColumnSortOrder.None AndAlso dv.Table.Columns.Contains(c.FieldName)) _
                .Select(Function(c) "[" & c.FieldName & "]" & If(c.SortOrder = ColumnSortOrder.Descending, " DESC", " ASC")))
        End Sub

#End Region

        ''' <summary>
        ''' One grid column per visible GridColumn in VisibleIndex order; a button editor gives a button column.
        ''' </summary>
        Friend Sub BuildColumns()
            Dim g As DataGridView = Grid
            If g Is Nothing Then Exit Sub
            g.Columns.Clear()
            g.ReadOnly = OptionsBehavior.ReadOnly OrElse Not OptionsBehavior.Editable
            For Each col In Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
                Dim edit As RepositoryItemButtonEdit = TryCast(col.ColumnEdit, RepositoryItemButtonEdit)
                Dim gc As DataGridViewColumn
                If edit IsNot Nothing Then
                    Dim caption As String = edit.Buttons.Select(Function(b) b.Caption).FirstOrDefault()
                    gc = New DataGridViewButtonColumn With {.Text = If(String.IsNullOrEmpty(caption), "...", caption), .UseColumnTextForButtonValue = True}
                Else
                    gc = New DataGridViewTextBoxColumn With {.DataPropertyName = col.FieldName}
                End If
                gc.Name = col.Name
                gc.HeaderText = If(String.IsNullOrEmpty(col.Caption), col.FieldName, col.Caption)
                If col.MinWidth > 2 Then gc.MinimumWidth = col.MinWidth
                If col.Width > 0 Then gc.Width = Math.Max(col.Width, gc.MinimumWidth)
                gc.Tag = col
                g.Columns.Add(gc)
            Next
        End Sub

    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class GridColumn
        Inherits Component

        Private mSortOrder As ColumnSortOrder
        Friend View As GridView

        Public Property Name As String = String.Empty
        Public Property FieldName As String = String.Empty
        Public Property Caption As String = String.Empty
        Public Property Visible As Boolean
        ''' <summary>
        ''' VisibleIndex and Visible are independent in this stub: a column shows only when Visible
        ''' is True, and setting an index does not show it. In XtraGrid, setting a non-negative
        ''' VisibleIndex makes the column visible and -1 hides it.
        ''' </summary>
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer
        Public Property MinWidth As Integer
        ''' <summary>
        ''' MaxWidth is stored but never applied to the shown column in this stub, unlike XtraGrid,
        ''' which keeps the column no wider than MaxWidth.
        ''' </summary>
        Public Property MaxWidth As Integer
        Public Property ColumnEdit As RepositoryItem
        ''' <summary>
        ''' The column's DisplayFormat and AppearanceCell are never applied in this stub, so cells
        ''' show the bound value's default text. XtraGrid formats and paints cells with them.
        ''' </summary>
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property Summary As New List(Of GridSummaryItem)

        ''' <summary>
        ''' AllowEdit False keeps the column's editor (and its button) from being used.
        ''' </summary>
        Public ReadOnly Property OptionsColumn As New OptionsColumn

        Public Property SortOrder As ColumnSortOrder
            Get
                Return mSortOrder
            End Get
            Set(ByVal value As ColumnSortOrder)
                mSortOrder = value
                If View IsNot Nothing Then View.ApplySort()
            End Set
        End Property
    End Class

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
    End Class

    ''' <summary>
    ''' The view's columns; a string index finds a column by FieldName (Nothing when none has it).
    ''' </summary>
    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)

        Private ReadOnly mView As GridView

        Friend Sub New(ByVal view As GridView)
            mView = view
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.Ordinal))
            End Get
        End Property

        Public Sub AddRange(ByVal columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        ''' <summary>
        ''' Adding a column, or changing its Visible, Caption or Width, does not rebuild the shown
        ''' columns in this stub. They change only at the control's next Rebind, from DataSource,
        ''' DataMember, MainView or EndInit, unlike XtraGrid, which updates the view at once.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
            item.View = mView
            MyBase.InsertItem(index, item)
        End Sub
    End Class

End Namespace
