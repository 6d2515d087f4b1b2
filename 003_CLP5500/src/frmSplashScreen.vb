''' <summary>
''' 起動中に表示するスプラッシュ画面。frmMain_Load が lblProgress に処理中の内容を書く。
''' </summary>
Public Class frmSplashScreen

    ''' <summary>
    ''' Fills the title and version labels from the assembly information before the splash screen
    ''' appears.
    ''' </summary>
    Private Sub frmSplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = My.Application.Info.Title
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

End Class
