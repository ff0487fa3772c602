' Stand-in for the Infragistics UltraGrid layout: the display layout, its override settings, bands and
' columns, and the enumerations that the designer sets. The UltraGrid stand-in reads them.

Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGridLayout

        Private ReadOnly _grid As UltraGrid
        Private ReadOnly _override As UltraGridOverride

        Friend Sub New(grid As UltraGrid)
            _grid = grid
            _override = New UltraGridOverride(grid)
        End Sub

        Public Property Appearance As New Appearance()
        Public Property AutoFitStyle As AutoFitStyle
        Public Property BorderStyle As UIElementBorderStyle
        Public Property MaxRowScrollRegions As Integer
        Public Property RowConnectorColor As Color
        Public Property RowConnectorStyle As RowConnectorStyle
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property TabNavigation As TabNavigation
        Public Property ViewStyle As ViewStyle

        Public ReadOnly Property Override As UltraGridOverride
            Get
                Return _override
            End Get
        End Property

        Public ReadOnly Property Bands As BandsCollection
            Get
                ' Each read builds a new collection over the same grid, so nothing is kept on it
                ' between reads, unlike Infragistics, where the layout holds one bands collection
                ' that lasts.
                Return New BandsCollection(_grid)
            End Get
        End Property

    End Class

    Public Class UltraGridOverride

        Private ReadOnly _grid As UltraGrid
        Private _selectTypeRow As SelectType = SelectType.Default

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        Public Property AllowAddNew As AllowAddNew
        Public Property AllowColMoving As AllowColMoving
        Public Property AllowColSizing As AllowColSizing
        Public Property AllowDelete As DefaultableBoolean
        Public Property AllowRowFiltering As DefaultableBoolean
        Public Property AllowUpdate As DefaultableBoolean
        Public Property CardAreaAppearance As New Appearance()
        Public Property CellClickAction As CellClickAction
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode
        Public Property HeaderAppearance As New Appearance()
        Public Property RowAlternateAppearance As New Appearance()
        Public Property RowSelectorAppearance As New Appearance()
        Public Property RowSelectors As DefaultableBoolean
        Public Property RowSizing As RowSizing
        Public Property SelectedRowAppearance As New Appearance()
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeCol As SelectType

        ''' <summary>None: rows can't be selected; any other value selects whole rows.</summary>
        Public Property SelectTypeRow As SelectType
            Get
                Return _selectTypeRow
            End Get
            Set(value As SelectType)
                _selectTypeRow = value
                _grid.ApplyLayout()
            End Set
        End Property

    End Class

    Public Class BandsCollection

        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        ''' <summary>The grid shows a single band: the bound view's rows.</summary>
        Default Public ReadOnly Property Item(index As Integer) As UltraGridBand
            Get
                ' Only band 0 exists in this stub, whatever the bound data. Infragistics keeps a
                ' band for each level of hierarchical data, so indexes above 0 can be valid there.
                If index <> 0 Then Throw New ArgumentOutOfRangeException("index")
                Return New UltraGridBand(_grid)
            End Get
        End Property

    End Class

    Public Class UltraGridBand

        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Columns As ColumnsCollection
            Get
                Return New ColumnsCollection(_grid)
            End Get
        End Property

    End Class

    Public Class ColumnsCollection

        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As UltraGridColumn
            Get
                Return New UltraGridColumn(_grid.View.Columns(index))
            End Get
        End Property

    End Class

    Public Class UltraGridColumn

        Private ReadOnly _column As DataGridViewColumn

        Friend Sub New(column As DataGridViewColumn)
            _column = column
        End Sub

        Public Property Hidden As Boolean
            Get
                Return Not _column.Visible
            End Get
            Set(value As Boolean)
                _column.Visible = Not value
                If TypeOf _column.DataGridView?.Parent Is UltraGrid Then CType(_column.DataGridView.Parent, UltraGrid).FitColumns()
            End Set
        End Property

    End Class

    Public Enum SelectType
        [Default] = 0
        None = 1
        SingleAutoDrag = 2
    End Enum

    Public Enum AutoFitStyle
        None = 0
        ResizeAllColumns = 1
    End Enum

    Public Enum AllowAddNew
        [Default] = 0
        No = 1
        Yes = 2
    End Enum

    Public Enum AllowColMoving
        [Default] = 0
        WithinGroup = 1
    End Enum

    Public Enum AllowColSizing
        [Default] = 0
        Free = 1
    End Enum

    Public Enum CellClickAction
        [Default] = 0
        EditAndSelectText = 1
    End Enum

    Public Enum ColumnAutoSizeMode
        [Default] = 0
        AllRowsInBand = 1
    End Enum

    Public Enum RowSizing
        [Default] = 0
        Fixed = 1
    End Enum

    Public Enum RowConnectorStyle
        [Default] = 0
        None = 1
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem = 0
        ScrollToFill = 1
    End Enum

    Public Enum ScrollStyle
        [Default] = 0
        Immediate = 1
    End Enum

    Public Enum TabNavigation
        NextCell = 0
        NextControl = 1
    End Enum

    Public Enum ViewStyle
        MultiBand = 0
        SingleBand = 1
    End Enum

End Namespace
