''' <summary>
''' Typed data set of the song list. FilesDataTable holds one row per song file in the column order
''' Artist, Title, DiscID, Versions, which is the order ImportTitles loads and the grid shows.
''' </summary>
<Global.System.Serializable(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Partial Public Class dsFiles
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' The table is named Files, so WriteXml and ReadXml of a saved SLG file agree on its rows.
    ''' </summary>
    <Global.System.Serializable()>
    Partial Public Class FilesDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Files")
            Me.Columns.Add("Artist", GetType(String))
            Me.Columns.Add("Title", GetType(String))
            Me.Columns.Add("DiscID", GetType(String))
            Me.Columns.Add("Versions", GetType(String))
        End Sub

        ''' <summary>
        ''' Counts every row in the table, rows marked deleted included.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As FilesRow
            Get
                Return CType(Me.Rows(index), FilesRow)
            End Get
        End Property

        Public Sub RemoveFilesRow(ByVal row As FilesRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FilesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FilesRow)
        End Function
    End Class

    ''' <summary>
    ''' One song file of FilesDataTable.
    ''' </summary>
    Partial Public Class FilesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public ReadOnly Property Artist() As String
            Get
                Return CType(Me("Artist"), String)
            End Get
        End Property

        Public ReadOnly Property Title() As String
            Get
                Return CType(Me("Title"), String)
            End Get
        End Property

        Public ReadOnly Property DiscID() As String
            Get
                Return CType(Me("DiscID"), String)
            End Get
        End Property
    End Class
End Class
