''' <summary>
''' 書式 > フォント。OK で選んだフォントと文字色を My.Settings に保存し、frmMain がそれを読んで適用する。
''' </summary>
Public Class frmFont

    ''' <summary>
    ''' My.Forms の同じインスタンスが再表示されるので、表示のたびに保存値から見本を作り直す。
    ''' </summary>
    Private Sub frmFont_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The samples are refilled only when the form is shown, not when it is hidden. Because of
        ' this, changes dropped by Cancel are discarded the next time the form opens.
        If Me.Visible Then
            lblToolStripSample.Font = My.Settings.ToolStripFont
            lblToolStripSample.ForeColor = My.Settings.ToolStripForeColor
            ' The tab sample sets only a font, since cmdTab opens the dialog without the colour
            ' list.
            lblTabSample.Font = My.Settings.TabFont
            lblFreightDataSample.Font = My.Settings.FreightDataFont
            lblFreightDataSample.ForeColor = My.Settings.FreightDataForeColor
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        '設定保存
        My.Settings.ToolStripFont = lblToolStripSample.Font
        ' Each sample's font and colour is copied back to My.Settings here. Until OK, the samples
        ' alone hold the user's choices.
        My.Settings.ToolStripForeColor = lblToolStripSample.ForeColor
        My.Settings.TabFont = lblTabSample.Font
        My.Settings.FreightDataFont = lblFreightDataSample.Font
        My.Settings.FreightDataForeColor = lblFreightDataSample.ForeColor

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' My.Settings stays as it was. The edited samples are overwritten from the settings when
        ' the form is next shown.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToolStrip.Click
        ChangeFont(lblToolStripSample, True)
    End Sub

    Private Sub cmdTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTab.Click
        ' False hides the colour choice, so the tab sample's ForeColor is never changed.
        ChangeFont(lblTabSample, False)
    End Sub

    Private Sub cmdFreightData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFreightData.Click
        ChangeFont(lblFreightDataSample, True)
    End Sub

    ''' <summary>
    ''' 見本のフォント（と文字色）を FontDialog で変更する。保存は OK まで行わない。
    ''' </summary>
    Private Sub ChangeFont(ByVal Sample As Label, ByVal EnabledColor As Boolean)
        Dim dlg As New FontDialog()
        With dlg
            .Font = Sample.Font
            ' Color is preloaded even when ShowColor is False. It is copied back to the sample
            ' only when EnabledColor is True.
            .ShowColor = EnabledColor
            .Color = Sample.ForeColor
            ' A cancelled font dialog leaves the sample untouched.
            If .ShowDialog() = DialogResult.OK Then
                Sample.Font = .Font
                If EnabledColor Then Sample.ForeColor = .Color
            End If
        End With
    End Sub

End Class
