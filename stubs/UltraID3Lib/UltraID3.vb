' Stand-in for HundredMilesSoftware's UltraID3Lib, which can't be had here: the members that
' frmMAIN.GetIDTag calls, handing the tag reading on to the TagLibSharp package.
Namespace HundredMilesSoftware.UltraID3Lib

    ''' <summary>
    ''' Reads the ID3 tags of one MP3 file. A tag the file lacks reads as an empty string.
    ''' </summary>
    Public Class UltraID3

        Private tags As TagLib.Tag

        ''' <summary>
        ''' Reads the file's tags; a file that can't be read as audio throws.
        ''' </summary>
        Public Sub Read(ByVal FileName As String)
            Using f As TagLib.File = TagLib.File.Create(FileName)
                tags = f.Tag
            End Using
        End Sub

        Public ReadOnly Property Title() As String
            Get
                Return If(tags.Title, "")
            End Get
        End Property

        Public ReadOnly Property Artist() As String
            Get
                Return If(tags.JoinedPerformers, "")
            End Get
        End Property

        Public ReadOnly Property Album() As String
            Get
                Return If(tags.Album, "")
            End Get
        End Property
    End Class
End Namespace
