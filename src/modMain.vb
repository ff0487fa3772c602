''' <summary>
''' Shared process-wide state and startup code; every Friend field here is visible throughout the
''' assembly and lives until the application exits.
''' </summary>
Module modMain

    'Path used for unpacking zip files
    Friend UnZipPath As String = Application.StartupPath & "\Temp"

    'Path used for temp data.
    Friend TempPath As String = Application.StartupPath & "\Temp"

    'Supported file extensions. Anything not on this list we get rid of.
    Friend Const sSupportedExtensions As String = "AAC AIF AIFC AIFF AIFR AVI BIN DAT DIVX FLAC FLV GVI KAR KFN KMA KMF KMH KOK M4A M4P MID MOV MP2 MP2A MP3 MP4 MPG MPEG OGG OTS RA RAM ST3 VOB WAV WAVE WMA WMV ZIP"

    'shared text: the failed-file list handed to frmBadFiles, sort strings and loop values
    Friend S As String

    'dataset for files
    Friend dtFiles As New dsFiles.FilesDataTable


    'variables used for cancelling processes
    Friend X As Long, Cancelled As Boolean


    'variable used for searching for progress
    Friend CurrentRecord As Long


    'View to hold the songs master view
    Friend dvSongs As DataView

    'variable used to hold what field is being searched on
    Friend sSearchField As String = "Artist"

    'variable used to hold what text is being searched for
    Friend sSearchText As String

    'variable used to hold what bad files were found during the import process
    Friend colBadFiles As New Collection

    'variable used to see if you should move bad files out of music path on import
    Friend bMoveBadFiles As Boolean = False

    'variable used to hold where to move bad files.
    Friend sMoveBadFilesPath As String

    ''' <summary>
    ''' Entry point: shows the splash, runs the update check, sets the zip licence key, then hands
    ''' control to the main form's message loop.
    ''' </summary>
    Sub Main()

        ' load splash screen
        frmSplash.Show()
        ' Pumps pending window messages so the splash can paint before the following calls run on
        ' this same thread.
        Application.DoEvents()


        ' see if there are updates
        VersionCheck()

        ' load the licence key for the Xceed Zip library
        Xceed.Zip.Licenser.LicenseKey = "YOUR-XCEED-ZIP-LICENSE-KEY"
        ' enable visual styles and call the main form
        Application.EnableVisualStyles()
        ' Application.Run blocks here until the main form closes, which ends Main and the process.
        Application.Run(frmMAIN)
    End Sub

    ''' <summary>
    ''' Runs the settings Upgrade at most once, guarded by SettingsUpgraded, which is saved straight
    ''' away so later starts skip it; then imports Config.txt only if it exists and has not been
    ''' imported before.
    ''' </summary>
    Friend Sub LoadSettings()
        'try to upgrade setting for versions... This is from Microsoft customer support
        If My.Settings.SettingsUpgraded = False Then
            My.Settings.Upgrade()
            My.Settings.SettingsUpgraded = True
            My.Settings.Save()
        End If

        'See if there is an old config.txt file
        If System.IO.File.Exists(modUpgradeOldConfig.ConfigPath) And Not My.Settings.OldConfigFileLoaded Then
            LoadOldConfigAndDeleteFile()
        End If

    End Sub

End Module
