Imports System.IO

''' <summary>
''' Loads every import option from My.Settings when the form opens and keeps each filter's inputs
''' enabled only while its radio button or checkbox is on. On Import it validates the folder and the
''' exclude word, writes every option back to My.Settings, saves them and returns OK. My.Settings is
''' the only state shared with the rest of the program, so whatever runs the import must read the
''' saved values after this dialog returns.
''' </summary>
Public Class frmImportTitles

    Private Sub frmImportTitles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblPath.Text = My.Settings.ImportPath
        cbSubFolders.Checked = My.Settings.ImportSubFolders

        ' The saved index must be -1 or within the twelve ddlType entries (0 to 11), or the
        ' ComboBox throws.
        ddlType.SelectedIndex = My.Settings.ImportTitleFormat

        ' The three radio buttons share GroupBox2, so checking one unchecks the others; if several
        ' saved flags are True, the last one assigned here wins.
        rbAll.Checked = My.Settings.ImportAll
        rbFilter.Checked = My.Settings.ImportFilter
        cboField.Enabled = My.Settings.ImportFilter
        txtFilterText.Enabled = My.Settings.ImportFilter
        txtFilterText.Text = My.Settings.ImportFilterSearchText
        cboField.SelectedItem = My.Settings.ImportFilterSearchField

        ' dtpDate is never enabled directly here; checking rbDateFilter raises
        ' rbDateFilter_CheckedChanged, which enables it.
        rbDateFilter.Checked = My.Settings.ImportDateCheck
        ' A saved date earlier than the picker's MinDate of 2000-01-01 makes the DateTimePicker
        ' throw.
        dtpDate.Value = My.Settings.ImportDateCheckMinDate

        cbAutoConvertUnderscores.Checked = My.Settings.ImportAutoConvertUnderscores
        cbAutoCapitalize.Checked = My.Settings.ImportAutoCapitalize
        cbClearCurrentList.Checked = My.Settings.ImportClearCurrentList
        cbExcludeFilter.Checked = My.Settings.ImportExcludeFilter
        txtExcludeFilterText.Text = My.Settings.ImportExcludeFilterText
        txtExcludeFilterText.Enabled = My.Settings.ImportExcludeFilter


    End Sub


    ''' <summary>
    ''' Unchecking fires this too, so the filter inputs are disabled again when another radio button
    ''' is chosen.
    ''' </summary>
    Private Sub rbFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFilter.CheckedChanged

        If rbFilter.Checked = True Then

            txtFilterText.Enabled = True
            cboField.Enabled = True
            txtFilterText.Focus()

        Else

            txtFilterText.Enabled = False
            cboField.Enabled = False

        End If

    End Sub

    Private Sub rbDateFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDateFilter.CheckedChanged

        If rbDateFilter.Checked = True Then

            dtpDate.Enabled = True
            dtpDate.Focus()
        Else

            dtpDate.Enabled = False
        End If


    End Sub

    Private Sub cbExcludeFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbExcludeFilter.CheckedChanged
        If cbExcludeFilter.Checked = True Then
            txtExcludeFilterText.Enabled = True
            txtExcludeFilterText.Focus()
        Else
            txtExcludeFilterText.Enabled = False
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click


        ' Trimming before the checks makes a spaces-only exclude word count as empty, and the
        ' trimmed text is what gets saved.
        txtExcludeFilterText.Text = Trim(txtExcludeFilterText.Text)
        txtFilterText.Text = Trim(txtFilterText.Text)

        If lblPath.Text = "" Then

            MsgBox("You must first select a folder.", MsgBoxStyle.Critical, "Human Error")
            Exit Sub

        ElseIf Len(lblPath.Text) <= 3 Then

            MsgBox("You must select a folder and not the root of a drive.", MsgBoxStyle.Critical, "Human Error")
            Exit Sub

        ElseIf cbExcludeFilter.Checked And txtExcludeFilterText.Text = "" Then
            MsgBox("Exclude filter checked but no search word entered", MsgBoxStyle.Critical, "Human Error")
            Exit Sub
        End If

        ' A saved path can point to a folder that has since been removed, so existence is checked
        ' even when the label is not empty.
        If System.IO.Directory.Exists(lblPath.Text) = False Then

            MsgBox("Chosen import path does not exist.  Select again.", MsgBoxStyle.Critical, "Human Error")
            Exit Sub

        End If


        My.Settings.ImportPath = lblPath.Text
        My.Settings.ImportSubFolders = cbSubFolders.Checked

        My.Settings.ImportTitleFormat = ddlType.SelectedIndex

        My.Settings.ImportAll = rbAll.Checked
        My.Settings.ImportFilter = rbFilter.Checked
        My.Settings.ImportFilterSearchText = txtFilterText.Text
        My.Settings.ImportFilterSearchField = CStr(cboField.SelectedItem)

        My.Settings.ImportDateCheck = rbDateFilter.Checked
        My.Settings.ImportDateCheckMinDate = dtpDate.Value

        My.Settings.ImportAutoConvertUnderscores = cbAutoConvertUnderscores.Checked
        My.Settings.ImportAutoCapitalize = cbAutoCapitalize.Checked
        My.Settings.ImportClearCurrentList = cbClearCurrentList.Checked
        My.Settings.ImportExcludeFilter = cbExcludeFilter.Checked
        My.Settings.ImportExcludeFilterText = txtExcludeFilterText.Text
        ' Until Save runs, the options are held only in memory and would not be there the next
        ' time the program starts.
        My.Settings.Save()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Dispose()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        ' Browsing starts at the last saved path, not at the path now shown in the label.
        FolderBrowserDialog1.SelectedPath = My.Settings.ImportPath
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK And FolderBrowserDialog1.SelectedPath <> "" Then
            lblPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
End Class
