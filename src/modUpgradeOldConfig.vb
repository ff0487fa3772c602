Module modUpgradeOldConfig


    Friend ConfigPath As String = Application.StartupPath & "\Config.txt"

    ''' <summary>
    ''' Reads the legacy Config.txt into My.Settings in a fixed field order, deletes the file,
    ''' derives BookVisualStyle from the CR field and records that the import happened.
    ''' </summary>
    Friend Sub LoadOldConfigAndDeleteFile()
        Dim bBColors As Boolean, bCR As Boolean
        Try
            If System.IO.File.Exists(ConfigPath) Then
                ' File number 1 is fixed; if it is already in use, FileOpen throws and the Catch
                ' skips the whole read.
                FileOpen(1, ConfigPath, OpenMode.Input)
                With My.Settings
                    ' Each Input reads the next delimited field and converts it to the setting's
                    ' type, so this order must match the old file exactly; a short or mistyped
                    ' file throws and leaves the fields read so far already assigned.
                    Input(1, .ImportPath)
                    Input(1, .BookHeaderTextLeft)
                    Input(1, .BookHeaderTextRight)
                    Input(1, .ImportTitleFormat)
                    Input(1, .BookPreset)
                    Input(1, .BookPageColumnCount)
                    Input(1, .BookDataColumnCount)
                    Input(1, .BookSortByField)
                    Input(1, .BookUseUniqueSongs)
                    Input(1, .BookUseArtistGrouping)
                    Input(1, .BookDataColumn1Field)
                    Input(1, .BookDataColumn2Field)
                    Input(1, .BookDataColumn3Field)
                    Input(1, .BookDataColumn1Align)
                    Input(1, .BookDataColumn2Align)
                    Input(1, .BookDataColumn3Align)
                    Input(1, .BookDataColumn1Width)
                    Input(1, .BookDataColumn2Width)
                    Input(1, .BookDataColumn3Width)
                    Input(1, .BookFontSize)
                    Input(1, .BookVersionsLimited)
                    Input(1, .BookVersionsLimit)
                    Input(1, .PageSizeWidth)
                    Input(1, .PageSizeHeight)
                    Input(1, .PageMarginTop)
                    Input(1, .PageMarginBottom)
                    Input(1, .PageMarginLeft)
                    Input(1, .PageMarginRight)
                    Input(1, .PageFlipEvenPageMargins)
                    Input(1, .PageShowDatePrinted)
                    Input(1, .PageShowPageNumbers)
                    Input(1, .BookHeaderTextFontLeft)
                    Input(1, .BookHeaderTextFontRight)
                    Input(1, .PageShowBookType)
                    ' Read into a local rather than a setting; it keeps the later fields in
                    ' position and chooses BookVisualStyle below.
                    Input(1, bCR)
                    Input(1, .ImportExcludeFilter)
                    Input(1, .ImportExcludeFilterText)
                    ' Read into a local only so the fields after it stay aligned.
                    Input(1, bBColors)
                    Input(1, .WindowMaximized)
                    Input(1, .WordWrapCol1)
                    Input(1, .WordWrapCol2)
                    Input(1, .WordWrapCol3)
                    Input(1, .GrayLevelLight)
                    Input(1, .GrayLevelDark)
                    Input(1, .BookDataIndent)
                    Input(1, .BookShowColumnHeaders)
                    Input(1, .BookTonerSaver)
                End With
            End If
        Catch ex As Exception
            'file just can't be loaded, so let's just skip it
        End Try
        ' Sits outside the Try so file 1 is closed even after a read failure.
        FileClose(1)
        Application.DoEvents()
        Try
            ' Delete failures are ignored; the flag saved below still prevents a second import.
            IO.File.Delete(ConfigPath)
        Catch ex As Exception
        End Try

        ' If reading failed before the CR field, bCR stays False and BookVisualStyle becomes 1.
        If bCR Then
            My.Settings.BookVisualStyle = 0
        Else
            My.Settings.BookVisualStyle = 1
        End If

        'save that we loaded the old config file once and it's time to get rid of it
        My.Settings.OldConfigFileLoaded = True
        My.Settings.Save()
    End Sub

End Module
