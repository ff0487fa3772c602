Imports System.Reflection

''' <summary>
''' Drives the program's real forms from a test: starts the main window as the program does, and
''' answers the modal dialogs and message boxes that a command opens, in the order they were armed.
''' </summary>
Public Module TestSupport

    ''' <summary>The text of each message box that AnswerMsgBox answered, in order.</summary>
    Public Messages As New List(Of String)

    Private ReadOnly pending As New List(Of Tuple(Of String, Action(Of Form), Date))
    Private ReadOnly handled As New HashSet(Of Form)
    ''' <summary>The answered forms still shown: a dialog shown again (Mono's file dialogs keep
    ''' their form) is answered again.</summary>
    Private ReadOnly showing As New HashSet(Of Form)
    Private WithEvents poll As New Timer With {.Interval = 100}

    ''' <summary>
    ''' Resets the program's shared state, sets the command line that My.Application reads and shows
    ''' the default main window, whose Load then runs as at the program's start.
    ''' </summary>
    Public Function ShowMain(ParamArray args() As String) As frmMAIN
        Prepare(args)
        Dim f As frmMAIN = My.Forms.frmMAIN
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Resets what ShowMain resets and sets the command line, for a test that starts Sub Main
    ''' itself.
    ''' </summary>
    Public Sub Prepare(ParamArray args() As String)
        pending.Clear()
        Messages.Clear()
        For Each p As Configuration.SettingsProperty In My.Settings.Properties
            If p.Attributes.ContainsKey(GetType(Configuration.UserScopedSettingAttribute)) Then My.Settings(p.Name) = ComponentModel.TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(CStr(p.DefaultValue))
        Next
        My.Settings.SettingsUpgraded = True
        My.Settings.Save()
        dtFiles = New dsFiles.FilesDataTable
        colBadFiles.Clear()
        Cancelled = False
        bMoveBadFiles = False
        sMoveBadFilesPath = ""
        sSearchField = "Artist"
        sSearchText = ""
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(My.Application, New ObjectModel.ReadOnlyCollection(Of String)(args))
    End Sub

    ''' <summary>
    ''' Disposes the dialogs answered, the open forms and the main window, in that order, so that no
    ''' dialog is left for a finalizer to dispose after its owner.
    ''' </summary>
    Public Sub CloseMain()
        pending.Clear()
        Dim main = CType(My.Forms.GetType.GetField("m_frmMAIN").GetValue(My.Forms), Form)
        For Each f As Form In handled.Concat(Application.OpenForms.Cast(Of Form)).Concat({main}).ToList()
            If f IsNot Nothing Then f.Dispose()
        Next
        handled.Clear()
        My.Forms.frmMAIN = Nothing
    End Sub

    ''' <summary>
    ''' Runs act once on the next open form, not yet answered, whose type name or caption contains
    ''' key; it gives up after 20 seconds.
    ''' </summary>
    Public Sub WhenShown(key As String, act As Action(Of Form))
        showing.RemoveWhere(Function(h) Not h.Visible)
        pending.Add(Tuple.Create(key.ToLower, act, Now.AddSeconds(20)))
        poll.Start()
    End Sub

    Private Sub poll_Tick(sender As Object, e As EventArgs) Handles poll.Tick
        pending.RemoveAll(Function(p) p.Item3 < Now)
        If pending.Count = 0 Then poll.Stop() : Exit Sub
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse showing.Contains(f) Then Continue For
            Dim p = pending.FirstOrDefault(Function(x) (f.GetType.Name & " " & f.Text).ToLower.Contains(x.Item1))
            If p Is Nothing Then Continue For
            pending.Remove(p)
            handled.Add(f)
            showing.Add(f)
            f.BeginInvoke(p.Item2, f)
            Exit For
        Next
    End Sub

    ''' <summary>Clicks the button of f whose text, ampersands dropped, is text.</summary>
    Public Sub ClickButton(f As Control, text As String)
        AllControls(f).OfType(Of Button).First(Function(c) c.Text.Replace("&", "") = text).PerformClick()
    End Sub

    Private Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>
    ''' The next message box is answered with buttonText (OK, Yes, No, Cancel) and its text kept in
    ''' Messages.
    ''' </summary>
    Public Sub AnswerMsgBox(buttonText As String)
        WhenShown("MessageBoxForm", Sub(f)
                                        Messages.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                        f.DialogResult = CType([Enum].Parse(GetType(DialogResult), buttonText), DialogResult)
                                    End Sub)
    End Sub

    ''' <summary>
    ''' The next open or save file dialog gets path as its file name, then its Open or Save button
    ''' clicked.
    ''' </summary>
    Public Sub AnswerFileDialog(path As String)
        WhenShown("DialogForm", Sub(f)
                                    Dim dlg = f.GetType.GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                                    Dim field = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg)
                                    CType(field("fileNameComboBox"), ComboBox).Text = path
                                    CType(field("openSaveButton"), Button).PerformClick()
                                End Sub)
    End Sub

    ''' <summary>The value of a user setting as the program last saved it (under dataDir).</summary>
    Public Function SavedSetting(name As String, Optional dataDir As String = Nothing) As String
        If dataDir Is Nothing Then dataDir = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        Dim cfg = XDocument.Load(New DirectoryInfo(dataDir).GetFiles("user.config", SearchOption.AllDirectories).OrderBy(Function(x) x.LastWriteTimeUtc).Last().FullName)
        Return cfg...<setting>.Single(Function(e) e.@name = name).<value>.Value.Trim()
    End Function

    Public Function TempDir() As String
        Dim d = Path.Combine(Path.GetTempPath(), "slg-test-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function
End Module
