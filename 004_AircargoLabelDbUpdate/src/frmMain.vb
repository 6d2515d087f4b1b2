Option Strict On

Imports System.Data.OleDb

Public Class frmMain

    ''' <summary>
    ''' Checks the folder and LabelP.mdb, alters both label tables in LabelP.mdb, then repeats the
    ''' same ALTERs on lblSAVE.mdb.
    ''' </summary>
    Private Sub cmdCommit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCommit.Click

        Dim cmd As OleDbCommand
        Dim dbConn As OleDbConnection
        Dim strFolder As String
        Dim strDbFileName As String
        Dim strSaveFileName As String
        Dim strSQL1 As String
        Dim strSQL2 As String
        Dim constr As String
        Dim dbConn2 As OleDbConnection
        Dim constr2 As String

        strFolder = txtFolder.Text
        strDbFileName = strFolder & "\LabelP.mdb"
        strSaveFileName = strFolder & "\lblSAVE.mdb"

        '指定フォルダーがあるか？
        If System.IO.Directory.Exists(strFolder) = False Then
            MessageBox.Show("指定したフォルダーが見つかりません。", _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'データーベースファイルがあるか？
        If System.IO.File.Exists(strDbFileName) = False Then
            MessageBox.Show("指定したフォルダーにデータベースファイルが見つかりません。", _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'プロバイダーOLEDBが有効かどうか？
        Dim checkDB As OleDbConnection
        Try
            checkDB = New OleDbConnection
        Catch ex As Exception
            MessageBox.Show("OLE Error データベースファイルを開くことができません。" & vbCrLf & _
                            "PCを再起動して、再度実行してください。", _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        dbConn = New OleDbConnection
        dbConn2 = New OleDbConnection

        'ラベルファイルに格納位置を書き込み
        'hwb / piece no を SaveFileに発生させる
        strSQL1 = "ALTER TABLE MST_コンビラベル " & _
                  "ADD COLUMN bar前付加7 TEXT(1) , COLUMN bar後付加7 TEXT(1) , COLUMN bar付加順7 Integer"
        ' The house-label table gets the same three columns as the combined-label table plus
        ' barNo7.
        strSQL2 = "ALTER TABLE MST_ハウスラベル " & _
                  "ADD COLUMN bar前付加7 TEXT(1) , COLUMN bar後付加7 TEXT(1) , COLUMN bar付加順7 Integer , COLUMN barNo7 Integer"

        ' Quoting Data Source lets folder paths containing spaces or semicolons pass through the
        ' connection string.
        constr = "Provider=""Microsoft.Jet.OLEDB.4.0"";" & _
                            "Data Source=""" & strDbFileName & """;"
        constr2 = "Provider=""Microsoft.Jet.OLEDB.4.0"";" & _
                   "Data Source=""" & strSaveFileName & """;"
        '接続LabelP
        Try
            dbConn.ConnectionString = constr
            dbConn.Open()
        Catch ex As Exception
            MessageBox.Show("データベースファイルを開くことができません。" & vbCrLf & _
                            "PCを再起動して、再度実行してください。", _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' A failure of the first ALTER is taken to mean the columns already exist, so the run
        ' stops here and the save file is never touched.
        Try
            cmd = New OleDbCommand(strSQL1, dbConn)
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            'このPCのデータベースは既に構成が変更されています。
            MessageBox.Show("このPCのデータベースは既に構成が変更されています。", _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Information)
            dbConn.Close()
            Exit Sub
        End Try

        ' The combined-label table is already altered by now; any failure here closes the
        ' connection and exits without a message.
        Try
            cmd = New OleDbCommand(strSQL2, dbConn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            dbConn.Close()
            Exit Sub
        End Try

        ' Both ALTERs on LabelP finish and its connection is closed before the save file is
        ' opened.
        dbConn.Close()

        '接続SaveFile
        Try
            dbConn2.ConnectionString = constr2
            dbConn2.Open()
        Catch ex As OleDbException
            MessageBox.Show("データベースの構成の変更が完了しました。", _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Information)
            Exit Sub
        End Try

        ' Failures on the save file also end with the completion message, since the main database
        ' has already been altered.
        Try
            cmd = New OleDbCommand(strSQL1, dbConn2)
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            MessageBox.Show("データベースの構成の変更が完了しました。", _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Information)
            dbConn2.Close()
            Exit Sub
        End Try

        Try
            cmd = New OleDbCommand(strSQL2, dbConn2)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("データベースの構成の変更が完了しました。", _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Information)
            dbConn2.Close()
            Exit Sub
        End Try

        dbConn2.Close()

        MessageBox.Show("データベースの構成の変更が完了しました。", _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Information)
    End Sub
End Class
