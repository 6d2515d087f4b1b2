''' <summary>
''' Options dialog that closes with OK or Cancel as its DialogResult and lets the user pick the
''' folder where the air cargo label software is installed.
''' </summary>
Public Class frmOptions

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdD5500Path_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdD5500Path.Click
        With New FolderBrowserDialog()
            .Description = "航空貨物ラベル作成ソフトがインストールされているフォルダを指定してください。" & vbCrLf & _
                                      "通常 C:\D5500LB フォルダ、もしくは D:\D5500LB フォルダです。"
            .ShowNewFolderButton = False
            ' Browsing starts at the path already in the text box, so picking again begins from
            ' the current setting.
            .SelectedPath = txtD5500lbPath.Text
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A folder is accepted if it contains either D5500llb.exe or LX760LB.exe.
                If IO.File.Exists(.SelectedPath & "\D5500llb.exe") _
                    Or IO.File.Exists(.SelectedPath & "\LX760LB.exe") Then
                    txtD5500lbPath.Text = .SelectedPath
                Else
                    ' The text box keeps its previous value after a rejected folder or a cancelled
                    ' browse.
                    MsgBox("航空貨物ラベル作成ソフトのコンポーネントである D5500llb.exe が見つかりません。", _
                           vbExclamation, Application.ProductName)
                End If
            End If
        End With
    End Sub
End Class
