<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFilterSongs
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblField = New System.Windows.Forms.Label()
        Me.cboField = New System.Windows.Forms.ComboBox()
        Me.lblContains = New System.Windows.Forms.Label()
        Me.txtFilterText = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblField
        '
        Me.lblField.Location = New System.Drawing.Point(12, 15)
        Me.lblField.Size = New System.Drawing.Size(200, 18)
        Me.lblField.Text = "Remove songs whose"
        Me.lblField.Name = "lblField"
        '
        'cboField
        '
        Me.cboField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboField.Items.AddRange(New Object() {"Artist", "Title", "DiscID"})
        Me.cboField.Location = New System.Drawing.Point(12, 36)
        Me.cboField.Size = New System.Drawing.Size(100, 21)
        Me.cboField.TabIndex = 0
        Me.cboField.Name = "cboField"
        '
        'lblContains
        '
        Me.lblContains.Location = New System.Drawing.Point(118, 39)
        Me.lblContains.Size = New System.Drawing.Size(60, 18)
        Me.lblContains.Text = "contains"
        Me.lblContains.Name = "lblContains"
        '
        'txtFilterText
        '
        Me.txtFilterText.Location = New System.Drawing.Point(180, 36)
        Me.txtFilterText.Size = New System.Drawing.Size(180, 20)
        Me.txtFilterText.TabIndex = 1
        Me.txtFilterText.Name = "txtFilterText"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(204, 72)
        Me.cmdOK.Size = New System.Drawing.Size(75, 24)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "&Remove"
        Me.cmdOK.Name = "cmdOK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(285, 72)
        Me.cmdCancel.Size = New System.Drawing.Size(75, 24)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.Name = "cmdCancel"
        '
        'frmFilterSongs
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(372, 108)
        Me.Text = "Song Removal Filter"
        Me.Controls.Add(Me.lblField)
        Me.Controls.Add(Me.cboField)
        Me.Controls.Add(Me.lblContains)
        Me.Controls.Add(Me.txtFilterText)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFilterSongs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblField As System.Windows.Forms.Label
    Friend WithEvents cboField As System.Windows.Forms.ComboBox
    Friend WithEvents lblContains As System.Windows.Forms.Label
    Friend WithEvents txtFilterText As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
