<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLicensee = New System.Windows.Forms.Label()
        Me.hlLSwebsite = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.panelCredits = New System.Windows.Forms.Panel()
        Me.lblCredits = New System.Windows.Forms.Label()
        Me.timerCreditScroll = New System.Windows.Forms.Timer(Me.components)
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.panelCredits.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, -1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(345, 17)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Licensed to"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLicensee
        '
        Me.lblLicensee.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicensee.ForeColor = System.Drawing.Color.Black
        Me.lblLicensee.Location = New System.Drawing.Point(0, 16)
        Me.lblLicensee.Name = "lblLicensee"
        Me.lblLicensee.Size = New System.Drawing.Size(345, 22)
        Me.lblLicensee.TabIndex = 8
        Me.lblLicensee.Text = "UNREGISTERED"
        Me.lblLicensee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'hlLSwebsite
        '
        Me.hlLSwebsite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.hlLSwebsite.BackColor = System.Drawing.Color.Transparent
        Me.hlLSwebsite.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlLSwebsite.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.hlLSwebsite.Location = New System.Drawing.Point(707, 364)
        Me.hlLSwebsite.Margin = New System.Windows.Forms.Padding(0)
        Me.hlLSwebsite.Name = "hlLSwebsite"
        Me.hlLSwebsite.Size = New System.Drawing.Size(80, 19)
        Me.hlLSwebsite.TabIndex = 19
        Me.hlLSwebsite.TabStop = True
        Me.hlLSwebsite.Text = "Calletix"
        Me.hlLSwebsite.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblLicensee)
        Me.Panel1.Location = New System.Drawing.Point(237, 339)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(348, 40)
        Me.Panel1.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(588, 364)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 18)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "©Copyright"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'panelCredits
        '
        Me.panelCredits.BackColor = System.Drawing.Color.Transparent
        Me.panelCredits.Controls.Add(Me.lblCredits)
        Me.panelCredits.Location = New System.Drawing.Point(237, 71)
        Me.panelCredits.Name = "panelCredits"
        Me.panelCredits.Size = New System.Drawing.Size(348, 249)
        Me.panelCredits.TabIndex = 23
        '
        'lblCredits
        '
        Me.lblCredits.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCredits.Location = New System.Drawing.Point(41, 13)
        Me.lblCredits.Name = "lblCredits"
        Me.lblCredits.Size = New System.Drawing.Size(100, 23)
        Me.lblCredits.TabIndex = 1
        Me.lblCredits.Text = "lblCredits"
        Me.lblCredits.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'timerCreditScroll
        '
        Me.timerCreditScroll.Enabled = True
        Me.timerCreditScroll.Interval = 44
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.LightSlateGray
        Me.lblVersion.Location = New System.Drawing.Point(623, 334)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(150, 21)
        Me.lblVersion.TabIndex = 24
        Me.lblVersion.Text = "lblversion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmAbout
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(794, 391)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.panelCredits)
        Me.Controls.Add(Me.hlLSwebsite)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label4)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.Panel1.ResumeLayout(False)
        Me.panelCredits.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblLicensee As System.Windows.Forms.Label
    Friend WithEvents hlLSwebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents panelCredits As System.Windows.Forms.Panel
    Friend WithEvents timerCreditScroll As System.Windows.Forms.Timer
    Friend WithEvents lblCredits As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
End Class
