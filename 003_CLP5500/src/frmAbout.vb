''' <summary>
''' ヘルプ > バージョン情報。アセンブリ情報から製品名、バージョン、著作権、会社名を表示する。
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            ' For example, an assembly title of X gives the window title "X のバージョン情報".
            Me.Text = .Title & " のバージョン情報"
            lblProductName.Text = .ProductName
            ' Version.ToString gives all four parts, such as 1.2.0.0.
            lblVersion.Text = "バージョン " & .Version.ToString
            lblCopyright.Text = .Copyright
            lblCompanyName.Text = .CompanyName
        End With
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The caller of ShowDialog reads this result after Close ends the modal loop.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
