' Stand-in for the Calletix web service (update check, licence operations, sign-in accounts).
' The licence operations always refuse; subscriptions are as Accounts.txt says (none paid there).
Imports System.IO

''' <summary>
''' One sign-in account: a line ID|Email|Password|AccountName|SubscriptionExpires of Accounts.txt.
''' </summary>
Class Account
    Public ID As Integer
    Public Email As String
    Public Password As String
    Public AccountName As String
    Public Expires As Date

    Function IsExpired() As Boolean
        Return Expires < Today
    End Function
End Class

Module Accounts

    Friend List As New List(Of Account)

    Function FilePath() As String
        Return Path.Combine(DataFolder, "Accounts.txt")
    End Function

    Sub Load()
        For Each Line In File.ReadAllLines(FilePath())
            If Line.Trim() = "" OrElse Line.StartsWith("#") Then Continue For
            Dim F = Line.Split("|"c)
            List.Add(New Account With {.ID = CInt(F(0)), .Email = F(1).Trim().ToLower(), .Password = F(2), .AccountName = F(3).Trim(),
                     .Expires = If(F(4).Trim() = "", Date.MinValue, Date.ParseExact(F(4).Trim(), "yyyy-MM-dd", Nothing))})
        Next
    End Sub

    ''' <summary>
    ''' Writes the accounts back (after an account name is set), keeping the file's comment lines.
    ''' </summary>
    Sub Save()
        Dim Lines = File.ReadAllLines(FilePath()).Where(Function(l) l.StartsWith("#")).ToList()
        Lines.AddRange(List.Select(Function(a) String.Join("|", a.ID, a.Email, a.Password, a.AccountName,
                                                           If(a.Expires = Date.MinValue, "", a.Expires.ToString("yyyy-MM-dd")))))
        File.WriteAllLines(FilePath(), Lines)
    End Sub

    Function ByEmail(Email As String) As Account
        Return List.FirstOrDefault(Function(a) a.Email = Email.Trim().ToLower())
    End Function

    ''' <summary>
    ''' The account of this email and password, or Nothing.
    ''' </summary>
    Function ByLogin(Email As String, Password As String) As Account
        Dim A = ByEmail(Email)
        Return If(A IsNot Nothing AndAlso A.Password = Password, A, Nothing)
    End Function

    ''' <summary>
    ''' The account of this account name (any case) and password, or Nothing.
    ''' </summary>
    Function ByName(AccountName As String, Password As String) As Account
        Return List.FirstOrDefault(Function(a) a.AccountName <> "" AndAlso
                                       String.Equals(a.AccountName, AccountName, StringComparison.OrdinalIgnoreCase) AndAlso a.Password = Password)
    End Function

End Module

Module Calletix

    Public Const Ns As String = "http://www.Calletix.com/webservices"

    Function Run(Op As String, Body As XElement) As Object
        Dim Email = Param(Body, "Email"), Password = Param(Body, "Password")
        Select Case Op
            Case "VersionCheck"
                ' VersionInfo.xml holds the latest version of one product, as a VersionInfo element.
                Dim Info = XElement.Load(Path.Combine(DataFolder, "VersionInfo.xml"))
                If CStr(Info.Attribute("ProductID")) <> Param(Body, "ProductID") Then Return Nothing
                Return Info.Elements()
            Case "KeyCheckV3"
                Return 0L
            Case "ActivateLicenseV3"
                Dim Key = Param(Body.Elements().First(), "KeyName")
                Return {New XElement("Succeeded", "false"),
                        New XElement("Message", "Activation refused: the license key '" & Key & "' is not valid for this product."),
                        New XElement("ExpDateBin", "0")}
            Case "SL_IsEmailValid"
                Return ByEmail(Email) IsNot Nothing
            Case "SL_IsLoginValid"
                Return ByLogin(Email, Password) IsNot Nothing
        End Select

        Dim A = ByLogin(Email, Password)
        If A Is Nothing Then Throw New ApplicationException("Invalid login.")
        Select Case Op
            Case "SL_GetAccountName"
                Return A.AccountName
            Case "SL_GetAccountExpDate"
                Return A.Expires
            Case "SL_IsAccountExpired"
                Return A.IsExpired()
            Case "SL_SetAccountName"
                ' A name of letters and digits that no other account has.
                Dim NewName = Param(Body, "AccountName").Trim()
                If NewName = "" OrElse Not NewName.All(AddressOf Char.IsLetterOrDigit) OrElse
                   List.Any(Function(o) o IsNot A AndAlso String.Equals(o.AccountName, NewName, StringComparison.OrdinalIgnoreCase)) Then Return False
                A.AccountName = NewName
                Accounts.Save()
                Return True
        End Select
        Throw New ApplicationException("Unknown operation " & Op)
    End Function

End Module
