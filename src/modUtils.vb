Module modUtils
    ''' <summary>
    ''' Returns the response body as text; an empty string comes back only when GetResponse throws,
    ''' while errors during reading are not caught.
    ''' </summary>
    Public Function DownloadFile(downloadUrl As String) As String

        Dim Client As Net.WebRequest = Net.WebRequest.Create(downloadUrl)
        Dim response As Net.WebResponse
        Try
            response = Client.GetResponse
        Catch ex As Exception
            Return ""
        End Try
        Using response
            Dim reader As New System.IO.StreamReader(response.GetResponseStream)
            Return reader.ReadToEnd
        End Using
    End Function

    ''' <summary>
    ''' Opens a web address or file with the desktop's handler: Process.Start on Windows; under
    ''' Mono on Linux, which no longer hands such a target on, xdg-open with the path's backslashes
    ''' turned into slashes.
    ''' </summary>
    Public Sub OpenInDesktop(ByVal Target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & Target.Replace("\", "/") & """")
        Else
            Process.Start(Target)
        End If
    End Sub

    'This truncates a string to the specified length (returns the whole string if it's less than the length)
    Public Function Truncate(value As String, length As Integer) As String
        ' For example Truncate("Hello", 3) gives "Hel", and a length equal to the string's length
        ' goes through Substring and returns the whole string; a null value throws on Length.
        If length > value.Length Then
            Return value
        Else
            Return value.Substring(0, length)
        End If
    End Function

    ''' <summary>
    ''' Changes DBNull in place in every row: String columns get an empty string, and Boolean, Int32
    ''' and Decimal columns get 0; columns of any other type keep their nulls.
    ''' </summary>
    Public Sub CleanDBNulls(ByRef Table As DataTable)
        'cleans a record with DBnull into a proper normal value
        Dim R As DataRow
        Dim C As DataColumn

        For Each R In Table.Rows
            For Each C In Table.Columns
                If C.DataType Is Type.GetType("System.String") And Convert.IsDBNull(R(C.ColumnName)) Then
                    R.Item(C.ColumnName) = ""
                End If
                If (C.DataType Is Type.GetType("System.Boolean") Or C.DataType Is Type.GetType("System.Int32") Or C.DataType Is Type.GetType("System.Decimal")) And Convert.IsDBNull(R(C.ColumnName)) Then
                    ' A 0 stored in a Boolean column becomes False.
                    R.Item(C.ColumnName) = 0
                End If
            Next
        Next
    End Sub

    Public Sub CleanDBNullsFromRow(ByRef R As DataRow)
        'Cleans a single row with DBnull into a proper normal value
        Dim T As DataTable = R.Table.Clone
        T.Rows.Add(R.ItemArray)
        CleanDBNulls(T)
        R.ItemArray = T.Rows(0).ItemArray
    End Sub

    ''' <summary>
    ''' Maps False to "0" and True to "1" for SQL bit literals.
    ''' </summary>
    Public Function CleanSQLBit(Bool As Boolean) As String
        If Bool = False Then
            CleanSQLBit = "0"
        Else
            CleanSQLBit = "1"
        End If
    End Function

    ''' <summary>
    ''' Returns the trimmed text when the value is numeric, otherwise "0"; for example "12.5" gives
    ''' "12.5" and "abc" gives "0". The numeric test runs on the untrimmed value, so " 12" gives
    ''' "0".
    ''' </summary>
    Public Function CleanSQLNumber(Num As Object) As String
        'cleans up numbers for SQL Server.

        If Num = Nothing Or Trim(Num) = "" Then
            CleanSQLNumber = "0"

        ElseIf IsStringANumber(Num) Then
            CleanSQLNumber = Trim(Num)

        Else
            CleanSQLNumber = "0"
        End If
    End Function

    ''' <summary>
    ''' Trims the value, doubles embedded single quotes and wraps it in quotes, so O'Brien becomes
    ''' 'O''Brien'; null or blank input becomes ''.
    ''' </summary>
    Public Function CleanSQLString(Str) As String
        'cleans up strings for SQL server
        If Str = Nothing Or Trim(Str) = "" Then
            Str = "''"
        Else
            Str = Replace(Trim(Str), "'", "''")
            Str = "'" & Str & "'"
        End If
        CleanSQLString = Str
    End Function

    ''' <summary>
    ''' Allows at most one '.' and requires every other character to be a digit: Val of a single
    ''' non-digit such as "-" or "a" is 0 and is rejected, while "0" itself passes. "1.2.3" fails at
    ''' the second dot, and an empty string returns True.
    ''' </summary>
    Public Function IsStringADecimal(sS As String) As Boolean
        'checks a given string to see if it is a valid *decimal* (number)
        Dim A As String, i As Integer, iCount As Integer = 0

        For i = 1 To sS.Length
            A = Mid(sS, i, 1)
            If A = "." Then
                iCount += 1
                If iCount > 1 Then Return False
            Else
                If Val(A) = 0 And Not A = "0" Then Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Uses the same per-character digit test with no dot allowed, so "-5" and "1.0" fail and an
    ''' empty string returns True.
    ''' </summary>
    Public Function IsStringAnInteger(sS As String) As Boolean
        'checks a given string to see if it a valid *integer* (number)
        Dim i As Integer, sB As String
        For i = 1 To sS.Length
            sB = Mid(sS, i, 1)
            If Val(sB) = 0 And Not sB = "0" Then Return False
        Next
        Return True
    End Function

    Public Function IsStringANumber(sS As String) As Boolean
        ' Or evaluates both checks, and any string that passes the integer test also passes the
        ' decimal test, so the result always equals IsStringADecimal.
        Return IsStringAnInteger(sS) Or IsStringADecimal(sS)
    End Function
End Module
