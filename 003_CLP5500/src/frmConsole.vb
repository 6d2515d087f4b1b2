' A console dialog that sends typed command text to a printer picked from a list, by one of two
' routes. Choice 0 in cmbObject hands the text to gobjClApp; any other choice prints it as a
' one-page .NET PrintDocument, with the text drawn by the PrintPage handler from mstrCommand. Load
' restores the saved window bounds and fills the printer list, and FormClosed stores the bounds
' again.
Imports System.Drawing.Printing

Public Class frmConsole

    '//      Console
    Private mstrCommand As String                                '//　出力する識別用文字

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' objPD is only created on the PrintDocument route, so mstrCommand must be set before
        ' Print because the PrintPage handler reads it.
        Dim objPD As PrintDocument

        mstrCommand = ""                                                                    '//　初期化
        If cmbObject.SelectedIndex = 0 Then
            '//　Printer オブジェクト
            If gobjClApp.SetOutputPrinter(cmbPrinter.Text) = False Then Exit Sub            '//　出力するプリンタを選択する。
            gobjClApp.PrintText(txtCommand.Text)                                            '//　コマンドをプリンタに送信する。
            ' PrintText runs only after SetOutputPrinter succeeds, and PrintEnd runs after it.
            gobjClApp.PrintEnd()                                                            '//　印刷を完了する。
        Else
            '//　.NET Framework のプリンタオブジェクト

            '//　PrintDocument オブジェクトを作成する。
            objPD = New PrintDocument

            '//　PrintPageイベントの処理関数の呼び出し
            AddHandler objPD.PrintPage, AddressOf PrintDoc_PrintPage

            '//　出力するコマンドを設定する。
            mstrCommand = txtCommand.Text

            '//　出力するプリンタを選択する
            objPD.PrinterSettings.PrinterName = cmbPrinter.Text

            '//　印刷する。
            objPD.Print()
        End If

    End Sub

    '//
    '//  印字データの作成処理
    '//

    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' The command is drawn in 9-point Arial at the page's top-left corner; text beyond the
        ' page is not continued.
        Dim objFont As Font

        '//  Font オブジェクトを生成する
        objFont = New Font("Arial", 9)

        '//  出力するコマンドを描画する
        e.Graphics.DrawString(mstrCommand, objFont, Brushes.Black, 0.0!, 0.0!)
        objFont.Dispose()

        ' This ends the job after this single page.
        e.HasMorePages = False

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        '//　コンソールの表示を終了する。
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ' The caller gets Cancel as the dialog result.
        Me.Close()

    End Sub

    Private Sub frmConsole_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ウィンドウの位置とサイズを復元する
        With Me
            ' These values are the ones FormClosed saved.
            .Left = My.Settings.ConsoleWindowLeft
            .Top = My.Settings.ConsoleWindowTop
            .Width = My.Settings.ConsoleWindowWidth
            .Height = My.Settings.ConsoleWindowHeight
        End With

        SetOutputPrinterList()                                                                              '//　出力プリンタの一覧を作成する。
        ' Index 0 makes the gobjClApp route the default.
        cmbObject.SelectedIndex = 0                                                                         '//　出力コマンドの選択
    End Sub

    Private Sub frmConsole_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'ウィンドウの位置とサイズを記憶する
        With Me
            My.Settings.ConsoleWindowLeft = .Left
            My.Settings.ConsoleWindowTop = .Top
            My.Settings.ConsoleWindowWidth = .Width
            My.Settings.ConsoleWindowHeight = .Height
        End With
    End Sub

    Private Sub SetOutputPrinterList()

        Dim intPLoop As Integer             '//  Index
        With cmbPrinter                                                                         '//  コンボボックス
            ' Names are added in gobjPrinterInfo order, and OK uses the combo's Text as the
            ' printer name.
            For intPLoop = 0 To gobjPrinterInfo.Length - 1                                      '//  プリンタの数だけ繰り返し
                .Items.Add(gobjPrinterInfo(intPLoop).PrinterName)                               '//  プリンタ名
            Next intPLoop
        End With

    End Sub

End Class
