Public Class frmInputSetting
    ''' <summary>
    ''' Empties every value box in both groups.
    ''' </summary>
    Friend Sub ClearItems()
        txtRequest.Text = ""
        txtForm.Text = ""
        txtLabel.Text = ""
        txtFile.Text = ""
        txtInputType.Text = ""
        txtHouseName.Text = ""
        txtAirlineMethod.Text = ""
        txtCheckMAWBNo.Text = ""
        txtCheckHAWBNo.Text = ""
        txtCheckPieces.Text = ""
        txtEnabledPieces.Text = ""
        txtEnabledColor.Text = ""
        txtEnabledDevPieces.Text = ""
        txtEnabledAddInfo.Text = ""
    End Sub

    Private Sub frmInputSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' StartPosition is Manual, so these saved values decide where the window opens; an
        ' off-screen position is not corrected.
        Me.Left = My.Settings.InputSettingLeft
        Me.Top = My.Settings.InputSettingTop
    End Sub

    Private Sub frmInputSetting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.InputSettingLeft = Me.Left
        My.Settings.InputSettingTop = Me.Top
    End Sub

    Private Sub cmdShell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShell.Click
        ' Each printer type pair launches its own program from gobjClApp.LBFolder; any other value
        ' does nothing. Shell returns without waiting for the program. The path is quoted, so a
        ' folder name with spaces is not split.
        Select Case My.Settings.UsePrinterType
            Case App.LabelPrinters.D5500NE, App.LabelPrinters.D5500           'D5500
                Shell("""" & gobjClApp.LBFolder & "\D5500llb.exe""", AppWinStyle.NormalFocus)
            Case App.LabelPrinters.LX760NE, App.LabelPrinters.LX760           'LX760
                Shell("""" & gobjClApp.LBFolder & "\LX760LB.exe""", AppWinStyle.NormalFocus)
            Case App.LabelPrinters.P640LNE, App.LabelPrinters.P640L           'P640
                Shell("""" & gobjClApp.LBFolder & "\P640llbk.exe""", AppWinStyle.NormalFocus)
        End Select
    End Sub
End Class
