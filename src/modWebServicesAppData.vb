''' <summary>
''' With no As clauses, these constants take their literal types, String and Integer.
''' </summary>
Module modWebServicesAppData

    Public Const ProductID = "SLG4"
    Public Const LicenseAlgorithmNumber = 1944
    Public Const UnLicensedLimit = 1000

    ''' <summary>
    ''' Set only by KeyCheckV3, when the server accepts the stored key; False means trial mode.
    ''' </summary>
    Public Licensed As Boolean = False
    Public LicensedTo As String = ""

    ''' <summary>
    ''' The activated licence key, one line of text beside the program; frmActivate writes it.
    ''' </summary>
    Public ReadOnly LicenseKeyPath As String = IO.Path.Combine(Application.StartupPath, "License.key")

    ''' <summary>
    ''' Asks the server for the latest version of this product. When it is newer than this program,
    ''' tells the user and offers the download; no answer or no newer version means no update.
    ''' </summary>
    Public Sub VersionCheck()
        Dim WS As New com.Calletix.WebServices
        Dim Info As com.Calletix.VersionInfo
        Try
            WS.Timeout = 10000
            Info = WS.VersionCheck(ProductID)
            If Info Is Nothing OrElse New Version(Info.VersionString) <= Reflection.Assembly.GetExecutingAssembly().GetName().Version Then Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try

        If MsgBox("A new version (" & Info.VersionString & ") of " & My.Application.Info.Title & " is available." & vbNewLine & vbNewLine &
                  Info.UpdateInfo & vbNewLine & vbNewLine & "Would you like to download it now?", vbYesNo Or vbInformation, "Update Available") = MsgBoxResult.Yes Then
            OpenInDesktop(Info.DownloadURL)
        End If
    End Sub

    ''' <summary>
    ''' Checks the stored licence key with the server for this product and computer. The server
    ''' answers the licence's expiry date (Date.ToBinary), or 0 when the key is not valid here.
    ''' </summary>
    Public Sub KeyCheckV3()
        Licensed = False
        LicensedTo = ""
        If Not IO.File.Exists(LicenseKeyPath) Then Exit Sub

        Dim KeyName As String = Trim(IO.File.ReadAllText(LicenseKeyPath))
        Dim WS As New com.Calletix.WebServices
        Dim ExpDateBin As Long
        Try
            WS.Timeout = 10000
            ExpDateBin = WS.KeyCheckV3(KeyName, ProductID, My.Computer.Name)
        Catch ex As Exception
            Exit Sub
        End Try

        If ExpDateBin <> 0 AndAlso Date.FromBinary(ExpDateBin) >= Today Then
            Licensed = True
            LicensedTo = KeyName
        End If
    End Sub

End Module
