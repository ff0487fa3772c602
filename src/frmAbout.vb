Imports System.ComponentModel

Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Change the form's labels.
        lblVersion.Text = "version " & Application.ProductVersion

        ' Both branches overwrite the designer's placeholder text, so the label never shows it
        ' once the form has loaded.
        If Licensed Then
            lblLicensee.Text = LicensedTo
            lblLicensee.ForeColor = System.Drawing.Color.DarkBlue
        Else
            lblLicensee.Text = "Trial Mode"
            lblLicensee.ForeColor = System.Drawing.Color.Red

        End If

        ' Setup the credit panel
        lblCredits.Top = panelCredits.Height
        lblCredits.Left = 0
        ' Spanning the full panel width lets TopCenter alignment centre each credit line; the
        ' label starts just below the panel's visible area.
        lblCredits.Width = panelCredits.Width
        lblCredits.Height = 377

        lblCredits.Text = _
"©Copyright Calletix" & vbNewLine & vbNewLine & _
"Developed by Sam Porter" & vbNewLine & vbNewLine & vbNewLine & _
"Additional thanks to" & vbNewLine & vbNewLine & _
"Chris Doe" & vbNewLine & _
"Pat Rivers" & vbNewLine & _
"Jordan Hale" & vbNewLine & _
vbNewLine & vbNewLine & _
"Portions of this software under third party copyrights:" & vbNewLine & vbNewLine & _
"ActiveReports® reporting engine" & vbNewLine & _
"©Copyright GrapeCity, inc." & vbNewLine & vbNewLine & _
".Net Advantage® components" & vbNewLine & _
"©Copyright Infragistics, Inc." & vbNewLine & vbNewLine & _
"Microsoft® .Net Framework" & vbNewLine & _
"©Copyright Microsoft® Corporation" & vbNewLine & vbNewLine & _
"Xceed® Zip Engine" & vbNewLine & _
"©Copyright Xceed Software Inc."

    End Sub

    Private Sub hlLSwebsite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles hlLSwebsite.LinkClicked
        OpenInDesktop("http://www.Calletix.example")
    End Sub

    Private Sub timerCreditScroll_Tick(sender As Object, e As EventArgs) Handles timerCreditScroll.Tick


        ' With the panel at 249 and the label at 377 high, Top runs from 248 down to -378, then
        ' resets, giving a 627-tick loop of about 28 seconds at 44 ms per tick.
        If lblCredits.Top < (0 - lblCredits.Height) Then lblCredits.Top = panelCredits.Height
        lblCredits.Top -= 1
        ' Processes pending window messages, including paints, so each one-pixel move is redrawn.
        Application.DoEvents()
    End Sub



    Private Sub frmAbout_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' The designer enables the timer at creation, so it must be stopped here to end the ticks.
        timerCreditScroll.Enabled = False


    End Sub
End Class
