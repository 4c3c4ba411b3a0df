''' <summary>
''' Shows the product version and licence state, and scrolls a credits block upward through a
''' clipping panel. Load parks the text just below the panel, and the timer, enabled at design time,
''' then raises it one pixel per tick and wraps it back to the bottom once it has fully left the
''' top.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        lblVersion.Text = "Version " & Application.ProductVersion

        If Licensed Then
            lblLicensee.Text = LicensedTo
            lblLicensee.ForeColor = Color.Blue
        Else
            lblLicensee.Text = "Trial Mode"
            lblLicensee.ForeColor = Color.Red
        End If

        'Setup the credit scroller
        txtCredits.Top = panelCredits.Height
        txtCredits.Left = 0
        txtCredits.Width = panelCredits.Width
        txtCredits.Height = 130
        txtCredits.Text = "Developed by Alex Morgan" & vbCrLf & vbCrLf & vbCrLf & "Additional Thanks to:" & vbCrLf & vbCrLf & "Dana Reed" & vbCrLf & "Chris Palmer" & vbCrLf & vbCrLf & "...and all of the KJs who helped to improve this software."


    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Closing raises FormClosed, on which Mono enables the main window again; disposing also
        ' disposes the timer held in its component container.
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub hlLSwebsite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles hlLSwebsite.LinkClicked
        Shell("cmd /C start http://www.Calletix.com", AppWinStyle.Hide)
    End Sub

    Private Sub timerCreditScroll_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerCreditScroll.Tick
        ' With Height 130 and the designer's panel height of 127, the text wraps when Top reaches
        ' -131: it is reset to 127, and the next line makes it 126.
        If txtCredits.Top < 0 - txtCredits.Height Then txtCredits.Top = panelCredits.Height
        txtCredits.Top -= 1
        Application.DoEvents()

    End Sub
End Class
