''' <summary>
''' Lets the user choose the grid body and error-cell colors; the two picture boxes hold the pending
''' choices until OK copies them into My.Settings.
''' </summary>
Public Class frmColor

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        '設定保存
        My.Settings.ColorBody = pctGrid.BackColor
        My.Settings.ColorErrorCell = pctErrorCell.BackColor

        '更新したいのでダイアログOK
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmColor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '設定からすでに保存されている色を取得
        pctGrid.BackColor = My.Settings.ColorBody
        pctErrorCell.BackColor = My.Settings.ColorErrorCell

    End Sub

    Private Sub cmdGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrid.Click

        Dim dlg As New ColorDialog()
        With dlg
            ' The picker starts from the saved setting, not the swatch, so a second pick before OK
            ' starts from the stored color again.
            .Color = My.Settings.ColorBody
            If .ShowDialog() = DialogResult.OK Then
                pctGrid.BackColor = .Color
            End If
        End With

    End Sub

    Private Sub cmdErrorCell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdErrorCell.Click

        Dim dlg As New ColorDialog()
        With dlg
            .Color = My.Settings.ColorErrorCell
            If .ShowDialog() = DialogResult.OK Then
                pctErrorCell.BackColor = .Color
            End If
        End With

    End Sub
End Class
