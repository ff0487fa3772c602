Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.8.1.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.calletix.com/webservices/webservices.asmx")>  _
        Public ReadOnly Property Song_List_Generator_com_privitrasystems_www_WebServices() As String
            Get
                Return CType(Me("Song_List_Generator_com_privitrasystems_www_WebServices"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SettingsUpgraded() As Boolean
            Get
                Return CType(Me("SettingsUpgraded"),Boolean)
            End Get
            Set
                Me("SettingsUpgraded") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ImportPath() As String
            Get
                Return CType(Me("ImportPath"),String)
            End Get
            Set
                Me("ImportPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property ImportTitleFormat() As Integer
            Get
                Return CType(Me("ImportTitleFormat"),Integer)
            End Get
            Set
                Me("ImportTitleFormat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property BookHeaderTextLeft() As String
            Get
                Return CType(Me("BookHeaderTextLeft"),String)
            End Get
            Set
                Me("BookHeaderTextLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property BookHeaderTextRight() As String
            Get
                Return CType(Me("BookHeaderTextRight"),String)
            End Get
            Set
                Me("BookHeaderTextRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ImportSubFolders() As Boolean
            Get
                Return CType(Me("ImportSubFolders"),Boolean)
            End Get
            Set
                Me("ImportSubFolders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ImportClearCurrentList() As Boolean
            Get
                Return CType(Me("ImportClearCurrentList"),Boolean)
            End Get
            Set
                Me("ImportClearCurrentList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ImportAll() As Boolean
            Get
                Return CType(Me("ImportAll"),Boolean)
            End Get
            Set
                Me("ImportAll") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ImportFilter() As Boolean
            Get
                Return CType(Me("ImportFilter"),Boolean)
            End Get
            Set
                Me("ImportFilter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ImportFilterSearchText() As String
            Get
                Return CType(Me("ImportFilterSearchText"),String)
            End Get
            Set
                Me("ImportFilterSearchText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Title")>  _
        Public Property ImportFilterSearchField() As String
            Get
                Return CType(Me("ImportFilterSearchField"),String)
            End Get
            Set
                Me("ImportFilterSearchField") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ImportDateCheck() As Boolean
            Get
                Return CType(Me("ImportDateCheck"),Boolean)
            End Get
            Set
                Me("ImportDateCheck") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2008-05-01")>  _
        Public Property ImportDateCheckMinDate() As Date
            Get
                Return CType(Me("ImportDateCheckMinDate"),Date)
            End Get
            Set
                Me("ImportDateCheckMinDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ImportAutoConvertUnderscores() As Boolean
            Get
                Return CType(Me("ImportAutoConvertUnderscores"),Boolean)
            End Get
            Set
                Me("ImportAutoConvertUnderscores") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ImportAutoCapitalize() As Boolean
            Get
                Return CType(Me("ImportAutoCapitalize"),Boolean)
            End Get
            Set
                Me("ImportAutoCapitalize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookPageColumnCount() As Integer
            Get
                Return CType(Me("BookPageColumnCount"),Integer)
            End Get
            Set
                Me("BookPageColumnCount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookDataColumnCount() As Integer
            Get
                Return CType(Me("BookDataColumnCount"),Integer)
            End Get
            Set
                Me("BookDataColumnCount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property BookSortByField() As String
            Get
                Return CType(Me("BookSortByField"),String)
            End Get
            Set
                Me("BookSortByField") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookUseUniqueSongs() As Boolean
            Get
                Return CType(Me("BookUseUniqueSongs"),Boolean)
            End Get
            Set
                Me("BookUseUniqueSongs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookUseArtistGrouping() As Boolean
            Get
                Return CType(Me("BookUseArtistGrouping"),Boolean)
            End Get
            Set
                Me("BookUseArtistGrouping") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property BookDataColumn1Field() As String
            Get
                Return CType(Me("BookDataColumn1Field"),String)
            End Get
            Set
                Me("BookDataColumn1Field") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property BookDataColumn2Field() As String
            Get
                Return CType(Me("BookDataColumn2Field"),String)
            End Get
            Set
                Me("BookDataColumn2Field") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property BookDataColumn3Field() As String
            Get
                Return CType(Me("BookDataColumn3Field"),String)
            End Get
            Set
                Me("BookDataColumn3Field") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookDataColumn1Align() As Integer
            Get
                Return CType(Me("BookDataColumn1Align"),Integer)
            End Get
            Set
                Me("BookDataColumn1Align") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookDataColumn2Align() As Integer
            Get
                Return CType(Me("BookDataColumn2Align"),Integer)
            End Get
            Set
                Me("BookDataColumn2Align") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookDataColumn3Align() As Integer
            Get
                Return CType(Me("BookDataColumn3Align"),Integer)
            End Get
            Set
                Me("BookDataColumn3Align") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookDataColumn1Width() As Integer
            Get
                Return CType(Me("BookDataColumn1Width"),Integer)
            End Get
            Set
                Me("BookDataColumn1Width") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookDataColumn2Width() As Integer
            Get
                Return CType(Me("BookDataColumn2Width"),Integer)
            End Get
            Set
                Me("BookDataColumn2Width") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookDataColumn3Width() As Integer
            Get
                Return CType(Me("BookDataColumn3Width"),Integer)
            End Get
            Set
                Me("BookDataColumn3Width") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookFontSize() As Integer
            Get
                Return CType(Me("BookFontSize"),Integer)
            End Get
            Set
                Me("BookFontSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookVersionsLimited() As Boolean
            Get
                Return CType(Me("BookVersionsLimited"),Boolean)
            End Get
            Set
                Me("BookVersionsLimited") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property BookVersionsLimit() As Integer
            Get
                Return CType(Me("BookVersionsLimit"),Integer)
            End Get
            Set
                Me("BookVersionsLimit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property BookPreset() As Integer
            Get
                Return CType(Me("BookPreset"),Integer)
            End Get
            Set
                Me("BookPreset") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8.5")>  _
        Public Property PageSizeWidth() As Single
            Get
                Return CType(Me("PageSizeWidth"),Single)
            End Get
            Set
                Me("PageSizeWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11")>  _
        Public Property PageSizeHeight() As Single
            Get
                Return CType(Me("PageSizeHeight"),Single)
            End Get
            Set
                Me("PageSizeHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.75")>  _
        Public Property PageMarginTop() As Single
            Get
                Return CType(Me("PageMarginTop"),Single)
            End Get
            Set
                Me("PageMarginTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.75")>  _
        Public Property PageMarginBottom() As Single
            Get
                Return CType(Me("PageMarginBottom"),Single)
            End Get
            Set
                Me("PageMarginBottom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.75")>  _
        Public Property PageMarginLeft() As Single
            Get
                Return CType(Me("PageMarginLeft"),Single)
            End Get
            Set
                Me("PageMarginLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.75")>  _
        Public Property PageMarginRight() As Single
            Get
                Return CType(Me("PageMarginRight"),Single)
            End Get
            Set
                Me("PageMarginRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PageFlipEvenPageMargins() As Boolean
            Get
                Return CType(Me("PageFlipEvenPageMargins"),Boolean)
            End Get
            Set
                Me("PageFlipEvenPageMargins") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PageShowDatePrinted() As Boolean
            Get
                Return CType(Me("PageShowDatePrinted"),Boolean)
            End Get
            Set
                Me("PageShowDatePrinted") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PageShowPageNumbers() As Boolean
            Get
                Return CType(Me("PageShowPageNumbers"),Boolean)
            End Get
            Set
                Me("PageShowPageNumbers") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Arial")>  _
        Public Property BookHeaderTextFontLeft() As String
            Get
                Return CType(Me("BookHeaderTextFontLeft"),String)
            End Get
            Set
                Me("BookHeaderTextFontLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Arial")>  _
        Public Property BookHeaderTextFontRight() As String
            Get
                Return CType(Me("BookHeaderTextFontRight"),String)
            End Get
            Set
                Me("BookHeaderTextFontRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PageShowBookType() As Boolean
            Get
                Return CType(Me("PageShowBookType"),Boolean)
            End Get
            Set
                Me("PageShowBookType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookVisualStyle() As Integer
            Get
                Return CType(Me("BookVisualStyle"),Integer)
            End Get
            Set
                Me("BookVisualStyle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ImportExcludeFilter() As Boolean
            Get
                Return CType(Me("ImportExcludeFilter"),Boolean)
            End Get
            Set
                Me("ImportExcludeFilter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ImportExcludeFilterText() As String
            Get
                Return CType(Me("ImportExcludeFilterText"),String)
            End Get
            Set
                Me("ImportExcludeFilterText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WindowMaximized() As Boolean
            Get
                Return CType(Me("WindowMaximized"),Boolean)
            End Get
            Set
                Me("WindowMaximized") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WordWrapCol1() As Boolean
            Get
                Return CType(Me("WordWrapCol1"),Boolean)
            End Get
            Set
                Me("WordWrapCol1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WordWrapCol2() As Boolean
            Get
                Return CType(Me("WordWrapCol2"),Boolean)
            End Get
            Set
                Me("WordWrapCol2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WordWrapCol3() As Boolean
            Get
                Return CType(Me("WordWrapCol3"),Boolean)
            End Get
            Set
                Me("WordWrapCol3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("240")>  _
        Public Property GrayLevelLight() As Integer
            Get
                Return CType(Me("GrayLevelLight"),Integer)
            End Get
            Set
                Me("GrayLevelLight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("205")>  _
        Public Property GrayLevelDark() As Integer
            Get
                Return CType(Me("GrayLevelDark"),Integer)
            End Get
            Set
                Me("GrayLevelDark") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property BookDataIndent() As Integer
            Get
                Return CType(Me("BookDataIndent"),Integer)
            End Get
            Set
                Me("BookDataIndent") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookShowColumnHeaders() As Boolean
            Get
                Return CType(Me("BookShowColumnHeaders"),Boolean)
            End Get
            Set
                Me("BookShowColumnHeaders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookTonerSaver() As Boolean
            Get
                Return CType(Me("BookTonerSaver"),Boolean)
            End Get
            Set
                Me("BookTonerSaver") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property OldConfigFileLoaded() As Boolean
            Get
                Return CType(Me("OldConfigFileLoaded"),Boolean)
            End Get
            Set
                Me("OldConfigFileLoaded") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Artist, Title, DiscID")>  _
        Public Property GridSortFilter() As String
            Get
                Return CType(Me("GridSortFilter"),String)
            End Get
            Set
                Me("GridSortFilter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookBWinkSaver() As Boolean
            Get
                Return CType(Me("BookBWinkSaver"),Boolean)
            End Get
            Set
                Me("BookBWinkSaver") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookBWuseHorizontalLines() As Boolean
            Get
                Return CType(Me("BookBWuseHorizontalLines"),Boolean)
            End Get
            Set
                Me("BookBWuseHorizontalLines") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookVersionsUsePreferred() As Boolean
            Get
                Return CType(Me("BookVersionsUsePreferred"),Boolean)
            End Get
            Set
                Me("BookVersionsUsePreferred") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SC ZM SF LG DK")>  _
        Public Property BookVersionsPreferred() As String
            Get
                Return CType(Me("BookVersionsPreferred"),String)
            End Get
            Set
                Me("BookVersionsPreferred") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookVersionsShowQtyOnLimitExceed() As Boolean
            Get
                Return CType(Me("BookVersionsShowQtyOnLimitExceed"),Boolean)
            End Get
            Set
                Me("BookVersionsShowQtyOnLimitExceed") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookArtistFontSize() As Integer
            Get
                Return CType(Me("BookArtistFontSize"),Integer)
            End Get
            Set
                Me("BookArtistFontSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookArtistItalics() As Boolean
            Get
                Return CType(Me("BookArtistItalics"),Boolean)
            End Get
            Set
                Me("BookArtistItalics") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MidnightBlue")>  _
        Public Property CCLeftMessageForeColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCLeftMessageForeColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCLeftMessageForeColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Transparent")>  _
        Public Property CCLeftMessageBackColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCLeftMessageBackColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCLeftMessageBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MidnightBlue")>  _
        Public Property CCRightMessageForeColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCRightMessageForeColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCRightMessageForeColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Transparent")>  _
        Public Property CCRightMessageBackColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCRightMessageBackColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCRightMessageBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CCBookTitleForeColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCBookTitleForeColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCBookTitleForeColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")>  _
        Public Property CCBookTitleBackColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCBookTitleBackColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCBookTitleBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property CCColumnHeadersForeColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCColumnHeadersForeColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCColumnHeadersForeColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MidnightBlue")>  _
        Public Property CCColumnHeadersBackColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCColumnHeadersBackColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCColumnHeadersBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CCArtistBarForeColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCArtistBarForeColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCArtistBarForeColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")>  _
        Public Property CCArtistBarBackColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCArtistBarBackColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCArtistBarBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CCSongDataForeColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCSongDataForeColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCSongDataForeColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Transparent")>  _
        Public Property CCSongDataBackColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCSongDataBackColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCSongDataBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CCSongDataAltForeColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCSongDataAltForeColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCSongDataAltForeColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Azure")>  _
        Public Property CCSongDataAltBackColor() As Global.System.Drawing.Color
            Get
                Dim c = Me("CCSongDataAltBackColor")
                If c Is Nothing Then
                    Return New Global.System.Drawing.Color()
                Else
                    Return CType(c,Global.System.Drawing.Color)
                End If
            End Get
            Set
                Me("CCSongDataAltBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookSkipDupeTitles() As Boolean
            Get
                Return CType(Me("BookSkipDupeTitles"),Boolean)
            End Get
            Set
                Me("BookSkipDupeTitles") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SLLoginEmail() As String
            Get
                Return CType(Me("SLLoginEmail"),String)
            End Get
            Set
                Me("SLLoginEmail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SLLoginPassword() As String
            Get
                Return CType(Me("SLLoginPassword"),String)
            End Get
            Set
                Me("SLLoginPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SLLoginSavePassword() As Boolean
            Get
                Return CType(Me("SLLoginSavePassword"),Boolean)
            End Get
            Set
                Me("SLLoginSavePassword") = value
            End Set
        End Property
    End Class
End Namespace
