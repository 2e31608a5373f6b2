''' <summary>
''' The About window: the program's title, version and copyright, read from the assembly's
''' attributes. It is an ordinary MDI child opened from Help > About, not the application's
''' splash screen.
''' </summary>
Public Class frmSplashScreen

    Private Sub frmSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = My.Application.Info.Title
        ' The same format as the version on frmLogin, for example "Version 1.0".
        lblVersion.Text = String.Format("Version {0}.{1:0}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
