' Adds new barcode-related columns to two label tables in a Jet database inside a folder the user
' types, then makes the same change to a second database file in that folder. One click handler
' does all of it in order: it checks the folder and the main file, opens the main file, runs both
' ALTER statements and closes it, then opens the save file and runs them again. Exception filters
' call HasColumn to tell an ALTER that failed because its columns already exist from one that
' truly failed. A flag carried through all four ALTERs picks the closing message.
Option Strict On

Imports System.Data.OleDb

Public Class frmMain

    ''' <summary>
    ''' The handler stops at the first real failure and shows a message. ALTERs already done on the
    ''' main file stay in place, and a later click carries on because columns that are already there
    ''' are passed over.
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
        ' blnAltered starts False and becomes True once any of the four ALTERs succeeds. On an old
        ' file all four succeed and the completion message is shown. On a second run all four fail
        ' with their columns present, the flag stays False, and the "already changed" message is
        ' shown.
        Dim blnAltered As Boolean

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
            ' Only creating a connection object is tried here. Whether the file can actually be
            ' opened is tested later, when dbConn is opened.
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
        ' The house label table gets the same three columns as the combi label table plus a
        ' fourth, barNo7.
        strSQL2 = "ALTER TABLE MST_ハウスラベル " & _
                  "ADD COLUMN bar前付加7 TEXT(1) , COLUMN bar後付加7 TEXT(1) , COLUMN bar付加順7 Integer , COLUMN barNo7 Integer"

        ' Each path is wrapped in doubled quotes so that a folder name with spaces stays a single
        ' Data Source value.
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

        ' An ALTER that fails because its columns are already there was done by an earlier run
        ' and is passed over, so a run that stopped half-way is finished by the next one. Any
        ' other failure is shown and ends the run.
        Try
            cmd = New OleDbCommand(strSQL1, dbConn)
            cmd.ExecuteNonQuery()
            blnAltered = True
        Catch ex As OleDbException When HasColumn(dbConn, "MST_コンビラベル", "bar付加順7")
        Catch ex As OleDbException
            MessageBox.Show("データベースの構成を変更できませんでした。" & vbCrLf & ex.Message, _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Exclamation)
            dbConn.Close()
            Exit Sub
        End Try

        Try
            cmd = New OleDbCommand(strSQL2, dbConn)
            cmd.ExecuteNonQuery()
            blnAltered = True
        Catch ex As OleDbException When HasColumn(dbConn, "MST_ハウスラベル", "barNo7")
        Catch ex As Exception
            MessageBox.Show("データベースの構成を変更できませんでした。" & vbCrLf & ex.Message, _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Exclamation)
            dbConn.Close()
            Exit Sub
        End Try

        ' The main file is closed before the save file is opened. The two files are changed one
        ' after the other, with no transaction shared between them.
        dbConn.Close()

        '接続SaveFile
        Try
            dbConn2.ConnectionString = constr2
            dbConn2.Open()
        Catch ex As OleDbException
            MessageBox.Show(If(blnAltered, "データベースの構成の変更が完了しました。", "このPCのデータベースは既に構成が変更されています。"), _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Information)
            Exit Sub
        End Try

        ' The save file's ALTERs are taken as the main database's are.
        Try
            cmd = New OleDbCommand(strSQL1, dbConn2)
            cmd.ExecuteNonQuery()
            blnAltered = True
        Catch ex As OleDbException When HasColumn(dbConn2, "MST_コンビラベル", "bar付加順7")
        Catch ex As OleDbException
            MessageBox.Show("データベースの構成を変更できませんでした。" & vbCrLf & ex.Message, _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Exclamation)
            dbConn2.Close()
            Exit Sub
        End Try

        Try
            cmd = New OleDbCommand(strSQL2, dbConn2)
            cmd.ExecuteNonQuery()
            blnAltered = True
        Catch ex As OleDbException When HasColumn(dbConn2, "MST_ハウスラベル", "barNo7")
        Catch ex As Exception
            MessageBox.Show("データベースの構成を変更できませんでした。" & vbCrLf & ex.Message, _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Exclamation)
            dbConn2.Close()
            Exit Sub
        End Try

        dbConn2.Close()

        ' The database is told to be updated before only when every table already had its columns.
        MessageBox.Show(If(blnAltered, "データベースの構成の変更が完了しました。", "このPCのデータベースは既に構成が変更されています。"), _
                    "航空貨物ラベル作成 for LX-D5500 データベースファイルアップデートツール", _
                     MessageBoxButtons.OK, _
                     MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' True when the table already has the column, as after an earlier run of its ALTER.
    ''' </summary>
    Private Function HasColumn(ByVal dbConn As OleDbConnection, ByVal strTable As String, ByVal strColumn As String) As Boolean
        Try
            ' WHERE 1 = 0 matches no rows, so the query succeeds or fails only on whether the
            ' table and column names resolve, and no data is read. Any OleDbException, including
            ' one for a missing table, returns False, and the caller then shows its error message.
            Dim cmd As New OleDbCommand("SELECT " & strColumn & " FROM " & strTable & " WHERE 1 = 0", dbConn)
            cmd.ExecuteReader().Close()
            Return True
        Catch ex As OleDbException
            Return False
        End Try
    End Function
End Class
