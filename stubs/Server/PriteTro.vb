' Stand-in for the PriteTro upload service: keeps each customer's songs, read as data from the
' VALUES text of the upload (tuples like (12,N'Title',N'Artist',N'SC123')), and writes them to
' Songs_<CustomerID>.txt in the data folder (Title, Artist, DiscID a line, tab-separated).
Imports System.IO
Imports System.Text

Module PriteTro

    Public Const Ns As String = "http://pritetro.com/webservices"

    ''' <summary>
    ''' The most songs one upload may hold.
    ''' </summary>
    Const SongLimit As Integer = 50000

    ReadOnly Songs As New Dictionary(Of Integer, List(Of String()))

    Function Run(Op As String, Body As XElement) As Object
        Dim Password = Param(Body, "KS_Password")
        Select Case Op
            Case "SongCountLimit"
                Return SongLimit
            Case "CustomerIDfromSLAccountName"
                Dim A = ByName(Param(Body, "SL_AccountName"), Password)
                Return If(A Is Nothing, 0, A.ID)
            Case "ClearExistingSQLBookPart"
                ' Clears the titles starting with this letter; an empty letter clears those starting
                ' with anything but A to Z.
                Dim A = ByName(Param(Body, "SL_AccountName"), Password)
                If A Is Nothing Then Return False
                Dim Letter = Param(Body, "TitleStartLetter").ToUpper()
                SongsOf(A.ID).RemoveAll(Function(s) If(Letter = "", Not StartsWithAtoZ(s(0)), s(0).ToUpper().StartsWith(Letter)))
                Save(A.ID)
                Return True
            Case "UploadSQLValuesChunk_V3"
                Dim A = Accounts.List.FirstOrDefault(Function(x) x.ID.ToString() = Param(Body, "CustomerID") AndAlso x.Password = Password)
                If A Is Nothing Then Return "Unknown customer or wrong password."
                If A.IsExpired() Then Return "Subscription expired or non-existent."
                Dim Chunk As New List(Of String())
                Dim Problem = ParseValues(Param(Body, "Values"), A.ID, Chunk)
                If Problem <> "" Then Return Problem
                If SongsOf(A.ID).Count + Chunk.Count > SongLimit Then Return "Song limit of " & SongLimit & " reached."
                SongsOf(A.ID).AddRange(Chunk)
                Save(A.ID)
                Return ""
            Case "RefreshAccountObject"
                If ByName(Param(Body, "AccountName"), Password) Is Nothing Then Throw New ApplicationException("Unknown account.")
                Return Nothing
        End Select
        Throw New ApplicationException("Unknown operation " & Op)
    End Function

    Function StartsWithAtoZ(Title As String) As Boolean
        Return Title <> "" AndAlso Char.ToUpper(Title(0)) >= "A"c AndAlso Char.ToUpper(Title(0)) <= "Z"c
    End Function

    Function SongsFile(ID As Integer) As String
        Return Path.Combine(DataFolder, "Songs_" & ID & ".txt")
    End Function

    ''' <summary>
    ''' The customer's songs, read from the customer's file the first time.
    ''' </summary>
    Function SongsOf(ID As Integer) As List(Of String())
        If Not Songs.ContainsKey(ID) Then
            Songs(ID) = If(File.Exists(SongsFile(ID)), File.ReadAllLines(SongsFile(ID)).Select(Function(l) l.Split(vbTab(0))).ToList(), New List(Of String()))
        End If
        Return Songs(ID)
    End Function

    Sub Save(ID As Integer)
        File.WriteAllLines(SongsFile(ID), SongsOf(ID).Select(Function(s) String.Join(vbTab, s)))
    End Sub

    ''' <summary>
    ''' Reads tuples (CustomerID,N'Title',N'Artist',N'DiscID') separated by commas and ended by a
    ''' semicolon, a quote inside a text doubled. Answers "" or what is wrong and where.
    ''' </summary>
    Function ParseValues(Values As String, ID As Integer, Chunk As List(Of String())) As String
        Dim i As Integer = 0
        Do
            If Not Take(Values, i, "(" & ID & ",") Then Return "Bad values at " & i & ": expected (" & ID & ","
            Dim Fields(2) As String
            For f = 0 To 2
                If f > 0 AndAlso Not Take(Values, i, ",") Then Return "Bad values at " & i & ": expected ,"
                Fields(f) = ReadText(Values, i)
                If Fields(f) Is Nothing Then Return "Bad values at " & i & ": expected N'text'"
            Next
            If Not Take(Values, i, ")") Then Return "Bad values at " & i & ": expected )"
            Chunk.Add(Fields)
            If Take(Values, i, ";") Then Return If(i = Values.Length, "", "Bad values at " & i & ": text after ;")
            If Not Take(Values, i, ",") Then Return "Bad values at " & i & ": expected , or ;"
        Loop
    End Function

    Function Take(Values As String, ByRef i As Integer, Expected As String) As Boolean
        If String.CompareOrdinal(Values, i, Expected, 0, Expected.Length) <> 0 Then Return False
        i += Expected.Length
        Return True
    End Function

    ''' <summary>
    ''' Reads N'text' at i, or answers Nothing.
    ''' </summary>
    Function ReadText(Values As String, ByRef i As Integer) As String
        If Not Take(Values, i, "N'") Then Return Nothing
        Dim Text As New StringBuilder
        Do While i < Values.Length
            If Values(i) = "'"c Then
                If i + 1 < Values.Length AndAlso Values(i + 1) = "'"c Then
                    Text.Append("'"c)
                    i += 2
                    Continue Do
                End If
                i += 1
                Return Text.ToString()
            End If
            Text.Append(Values(i))
            i += 1
        Loop
        Return Nothing
    End Function

End Module
