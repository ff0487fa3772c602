<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class arBook
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(arBook))
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.lblUL = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblTitle = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblUR = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.txtColumn3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtColumn1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtColumn2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lineDetail = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.sHider = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.lblOf = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblPage = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblRegisteredTo = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblTotalPages = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.linePageFooter = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ghLabels = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.txtColumnLabel3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtColumnLabel2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtColumnLabel1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.ghArtist = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.txtArtist = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lineArtist = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.GroupFooter2 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        CType(Me.lblUL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRegisteredTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTotalPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumnLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumnLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumnLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtArtist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblUL, Me.lblTitle, Me.lblUR})
        Me.PageHeader.Height = 0.22!
        Me.PageHeader.Name = "PageHeader"
        '
        'lblUL
        '
        Me.lblUL.Height = 0.22!
        Me.lblUL.HyperLink = Nothing
        Me.lblUL.Left = 0!
        Me.lblUL.Name = "lblUL"
        Me.lblUL.Style = "background-color: White; font-family: Arial; font-size: 12pt; font-weight: bold; " &
    "ddo-char-set: 0"
        Me.lblUL.Text = "lblUL"
        Me.lblUL.Top = 0!
        Me.lblUL.Width = 2.5!
        '
        'lblTitle
        '
        Me.lblTitle.Height = 0.22!
        Me.lblTitle.HyperLink = Nothing
        Me.lblTitle.Left = 2.6875!
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Style = "background-color: Silver; font-family: Arial; font-size: 13pt; font-style: itali" &
    "c; font-weight: bold; text-align: center; vertical-align: middle"
        Me.lblTitle.Text = "Songs by XXXXX"
        Me.lblTitle.Top = 0!
        Me.lblTitle.Width = 1.6875!
        '
        'lblUR
        '
        Me.lblUR.Height = 0.22!
        Me.lblUR.HyperLink = Nothing
        Me.lblUR.Left = 4.49!
        Me.lblUR.Name = "lblUR"
        Me.lblUR.Style = "background-color: White; font-family: Arial; font-size: 12pt; font-weight: bold; " &
    "text-align: right; ddo-char-set: 0"
        Me.lblUR.Text = "lblUR"
        Me.lblUR.Top = 0!
        Me.lblUR.Width = 2.5!
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.ColumnSpacing = 0.1!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtColumn3, Me.txtColumn1, Me.txtColumn2, Me.lineDetail, Me.sHider})
        Me.Detail.Height = 0.563!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'txtColumn3
        '
        Me.txtColumn3.CanShrink = True
        Me.txtColumn3.Height = 0.2!
        Me.txtColumn3.Left = 2.8125!
        Me.txtColumn3.Name = "txtColumn3"
        Me.txtColumn3.Style = "font-family: Arial; font-size: 9pt; ddo-char-set: 0"
        Me.txtColumn3.Text = "txtColumn3"
        Me.txtColumn3.Top = 0!
        Me.txtColumn3.Width = 1.0!
        '
        'txtColumn1
        '
        Me.txtColumn1.CanShrink = True
        Me.txtColumn1.Height = 0.2!
        Me.txtColumn1.Left = 0.625!
        Me.txtColumn1.Name = "txtColumn1"
        Me.txtColumn1.Style = "font-family: Arial; font-size: 9pt; ddo-char-set: 0"
        Me.txtColumn1.Text = "txtColumn1"
        Me.txtColumn1.Top = 0!
        Me.txtColumn1.Width = 1.0!
        '
        'txtColumn2
        '
        Me.txtColumn2.CanShrink = True
        Me.txtColumn2.Height = 0.2!
        Me.txtColumn2.Left = 1.6875!
        Me.txtColumn2.Name = "txtColumn2"
        Me.txtColumn2.Style = "font-family: Arial; font-size: 9pt; ddo-char-set: 0"
        Me.txtColumn2.Text = "txtColumn2"
        Me.txtColumn2.Top = 0!
        Me.txtColumn2.Width = 1.0!
        '
        'lineDetail
        '
        Me.lineDetail.Height = 0!
        Me.lineDetail.Left = 0!
        Me.lineDetail.LineWeight = 2.0!
        Me.lineDetail.Name = "lineDetail"
        Me.lineDetail.Top = 0!
        Me.lineDetail.Width = 7.0!
        Me.lineDetail.X1 = 7.0!
        Me.lineDetail.X2 = 0!
        Me.lineDetail.Y1 = 0!
        Me.lineDetail.Y2 = 0!
        '
        'sHider
        '
        Me.sHider.BackColor = System.Drawing.Color.White
        Me.sHider.Height = 0.2!
        Me.sHider.Left = 0!
        Me.sHider.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sHider.Name = "sHider"
        Me.sHider.RoundingRadius = 9.999999!
        Me.sHider.Top = 0!
        Me.sHider.Width = 0.5625!
        '
        'PageFooter
        '
        Me.PageFooter.CanGrow = False
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblOf, Me.lblDate, Me.lblPage, Me.lblRegisteredTo, Me.lblTotalPages, Me.Label1, Me.linePageFooter})
        Me.PageFooter.Height = 0.1604167!
        Me.PageFooter.Name = "PageFooter"
        '
        'lblOf
        '
        Me.lblOf.Height = 0.14!
        Me.lblOf.HyperLink = Nothing
        Me.lblOf.Left = 3.42!
        Me.lblOf.Name = "lblOf"
        Me.lblOf.Style = "font-family: Arial; font-size: 8pt; text-align: center"
        Me.lblOf.Text = "of"
        Me.lblOf.Top = 0!
        Me.lblOf.Width = 0.14!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.15!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 1.2!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Arial; font-size: 7pt; white-space: nowrap"
        Me.lblDate.Text = "Printed XX/XX/XXXX"
        Me.lblDate.Top = 0!
        Me.lblDate.Width = 1.177084!
        '
        'lblPage
        '
        Me.lblPage.Height = 0.15!
        Me.lblPage.HyperLink = Nothing
        Me.lblPage.Left = 2.687!
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Style = "font-family: Arial; font-size: 8pt; text-align: right"
        Me.lblPage.Text = "Page"
        Me.lblPage.Top = 0!
        Me.lblPage.Width = 0.7!
        '
        'lblRegisteredTo
        '
        Me.lblRegisteredTo.Height = 0.14!
        Me.lblRegisteredTo.HyperLink = Nothing
        Me.lblRegisteredTo.Left = 4.49!
        Me.lblRegisteredTo.MultiLine = False
        Me.lblRegisteredTo.Name = "lblRegisteredTo"
        Me.lblRegisteredTo.Style = "color: DimGray; font-family: Arial; font-size: 6pt; text-align: right; white-spa" &
    "ce: nowrap; ddo-char-set: 0"
        Me.lblRegisteredTo.Text = "NOT REGISTERED"
        Me.lblRegisteredTo.Top = 0!
        Me.lblRegisteredTo.Width = 2.5!
        '
        'lblTotalPages
        '
        Me.lblTotalPages.CanGrow = False
        Me.lblTotalPages.Height = 0.14!
        Me.lblTotalPages.Left = 3.6!
        Me.lblTotalPages.MultiLine = False
        Me.lblTotalPages.Name = "lblTotalPages"
        Me.lblTotalPages.Style = "font-family: Arial; font-size: 8pt; white-space: nowrap"
        Me.lblTotalPages.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.lblTotalPages.Text = "##"
        Me.lblTotalPages.Top = 0!
        Me.lblTotalPages.Width = 0.4375!
        '
        'Label1
        '
        Me.Label1.Height = 0.1416667!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "color: DimGray; font-family: Arial; font-size: 7pt; ddo-char-set: 0"
        Me.Label1.Text = "Song List Generator®"
        Me.Label1.Top = 0!
        Me.Label1.Width = 1.2!
        '
        'linePageFooter
        '
        Me.linePageFooter.Height = 0!
        Me.linePageFooter.Left = 0!
        Me.linePageFooter.LineWeight = 2.0!
        Me.linePageFooter.Name = "linePageFooter"
        Me.linePageFooter.Top = 0!
        Me.linePageFooter.Width = 6.989583!
        Me.linePageFooter.X1 = 6.989583!
        Me.linePageFooter.X2 = 0!
        Me.linePageFooter.Y1 = 0!
        Me.linePageFooter.Y2 = 0!
        '
        'ghLabels
        '
        Me.ghLabels.BackColor = System.Drawing.Color.Black
        Me.ghLabels.CanShrink = True
        Me.ghLabels.ColumnGroupKeepTogether = True
        Me.ghLabels.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtColumnLabel3, Me.txtColumnLabel2, Me.txtColumnLabel1})
        Me.ghLabels.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.FirstDetail
        Me.ghLabels.Height = 0.447!
        Me.ghLabels.Name = "ghLabels"
        Me.ghLabels.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.All
        '
        'txtColumnLabel3
        '
        Me.txtColumnLabel3.CanGrow = False
        Me.txtColumnLabel3.CanShrink = True
        Me.txtColumnLabel3.Height = 0.2!
        Me.txtColumnLabel3.Left = 2.1875!
        Me.txtColumnLabel3.MultiLine = False
        Me.txtColumnLabel3.Name = "txtColumnLabel3"
        Me.txtColumnLabel3.Style = "color: White; font-family: Arial; font-size: 9pt; font-style: italic; font-weight" &
    ": bold; white-space: nowrap; ddo-char-set: 0"
        Me.txtColumnLabel3.Text = "txtColumnLabel3"
        Me.txtColumnLabel3.Top = 0!
        Me.txtColumnLabel3.Width = 1.0!
        '
        'txtColumnLabel2
        '
        Me.txtColumnLabel2.CanGrow = False
        Me.txtColumnLabel2.CanShrink = True
        Me.txtColumnLabel2.Height = 0.2!
        Me.txtColumnLabel2.Left = 1.0625!
        Me.txtColumnLabel2.MultiLine = False
        Me.txtColumnLabel2.Name = "txtColumnLabel2"
        Me.txtColumnLabel2.Style = "color: White; font-family: Arial; font-size: 9pt; font-style: italic; font-weight" &
    ": bold; white-space: nowrap; ddo-char-set: 0"
        Me.txtColumnLabel2.Text = "txtColumnLabel2"
        Me.txtColumnLabel2.Top = 0!
        Me.txtColumnLabel2.Width = 1.0!
        '
        'txtColumnLabel1
        '
        Me.txtColumnLabel1.CanGrow = False
        Me.txtColumnLabel1.CanShrink = True
        Me.txtColumnLabel1.Height = 0.2!
        Me.txtColumnLabel1.Left = 0!
        Me.txtColumnLabel1.MultiLine = False
        Me.txtColumnLabel1.Name = "txtColumnLabel1"
        Me.txtColumnLabel1.Style = "color: White; font-family: Arial; font-size: 9pt; font-style: italic; font-weight" &
    ": bold; white-space: nowrap; ddo-char-set: 0"
        Me.txtColumnLabel1.Text = "txtColumnLabel1"
        Me.txtColumnLabel1.Top = 0!
        Me.txtColumnLabel1.Width = 1.0!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.CanGrow = False
        Me.GroupFooter1.Height = 0!
        Me.GroupFooter1.Name = "GroupFooter1"
        Me.GroupFooter1.Visible = False
        '
        'ghArtist
        '
        Me.ghArtist.CanShrink = True
        Me.ghArtist.ColumnGroupKeepTogether = True
        Me.ghArtist.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtArtist, Me.lineArtist})
        Me.ghArtist.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.FirstDetail
        Me.ghArtist.Height = 0.28125!
        Me.ghArtist.Name = "ghArtist"
        Me.ghArtist.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.All
        '
        'txtArtist
        '
        Me.txtArtist.CanShrink = True
        Me.txtArtist.Height = 0.2!
        Me.txtArtist.Left = 0!
        Me.txtArtist.Name = "txtArtist"
        Me.txtArtist.Style = "background-color: Silver; font-family: Arial; font-size: 9pt; font-style: normal;" &
    " font-weight: bold; vertical-align: middle; ddo-char-set: 0"
        Me.txtArtist.Text = "txtArtist"
        Me.txtArtist.Top = 0!
        Me.txtArtist.Width = 2.938!
        '
        'lineArtist
        '
        Me.lineArtist.Height = 0!
        Me.lineArtist.Left = 0!
        Me.lineArtist.LineWeight = 2.0!
        Me.lineArtist.Name = "lineArtist"
        Me.lineArtist.Top = 0!
        Me.lineArtist.Width = 7.0!
        Me.lineArtist.X1 = 7.0!
        Me.lineArtist.X2 = 0!
        Me.lineArtist.Y1 = 0!
        Me.lineArtist.Y2 = 0!
        '
        'GroupFooter2
        '
        Me.GroupFooter2.CanGrow = False
        Me.GroupFooter2.Height = 0!
        Me.GroupFooter2.Name = "GroupFooter2"
        Me.GroupFooter2.Visible = False
        '
        'arBook
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Left = 0.75!
        Me.PageSettings.Margins.Right = 0.75!
        Me.PageSettings.Margins.Top = 0.75!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.0!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.ghLabels)
        Me.Sections.Add(Me.ghArtist)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter2)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.ShowParameterUI = False
        Me.WatermarkSizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        CType(Me.lblUL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRegisteredTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTotalPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumnLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumnLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumnLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtArtist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents lblUL As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblUR As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ghLabels As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Friend WithEvents ghArtist As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents GroupFooter2 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents txtColumnLabel3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtColumnLabel2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtColumnLabel1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtArtist As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtColumn3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtColumn1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtColumn2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents sHider As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private WithEvents lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblPage As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblRegisteredTo As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents linePageFooter As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblOf As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblTotalPages As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents lineArtist As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents lineDetail As GrapeCity.ActiveReports.SectionReportModel.Line
End Class
