<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBadFiles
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
        Me.lblBadFiles = New System.Windows.Forms.Label()
        Me.txtBadFiles = New System.Windows.Forms.TextBox()
        Me.lblMovePath = New System.Windows.Forms.Label()
        Me.txtMovePath = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.cmdMove = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'lblBadFiles
        '
        Me.lblBadFiles.Location = New System.Drawing.Point(12, 9)
        Me.lblBadFiles.Size = New System.Drawing.Size(460, 18)
        Me.lblBadFiles.Text = "These files were not processed:"
        Me.lblBadFiles.Name = "lblBadFiles"
        '
        'txtBadFiles
        '
        Me.txtBadFiles.Multiline = True
        Me.txtBadFiles.ReadOnly = True
        Me.txtBadFiles.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBadFiles.WordWrap = False
        Me.txtBadFiles.Location = New System.Drawing.Point(12, 30)
        Me.txtBadFiles.Size = New System.Drawing.Size(460, 200)
        Me.txtBadFiles.TabIndex = 0
        Me.txtBadFiles.Name = "txtBadFiles"
        '
        'lblMovePath
        '
        Me.lblMovePath.Location = New System.Drawing.Point(12, 242)
        Me.lblMovePath.Size = New System.Drawing.Size(460, 18)
        Me.lblMovePath.Text = "Move them to this folder:"
        Me.lblMovePath.Name = "lblMovePath"
        '
        'txtMovePath
        '
        Me.txtMovePath.Location = New System.Drawing.Point(12, 263)
        Me.txtMovePath.Size = New System.Drawing.Size(420, 20)
        Me.txtMovePath.TabIndex = 1
        Me.txtMovePath.Name = "txtMovePath"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(438, 261)
        Me.cmdBrowse.Size = New System.Drawing.Size(34, 24)
        Me.cmdBrowse.TabIndex = 2
        Me.cmdBrowse.Text = "..."
        Me.cmdBrowse.Name = "cmdBrowse"
        '
        'cmdMove
        '
        Me.cmdMove.Location = New System.Drawing.Point(316, 298)
        Me.cmdMove.Size = New System.Drawing.Size(75, 24)
        Me.cmdMove.TabIndex = 3
        Me.cmdMove.Text = "&Move Files"
        Me.cmdMove.Name = "cmdMove"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(397, 298)
        Me.cmdClose.Size = New System.Drawing.Size(75, 24)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.Name = "cmdClose"
        '
        'frmBadFiles
        '
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(484, 334)
        Me.Text = "Failed Files"
        Me.Controls.Add(Me.lblBadFiles)
        Me.Controls.Add(Me.txtBadFiles)
        Me.Controls.Add(Me.lblMovePath)
        Me.Controls.Add(Me.txtMovePath)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.cmdMove)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBadFiles"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblBadFiles As System.Windows.Forms.Label
    Friend WithEvents txtBadFiles As System.Windows.Forms.TextBox
    Friend WithEvents lblMovePath As System.Windows.Forms.Label
    Friend WithEvents txtMovePath As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents cmdMove As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
