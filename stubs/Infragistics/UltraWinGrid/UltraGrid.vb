' Stand-in for the Infragistics UltraGrid: a WinForms DataGridView inside a control. It shows a bound
' DataView in the view's order, hides and shows columns, and reads, selects and deletes rows of the
' bound view, with the layout and override settings that the designer sets.

Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGrid
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents _view As New DataGridView()
        Private ReadOnly _layout As UltraGridLayout
        Private _dataSource As Object
        Private _binding As Boolean
        Private _initializing As Boolean

        ''' <summary>Raised when the row selection changes.</summary>
        Public Event AfterSelectChange As EventHandler(Of AfterSelectChangeEventArgs)

        Public Sub New()
            _layout = New UltraGridLayout(Me)
            With _view
                .Dock = DockStyle.Fill
                .AutoGenerateColumns = False
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .EnableHeadersVisualStyles = False
            End With
            Controls.Add(_view)
        End Sub

        ''' <summary>The WinForms grid that shows the rows.</summary>
        Friend ReadOnly Property View As DataGridView
            Get
                Return _view
            End Get
        End Property

        Public ReadOnly Property DisplayLayout As UltraGridLayout
            Get
                Return _layout
            End Get
        End Property

        ''' <summary>A DataView (or a DataTable, through its default view); Nothing unbinds.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                DataBind()
            End Set
        End Property

        ''' <summary>Builds the columns from the bound view's table and shows its rows, none selected.</summary>
        Public Sub DataBind()
            Dim dv As DataView = TryCast(_dataSource, DataView)
            If dv Is Nothing AndAlso TypeOf _dataSource Is DataTable Then dv = CType(_dataSource, DataTable).DefaultView
            _binding = True
            Try
                _view.DataSource = Nothing
                _view.Columns.Clear()
                If dv IsNot Nothing Then
                    For Each c As DataColumn In dv.Table.Columns
                        Dim col As New DataGridViewTextBoxColumn()
                        col.Name = c.ColumnName
                        col.DataPropertyName = c.ColumnName
                        col.HeaderText = c.Caption
                        _view.Columns.Add(col)
                    Next
                    _view.DataSource = dv
                End If
                _view.ClearSelection()
            Finally
                _binding = False
            End Try
            ApplyLayout()
        End Sub

        Public ReadOnly Property Rows As RowsCollection
            Get
                Return New RowsCollection(Me)
            End Get
        End Property

        Public ReadOnly Property Selected As Selected
            Get
                Return New Selected(Me)
            End Get
        End Property

        ''' <summary>Deletes the selected rows from the bound view.</summary>
        Public Sub DeleteSelectedRows()
            ' No confirmation is asked in this stub, while the parameterless DeleteSelectedRows of
            ' the Infragistics grid prompts the user before deleting.
            Dim items As New List(Of DataRowView)
            For Each r As DataGridViewRow In _view.SelectedRows
                If TypeOf r.DataBoundItem Is DataRowView Then items.Add(CType(r.DataBoundItem, DataRowView))
            Next
            For Each item As DataRowView In items
                item.Delete()
            Next
        End Sub

        ' The stand-in shows no summaries, so there are none to hold back.
        Public Sub SuspendSummaryUpdates()
        End Sub

        ''' <summary>
        ''' The recalculate argument is ignored here, while the Infragistics grid recalculates its
        ''' summaries when it is True.
        ''' </summary>
        Public Sub ResumeSummaryUpdates(recalculate As Boolean)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            ApplyLayout()
        End Sub

        ''' <summary>Copies the layout and override settings onto the WinForms grid.</summary>
        Friend Sub ApplyLayout()
            If _initializing Then Return
            Dim o As UltraGridOverride = _layout.Override
            With _view
                .ReadOnly = o.AllowUpdate = DefaultableBoolean.False
                .AllowUserToDeleteRows = o.AllowDelete = DefaultableBoolean.True
                .AllowUserToAddRows = o.AllowAddNew = AllowAddNew.Yes
                .AllowUserToOrderColumns = o.AllowColMoving <> AllowColMoving.Default
                .AllowUserToResizeRows = o.RowSizing <> RowSizing.Fixed
                .RowHeadersVisible = o.RowSelectors <> DefaultableBoolean.False
                .MultiSelect = o.SelectTypeRow <> SelectType.None
                .StandardTab = _layout.TabNavigation = TabNavigation.NextControl
                .BorderStyle = If(_layout.BorderStyle = UIElementBorderStyle.None, BorderStyle.None, BorderStyle.FixedSingle)
                Dim a As Appearance = _layout.Appearance
                If Not a.BackColor.IsEmpty Then .BackgroundColor = a.BackColor : .DefaultCellStyle.BackColor = a.BackColor
                If Not a.ForeColor.IsEmpty Then .DefaultCellStyle.ForeColor = a.ForeColor
                a = o.HeaderAppearance
                If Not a.BackColor.IsEmpty Then .ColumnHeadersDefaultCellStyle.BackColor = a.BackColor
                If Not a.ForeColor.IsEmpty Then .ColumnHeadersDefaultCellStyle.ForeColor = a.ForeColor
                Dim f As Font = a.Font(Font)
                If f IsNot Nothing Then .ColumnHeadersDefaultCellStyle.Font = f
                If a.TextHAlignAsString <> "" Then .ColumnHeadersDefaultCellStyle.Alignment = CType(a.ContentAlignment(ContentAlignment.MiddleLeft), DataGridViewContentAlignment)
                If Not o.RowAlternateAppearance.BackColor.IsEmpty Then .AlternatingRowsDefaultCellStyle.BackColor = o.RowAlternateAppearance.BackColor
                a = o.SelectedRowAppearance
                If Not a.BackColor.IsEmpty Then .DefaultCellStyle.SelectionBackColor = a.BackColor
                If Not a.ForeColor.IsEmpty Then .DefaultCellStyle.SelectionForeColor = a.ForeColor
            End With
            If o.SelectTypeRow = SelectType.None Then ClearSelectionQuietly()
            FitColumns()
        End Sub

        ''' <summary>ResizeAllColumns: the visible columns share the grid's width.</summary>
        Friend Sub FitColumns()
            If _layout.AutoFitStyle <> AutoFitStyle.ResizeAllColumns Then Return
            Dim visible As New List(Of DataGridViewColumn)
            For Each c As DataGridViewColumn In _view.Columns
                If c.Visible Then visible.Add(c)
            Next
            If visible.Count = 0 Then Return
            Dim width As Integer = _view.ClientSize.Width - 2
            If _view.RowHeadersVisible Then width -= _view.RowHeadersWidth
            If _view.DisplayedRowCount(False) < _view.RowCount Then width -= SystemInformation.VerticalScrollBarWidth
            For Each c As DataGridViewColumn In visible
                c.Width = Math.Max(c.MinimumWidth, width \ visible.Count)
            Next
        End Sub

        Private Sub _view_Resize(sender As Object, e As EventArgs) Handles _view.Resize
            FitColumns()
        End Sub

        Private Sub _view_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles _view.DataBindingComplete
            ' A fresh binding shows no selected row.
            If e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then ClearSelectionQuietly()
        End Sub

        Private Sub _view_SelectionChanged(sender As Object, e As EventArgs) Handles _view.SelectionChanged
            If _binding Then Return
            If _layout.Override.SelectTypeRow = SelectType.None Then
                ' Rows can't be selected: drop what the WinForms grid selected.
                If _view.SelectedRows.Count > 0 Then ClearSelectionQuietly()
                Return
            End If
            ' The args carry nothing in this stub, while in Infragistics they also tell which kind
            ' of item changed its selection.
            RaiseEvent AfterSelectChange(Me, New AfterSelectChangeEventArgs())
        End Sub

        Private Sub ClearSelectionQuietly()
            Dim was As Boolean = _binding
            _binding = True
            _view.ClearSelection()
            _binding = was
        End Sub

        Private Sub _view_MouseEnter(sender As Object, e As EventArgs) Handles _view.MouseEnter
            OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            _view.Focus()
        End Sub

    End Class

    Public Class AfterSelectChangeEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>The rows of the grid, in the order it shows them.</summary>
    Public Class RowsCollection

        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        ''' <summary>
        ''' Rows can be reached here only by Count and index, while the Infragistics collection can
        ''' also be walked with For Each.
        ''' </summary>
        Public ReadOnly Property Count As Integer
            Get
                Return _grid.View.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return New UltraGridRow(_grid.View.Rows(index))
            End Get
        End Property

    End Class

    Public Class UltraGridRow

        Private ReadOnly _row As DataGridViewRow

        Friend Sub New(row As DataGridViewRow)
            _row = row
        End Sub

        Public ReadOnly Property Cells As CellsCollection
            Get
                Return New CellsCollection(_row)
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return _row.Selected
            End Get
            Set(value As Boolean)
                _row.Selected = value
            End Set
        End Property

        ''' <summary>Deletes the row from the bound view, after asking when displayPrompt is True.</summary>
        Public Function Delete(displayPrompt As Boolean) As Boolean
            If displayPrompt AndAlso MessageBox.Show("Delete this row?", "Delete Row", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Return False
            CType(_row.DataBoundItem, DataRowView).Delete()
            Return True
        End Function

    End Class

    Public Class CellsCollection

        Private ReadOnly _row As DataGridViewRow

        Friend Sub New(row As DataGridViewRow)
            _row = row
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As UltraGridCell
            Get
                Return New UltraGridCell(_row.Cells(index))
            End Get
        End Property

    End Class

    Public Class UltraGridCell

        Private ReadOnly _cell As DataGridViewCell

        Friend Sub New(cell As DataGridViewCell)
            _cell = cell
        End Sub

        ''' <summary>
        ''' The value can only be read in this stub, while the Infragistics cell's Value can also be
        ''' set.
        ''' </summary>
        Public ReadOnly Property Value As Object
            Get
                Return _cell.Value
            End Get
        End Property

    End Class

    ''' <summary>What is selected in the grid (rows only).</summary>
    Public Class Selected

        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Rows As SelectedRowsCollection
            Get
                Return New SelectedRowsCollection(_grid)
            End Get
        End Property

    End Class

    Public Class SelectedRowsCollection

        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        ''' <summary>
        ''' Only Count is given in this stub, while the Infragistics collection also yields each
        ''' selected row.
        ''' </summary>
        Public ReadOnly Property Count As Integer
            Get
                Return _grid.View.SelectedRows.Count
            End Get
        End Property

    End Class

End Namespace
