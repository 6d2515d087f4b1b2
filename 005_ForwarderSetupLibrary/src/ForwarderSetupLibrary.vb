''' <summary>
''' Registers one forwarder's label configuration in the label settings Access database and installs
''' its form files. SetForwarderName is the entry point. It checks the forwarder object held in
''' mobjForwarder and opens a Jet OLE DB connection to the database path taken from the passed App
''' object, not from this class's own folder properties. It asks before overwriting an existing
''' forwarder code, then runs one writer per table inside a single transaction; each writer deletes
''' the forwarder's old rows and inserts rows built from the PrintSetting array. Every statement is
''' assembled as text with values passed through SqlText and runs through UpdateTable, whose False
''' result stops the chain and leads to a rollback. The LBFolder setter validates the label common
''' folder, and the Logo, Form and database paths are derived from it.
''' </summary>
Public Class ForwarderSetupLibrary
    Private mstrPrinterType As String                                           ' プリンタ名
    Private mcnLabelP As New System.Data.OleDb.OleDbConnection                  ' ラベルプロジェクトのMSACCES2000データベースオブジェクト
    ''' <summary>
    ''' Created with the instance, so SetForwarderName can run before the Forwarder property is
    ''' assigned. Its Code, Name and PrintSetting array supply every value written to the database
    ''' and every prompt shown to the user.
    ''' </summary>
    Private mobjForwarder As New CALPSLibrary.Forwarder
    Private mstrDriverFile As String                                            ' バーコード印字用ドライバファイル
    ''' <summary>
    ''' Base folder checked by the LBFolder setter. The LogoFolder, FormFolder and LabelP getters
    ''' rebuild their paths from it on every read, so the three derived fields below follow it.
    ''' </summary>
    Private mstrLBFolder As String                                              ' ラベル共通データフォルダ
    Private mstrLogoFolder As String                                            ' ロゴデータフォルダ
    Private mstrFormFolder As String                                            ' フォームファイル格納フォルダパス
    Private mstrLabelP As String                                                ' ラベル設定データベースログインパスワード

    ''' <summary>
    ''' フォワーダファイル内容を LabelP データベースに更新するメソッド
    ''' </summary>
    ''' <param name="objClApp">初期設定データを格納するCALPS.App クラス</param>
    ''' <param name="ForwarderFilePath">フォワーダファイルパス</param>
    ''' <returns>処理結果 Integer
    '''         1 : 正常終了
    '''         2 : データベース更新失敗
    '''         3 : ユーザ操作に依る中断
    '''         4 : フォワーダオブジェクトなし
    '''         5 : 動作環境違反（プリンタの機種違い）</returns>
    ''' <remarks></remarks>
    Public Function SetForwarderName(ByVal objClApp As CALPSLibrary.App, ByVal ForwarderFilePath As String) As Integer
        Dim ClApp As CALPSLibrary.App                       ' ユーティリティクラス
        Dim Cn As New OleDb.OleDbConnection                 ' SQLコネクションオブジェクト
        ' Started only after the overwrite prompt, so a Cancel never leaves an open transaction
        ' behind.
        Dim Tran As System.Data.OleDb.OleDbTransaction      ' データベーストランザクションオブジェクト
        ' Update carries success from one step to the next. Update2 tells UpdateMstForwarder
        ' whether to UPDATE an existing row or INSERT a new one.
        Dim Update As Boolean, Update2 As Boolean           ' 更新フラグ

        ' Separate App instance used only for the kana width conversion in the overwrite prompt.
        ' The checks that follow read the forwarder object's own printer type, not this class's
        ' PrinterType property. A missing type and any type other than the single accepted model
        ' string both return 5 before the database is opened.
        ClApp = New CALPSLibrary.App

        ' フォワーダオブジェクトの存在をチェックする
        If mobjForwarder Is Nothing Then Return 4

        ' フォワーダオブジェクト PrinterType プロパティをチェックする
        If mobjForwarder.PrinterType Is Nothing Then Return 5

        ' フォワーダオブジェクト PrinterType プロパティと動作環境の整合をチェックする
        If mobjForwarder.PrinterType <> "Canon LX-D5500" Then Return 5

        ' データベース接続
        Cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & objClApp.LabelP
        ' Open sits outside the Try, so a missing or locked database file raises an exception to
        ' the caller instead of returning one of the integer codes. The Finally that closes the
        ' connection is not reached in that case.
        Cn.Open()

        ' ExistForwarder swallows its own errors, so a failed lookup reads as "not registered" and
        ' the insert path is taken. The lookup runs on the bare connection because the transaction
        ' begins only after the user has answered.
        Try
            ' 既に同じフォワーダーが存在するときは上書きするか確認する
            If Me.ExistForwarder(Cn, mobjForwarder.Code) Then
                ' Cancelling returns 3 before any transaction exists, so nothing has been written.
                ' The Finally still closes the connection. The name is shown with half-width kana
                ' widened by the separate App instance.
                If MsgBox("既に " & mobjForwarder.Code & " : " & ClApp.KanaNarrowToKanaWide(mobjForwarder.Name) & " は登録されています。" & ControlChars.CrLf & ControlChars.CrLf & _
                          "上書きしてよろしいですか?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Return 3
                ' Overwrite confirmed: Update2 True makes UpdateMstForwarder change only the name
                ' of the existing code row. All the other writers delete before inserting, so they
                ' behave the same in both modes.
                Update = True
                Update2 = True
            Else
                ' New code: Update2 False makes UpdateMstForwarder insert the code and name as a
                ' new row.
                Update = True
                Update2 = False
            End If

            ' トランザクション開始
            Tran = Cn.BeginTransaction()

            ' MST_フォワーダテーブル更新処理
            If Update Then Update = Me.UpdateMstForwarder(Cn, Tran, Update2)

            ' MST_フォーム, MST_フォワーダ使用ラベルテーブル更新処理
            If Update Then Update = Me.UpdateMstFormForwarderLabel(Cn, Tran)

            ' MST_コンビラベルテーブル更新処理
            If Update Then Update = Me.UpdateMstCombiLabel(Cn, Tran)

            ' MST_マスタラベルテーブル更新処理
            If Update Then Update = Me.UpdateMstMasterLabel(Cn, Tran)

            ' MST_ハウスラベルテーブル更新処理
            If Update Then Update = Me.UpdateMstHouseLabel(Cn, Tran)

            ' MST_ケースラベルテーブル更新処理
            If Update Then Update = Me.UpdateMstCasemarkLabel(Cn, Tran)

            ' MST_バーコードラベルテーブル更新処理
            If Update Then Update = Me.UpdateMstBarcodeLabel(Cn, Tran)

            ' フォームファイルコピー処理
            If Update Then Update = Me.CopyFormFiles(objClApp.FormFolder, ForwarderFilePath)

            ' Update is True here only if all seven table writers and the file copy succeeded.
            ' Each step runs only while Update is still True, so the first step that returns False
            ' skips every later step.
            If Update Then
                ' Makes the deletes and inserts of every table permanent at once. Result 1 is
                ' returned.
                Tran.Commit()
                SetForwarderName = 1
            Else
                ' Any writer or copy failure undoes every table change, leaving the previous rows
                ' for this forwarder intact. Form files that CopyFormFiles already moved or copied
                ' are outside the transaction.
                Tran.Rollback()
                SetForwarderName = 2
            End If
        Finally
            ' Runs on every exit from the Try, including the Cancel return and exceptions thrown
            ' by the writers.
            Cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' 既に同じフォワーダーコードが登録されているか否かを調べる関数
    ''' </summary>
    ''' <param name="Cn">コネクションオブジェクト</param>
    ''' <param name="ForwarderCode">フォワーダーコード</param>
    ''' <returns>true : 存在した / false : 存在しなかった</returns>
    ''' <remarks></remarks>
    Private Function ExistForwarder(ByVal Cn As System.Data.OleDb.OleDbConnection, ByVal ForwarderCode As String) As Boolean
        Dim strSQL As String                                ' SQL文

        ' SQL文の組立
        strSQL = "SELECT コード "
        strSQL = strSQL & "FROM MST_フォワーダ "
        strSQL = strSQL & "WHERE コード = '" & SqlText(ForwarderCode) & "'"

        ' SearchTable only reports whether any row came back. It returns False on any error.
        Return SearchTable(Cn, strSQL)

    End Function

    ''' <summary>
    ''' MST_フォワーダテーブルを更新するメソッド
    ''' </summary>
    ''' <param name="Cn">コネクションオブジェクト</param>
    ''' <param name="UpdateMode">true : 更新モード / false : 登録モード</param>
    ''' <returns>true : 成功 / false : 失敗</returns>
    ''' <remarks></remarks>
    Private Function UpdateMstForwarder(ByVal Cn As System.Data.OleDb.OleDbConnection, _
                                        ByVal Trans As System.Data.OleDb.OleDbTransaction, _
                                        ByVal UpdateMode As Boolean) As Boolean
        Dim strSQL As String

        ' UpdateMode is True only when ExistForwarder found the code. In that case only the name
        ' changes and the code stays the key of the row.
        If UpdateMode Then
            strSQL = "UPDATE MST_フォワーダ "
            strSQL = strSQL & "SET 名称 = '" & SqlText(mobjForwarder.Name) & "' "
            strSQL = strSQL & "WHERE コード = '" & SqlText(mobjForwarder.Code) & "'"
        Else
            strSQL = "INSERT INTO MST_フォワーダ (コード, 名称) "
            strSQL = strSQL & "VALUES ('" & SqlText(mobjForwarder.Code) & "', '" & SqlText(mobjForwarder.Name) & "')"
        End If

        ' The result feeds SetForwarderName's chain. False here means no later table is touched
        ' and the transaction is rolled back.
        Return Me.UpdateTable(Cn, Trans, strSQL)

    End Function

    ''' <summary>
    ''' MST_フォーム, MST_フォワーダ使用ラベルテーブルを更新するメソッド
    ''' </summary>
    ''' <param name="Cn">コネクションオブジェクト</param>
    ''' <returns>true : 成功 / false : 失敗</returns>
    ''' <remarks></remarks>
    Private Function UpdateMstFormForwarderLabel(ByVal Cn As System.Data.OleDb.OleDbConnection, ByVal Trans As System.Data.OleDb.OleDbTransaction) As Boolean
        ' buf(0) builds the MST_フォーム statement, which holds form file names. buf(1) builds the
        ' MST_フォワーダ使用ラベル statement, which holds label sub type codes. Both are built in lockstep
        ' so their columns line up.
        Dim buf(1) As String

        ' フォームファイル ArrayList オブジェクト定義
        Dim arrCombiLabelFile As ArrayList, arrMasterLabelFile As ArrayList, arrHouseLabelFile As ArrayList
        Dim arrCasemarkLabelFile As ArrayList, arrBarcodeLabelFile As ArrayList

        ' ラベルサイズコード ArrayList オブジェクト定義
        Dim arrCombiLabelSize As ArrayList, arrMasterLabelSize As ArrayList, arrHouseLabelSize As ArrayList
        Dim arrCasemarkLabelSize As ArrayList, arrBarcodeLabelSize As ArrayList

        ' Loop カウンタ
        Dim i As Integer

        ' 関連テーブルレコード削除処理
        buf(0) = "DELETE "
        buf(0) = buf(0) & "FROM MST_フォーム "
        buf(0) = buf(0) & "WHERE フォワーダコード = '" & SqlText(mobjForwarder.Code) & "'"
        ' Old rows for this forwarder are removed first so the single-row inserts below replace
        ' them. A delete that matches no rows still counts as success in UpdateTable.
        If Not Me.UpdateTable(Cn, Trans, buf(0)) Then Return False
        buf(1) = "DELETE "
        buf(1) = buf(1) & "FROM MST_フォワーダ使用ラベル "
        buf(1) = buf(1) & "WHERE フォワーダコード = '" & SqlText(mobjForwarder.Code) & "'"
        If Not Me.UpdateTable(Cn, Trans, buf(1)) Then Return False

        ' ArrayList オブジェクトの生成
        arrCombiLabelFile = New ArrayList
        arrMasterLabelFile = New ArrayList
        arrHouseLabelFile = New ArrayList
        arrCasemarkLabelFile = New ArrayList
        arrBarcodeLabelFile = New ArrayList
        ' Each size list holds LabelSubType values parallel to its file list. Index i of a file
        ' list and of its size list therefore come from the same PrintSetting.
        arrCombiLabelSize = New ArrayList
        arrMasterLabelSize = New ArrayList
        arrHouseLabelSize = New ArrayList
        arrCasemarkLabelSize = New ArrayList
        arrBarcodeLabelSize = New ArrayList

        ' フォワーダーの使用するフォームファイル一覧と、それに伴うラベルタイプコードを変数配列に代入
        Dim objPrintSetting As CALPSLibrary.PrintSetting
        ' Settings are sorted by LabelMainType 1 to 5 in array order. Any other value is skipped
        ' and gets no column in either table.
        For i = 0 To mobjForwarder.PrintSetting.Length - 1                                                          ' MODIFY 2008.06.19
            objPrintSetting = mobjForwarder.PrintSetting(i)
            Select Case objPrintSetting.LabelMainType
                Case 1                                                                                          ' コンビラベルの場合
                    arrCombiLabelFile.Add(objPrintSetting.File)
                    arrCombiLabelSize.Add(objPrintSetting.LabelSubType)
                Case 2                                                                                          ' マスターラベルの場合
                    arrMasterLabelFile.Add(objPrintSetting.File)
                    arrMasterLabelSize.Add(objPrintSetting.LabelSubType)
                Case 3                                                                                          ' ハウスラベルの場合
                    arrHouseLabelFile.Add(objPrintSetting.File)
                    arrHouseLabelSize.Add(objPrintSetting.LabelSubType)
                Case 4                                                                                          ' ケースラベルの場合
                    arrCasemarkLabelFile.Add(objPrintSetting.File)
                    arrCasemarkLabelSize.Add(objPrintSetting.LabelSubType)
                Case 5                                                                                          ' バーコードラベルの場合
                    arrBarcodeLabelFile.Add(objPrintSetting.File)
                    arrBarcodeLabelSize.Add(objPrintSetting.LabelSubType)
            End Select
        Next

        ' SQL文の組立
        buf(0) = "INSERT INTO MST_フォーム ( フォワーダコード"
        buf(1) = "INSERT INTO MST_フォワーダ使用ラベル ( フォワーダコード"
        ' Column names are the category prefix plus a 1-based full-width number. For example, two
        ' combi settings and one master setting give the columns コンビ１, コンビ２, マスタ１. The number of
        ' columns per category equals the number of settings of that type, and a category with
        ' none adds no column.
        For i = 1 To arrCombiLabelFile.Count
            buf(0) = buf(0) & ", コンビ" & StrConv(i.ToString, VbStrConv.Wide)
            buf(1) = buf(1) & ", コンビ" & StrConv(i.ToString, VbStrConv.Wide)
        Next
        For i = 1 To arrMasterLabelFile.Count
            buf(0) = buf(0) & ", マスタ" & StrConv(i.ToString, VbStrConv.Wide)
            buf(1) = buf(1) & ", マスタ" & StrConv(i.ToString, VbStrConv.Wide)
        Next
        For i = 1 To arrHouseLabelFile.Count
            buf(0) = buf(0) & ", ハウス" & StrConv(i.ToString, VbStrConv.Wide)
            buf(1) = buf(1) & ", ハウス" & StrConv(i.ToString, VbStrConv.Wide)
        Next
        For i = 1 To arrCasemarkLabelFile.Count
            buf(0) = buf(0) & ", ケース" & StrConv(i.ToString, VbStrConv.Wide)
            buf(1) = buf(1) & ", ケース" & StrConv(i.ToString, VbStrConv.Wide)
        Next
        For i = 1 To arrBarcodeLabelFile.Count
            buf(0) = buf(0) & ", バーコード" & StrConv(i.ToString, VbStrConv.Wide)
            buf(1) = buf(1) & ", バーコード" & StrConv(i.ToString, VbStrConv.Wide)
        Next
        ' Values are appended in the same category order as the column loops, and within each
        ' category in PrintSetting order, which keeps each value under its own column. With no
        ' settings at all, only the forwarder code is inserted.
        buf(0) = buf(0) & ") VALUES ('" & SqlText(mobjForwarder.Code) & "'"
        buf(1) = buf(1) & ") VALUES ('" & SqlText(mobjForwarder.Code) & "'"
        For i = 0 To arrCombiLabelFile.Count - 1
            buf(0) = buf(0) & ", '" & SqlText(arrCombiLabelFile(i)) & "'"
            ' The sub type is written as a quoted text literal here, while the per-type label
            ' tables below write LabelSubType unquoted as a number.
            buf(1) = buf(1) & ", '" & SqlText(arrCombiLabelSize(i)) & "'"
        Next
        For i = 0 To arrMasterLabelFile.Count - 1
            buf(0) = buf(0) & ", '" & SqlText(arrMasterLabelFile(i)) & "'"
            buf(1) = buf(1) & ", '" & SqlText(arrMasterLabelSize(i)) & "'"
        Next
        For i = 0 To arrHouseLabelFile.Count - 1
            buf(0) = buf(0) & ", '" & SqlText(arrHouseLabelFile(i)) & "'"
            buf(1) = buf(1) & ", '" & SqlText(arrHouseLabelSize(i)) & "'"
        Next
        For i = 0 To arrCasemarkLabelFile.Count - 1
            buf(0) = buf(0) & ", '" & SqlText(arrCasemarkLabelFile(i)) & "'"
            buf(1) = buf(1) & ", '" & SqlText(arrCasemarkLabelSize(i)) & "'"
        Next
        For i = 0 To arrBarcodeLabelFile.Count - 1
            buf(0) = buf(0) & ", '" & SqlText(arrBarcodeLabelFile(i)) & "'"
            buf(1) = buf(1) & ", '" & SqlText(arrBarcodeLabelSize(i)) & "'"
        Next
        buf(0) = buf(0) & ")"
        ' The return uses AndAlso, so the usage-label insert is skipped when the form insert
        ' fails.
        buf(1) = buf(1) & ")"

        ' データベース更新
        Return Me.UpdateTable(Cn, Trans, buf(0)) AndAlso _
               Me.UpdateTable(Cn, Trans, buf(1))

    End Function

    ''' <summary>
    ''' MST_コンビラベルテーブルを更新するメソッド
    ''' </summary>
    ''' <param name="Cn">コネクションオブジェクト</param>
    ''' <returns>true : 成功 / false : 失敗</returns>
    ''' <remarks></remarks>
    Private Function UpdateMstCombiLabel(ByVal Cn As System.Data.OleDb.OleDbConnection, ByVal Trans As System.Data.OleDb.OleDbTransaction) As Boolean
        Dim strSQL As String                                ' SQL文
        Dim buf As String
        Dim intCount As Integer
        Dim i As Integer

        ' 関連テーブル更新処理
        strSQL = "DELETE "
        strSQL = strSQL & "FROM MST_コンビラベル "
        strSQL = strSQL & "WHERE フォワーダコード = '" & SqlText(mobjForwarder.Code) & "'"
        ' The forwarder's combi rows are cleared first, so a forwarder with no combi settings ends
        ' with none in this table.
        If Not Me.UpdateTable(Cn, Trans, strSQL) Then Return False

        ' 登録番号 runs 1, 2, ... over combi settings only, in PrintSetting order. For example,
        ' settings typed 1, 2, 1 give the two combi rows the numbers 1 and 2.
        intCount = 1
        For i = 0 To mobjForwarder.PrintSetting.Length - 1                                                  ' MODIFY 2008.06.19
            If mobjForwarder.PrintSetting(i).LabelMainType = 1 Then
                With mobjForwarder.PrintSetting(i)
                    Try
                        ' Reading barcode slot 6 throws when the setting has fewer than seven
                        ' barcodes or that slot is empty. Control then goes to the Catch, which
                        ' builds the six-barcode insert without the bar…7 columns. Any other
                        ' exception raised while building the long statement also lands there.
                        buf = .Barcodes(6).Header                           ' Checking for new format
                        ' Flags are stored as 1 or 0 through IIf, and fTname and fHouseBar are
                        ' always 0. Slot 0 supplies Header and Body for bar前付加1 and bar中付加1. Slots
                        ' 1 to 6 supply Header, Footer and Order.
                        strSQL = "INSERT INTO MST_コンビラベル ( フォワーダコード, 登録番号, ラベルタイプ, ラベル名称, HouseName, fAirline, fAirWno, fHAirWno, fNumCheck, fNumPice, fSelCol, fTname, fSNumPice, fHouseBar, fAddString, fSelCol2, bar前付加1, bar中付加1, bar付加順1, bar前付加2, bar後付加2, bar付加順2, bar前付加3, bar後付加3, bar付加順3, bar前付加4, bar後付加4, bar付加順4, bar前付加5, bar後付加5, bar付加順5, bar前付加6, bar後付加6, bar付加順6, bar前付加7, bar後付加7, bar付加順7 ) " & _
                                 "VALUES ('" & SqlText(mobjForwarder.Code) & "', " & intCount & ", " & .LabelSubType & ", '" & SqlText(.Label) & "', '" & SqlText(.HouseName) & "', " & .AirlineMethod & ", " & IIf(.CheckMAWBNo, 1, 0) & ", " & IIf(.CheckHAWBNo, 1, 0) & ", " & IIf(.CheckPieces, 1, 0) & ", " & IIf(.EnabledPieces, 1, 0) & ", " & IIf(.EnabledColor, 1, 0) & ", " & "0, " & IIf(.EnabledDevPieces, 1, 0) & ", 0, " & IIf(.EnabledAddInfo, 1, 0) & ", " & IIf(.EnabledColor2, 1, 0) & ", '" & SqlText(.Barcodes(0).Header) & "', '" & SqlText(.Barcodes(0).Body) & "', " & .Barcodes(0).Order & ", '" & SqlText(.Barcodes(1).Header) & "', '" & SqlText(.Barcodes(1).Footer) & "', " & .Barcodes(1).Order & ", '" & SqlText(.Barcodes(2).Header) & "', '" & SqlText(.Barcodes(2).Footer) & "', " & .Barcodes(2).Order & ", '" & SqlText(.Barcodes(3).Header) & "', '" & SqlText(.Barcodes(3).Footer) & "', " & .Barcodes(3).Order & ", '" & SqlText(.Barcodes(4).Header) & "', '" & SqlText(.Barcodes(4).Footer) & "', " & .Barcodes(4).Order & ", '" & SqlText(.Barcodes(5).Header) & "', '" & SqlText(.Barcodes(5).Footer) & "', " & .Barcodes(5).Order & ", '" & SqlText(.Barcodes(6).Header) & "', '" & SqlText(.Barcodes(6).Footer) & "', " & .Barcodes(6).Order & ")"
                    Catch ex As Exception                                   ' For Old format data
                        ' Don't set barcode 7
                        strSQL = "INSERT INTO MST_コンビラベル ( フォワーダコード, 登録番号, ラベルタイプ, ラベル名称, HouseName, fAirline, fAirWno, fHAirWno, fNumCheck, fNumPice, fSelCol, fTname, fSNumPice, fHouseBar, fAddString, fSelCol2, bar前付加1, bar中付加1, bar付加順1, bar前付加2, bar後付加2, bar付加順2, bar前付加3, bar後付加3, bar付加順3, bar前付加4, bar後付加4, bar付加順4, bar前付加5, bar後付加5, bar付加順5, bar前付加6, bar後付加6, bar付加順6 ) " & _
                                 "VALUES ('" & SqlText(mobjForwarder.Code) & "', " & intCount & ", " & .LabelSubType & ", '" & SqlText(.Label) & "', '" & SqlText(.HouseName) & "', " & .AirlineMethod & ", " & IIf(.CheckMAWBNo, 1, 0) & ", " & IIf(.CheckHAWBNo, 1, 0) & ", " & IIf(.CheckPieces, 1, 0) & ", " & IIf(.EnabledPieces, 1, 0) & ", " & IIf(.EnabledColor, 1, 0) & ", " & "0, " & IIf(.EnabledDevPieces, 1, 0) & ", 0, " & IIf(.EnabledAddInfo, 1, 0) & ", " & IIf(.EnabledColor2, 1, 0) & ", '" & SqlText(.Barcodes(0).Header) & "', '" & SqlText(.Barcodes(0).Body) & "', " & .Barcodes(0).Order & ", '" & SqlText(.Barcodes(1).Header) & "', '" & SqlText(.Barcodes(1).Footer) & "', " & .Barcodes(1).Order & ", '" & SqlText(.Barcodes(2).Header) & "', '" & SqlText(.Barcodes(2).Footer) & "', " & .Barcodes(2).Order & ", '" & SqlText(.Barcodes(3).Header) & "', '" & SqlText(.Barcodes(3).Footer) & "', " & .Barcodes(3).Order & ", '" & SqlText(.Barcodes(4).Header) & "', '" & SqlText(.Barcodes(4).Footer) & "', " & .Barcodes(4).Order & ", '" & SqlText(.Barcodes(5).Header) & "', '" & SqlText(.Barcodes(5).Footer) & "', " & .Barcodes(5).Order & ")"
                    End Try
                    ' Any failed insert returns False at once. Earlier inserts stay in the
                    ' transaction for the caller to roll back.
                    If Not (UpdateTable(Cn, Trans, strSQL)) Then
                        Return False
                    End If
                    ' The number advances only after a successful insert, so numbering has no
                    ' gaps.
                    intCount = intCount + 1
                End With
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' MST_マスタラベルテーブルを更新するメソッド
    ''' </summary>
    ''' <param name="Cn">コネクションオブジェクト</param>
    ''' <returns>true : 成功 / false : 失敗</returns>
    ''' <remarks></remarks>
    Private Function UpdateMstMasterLabel(ByVal Cn As System.Data.OleDb.OleDbConnection, ByVal Trans As System.Data.OleDb.OleDbTransaction) As Boolean
        Dim strSQL As String                                ' SQL文
        Dim intCount As Integer
        Dim i As Integer

        ' 関連テーブル更新処理
        strSQL = "DELETE "
        strSQL = strSQL & "FROM MST_マスタラベル "
        strSQL = strSQL & "WHERE フォワーダコード = '" & SqlText(mobjForwarder.Code) & "'"
        If Not Me.UpdateTable(Cn, Trans, strSQL) Then Return False

        intCount = 1
        For i = 0 To mobjForwarder.PrintSetting.Length - 1                                                  ' MODIFY 2008.06.19
            ' Only LabelMainType 2 settings are written. This table has no barcode columns, so
            ' there is no new/old format branch.
            If mobjForwarder.PrintSetting(i).LabelMainType = 2 Then
                With mobjForwarder.PrintSetting(i)
                    ' CheckMAWBNo, CheckPieces, EnabledPieces and EnabledAddInfo become 1 or 0.
                    ' AirlineMethod and LabelSubType go in unquoted as numbers.
                    strSQL = "INSERT INTO MST_マスタラベル ( フォワーダコード, 登録番号, ラベルタイプ, ラベル名称, fAirline, fAirWno, fNumCheck, fNumPice, fAddString ) " & _
                                 "VALUES ('" & SqlText(mobjForwarder.Code) & "', " & intCount & ", " & .LabelSubType & ", '" & SqlText(.Label) & "', " & .AirlineMethod & ", " & IIf(.CheckMAWBNo, 1, 0) & ", " & IIf(.CheckPieces, 1, 0) & ", " & IIf(.EnabledPieces, 1, 0) & ", " & IIf(.EnabledAddInfo, 1, 0) & ")"
                    If Not (UpdateTable(Cn, Trans, strSQL)) Then
                        Return False
                    End If
                    intCount = intCount + 1
                End With
            End If
        Next

        ' Also returns True when the forwarder has no master labels, leaving the table with no
        ' rows for it.
        Return True

    End Function

    ''' <summary>
    ''' MST_ハウスラベルテーブルを更新するメソッド
    ''' </summary>
    ''' <param name="Cn">コネクションオブジェクト</param>
    ''' <returns>true : 成功 / false : 失敗</returns>
    ''' <remarks></remarks>
    Private Function UpdateMstHouseLabel(ByVal Cn As System.Data.OleDb.OleDbConnection, ByVal Trans As System.Data.OleDb.OleDbTransaction) As Boolean
        Dim strSQL As String                                ' SQL文
        Dim buf As String
        Dim intCount As Integer
        Dim i As Integer

        ' 関連テーブル更新処理
        strSQL = "DELETE "
        strSQL = strSQL & "FROM MST_ハウスラベル "
        strSQL = strSQL & "WHERE フォワーダコード = '" & SqlText(mobjForwarder.Code) & "'"
        If Not Me.UpdateTable(Cn, Trans, strSQL) Then Return False

        intCount = 1
        For i = 0 To mobjForwarder.PrintSetting.Length - 1                                                  ' MODIFY 2008.06.19
            ' House rows differ from combi rows: they have no airline, MAWB or piece check
            ' columns, fTname is always 0, and each barcode slot also writes its No value.
            If mobjForwarder.PrintSetting(i).LabelMainType = 3 Then
                With mobjForwarder.PrintSetting(i)
                    Try
                        ' Same seven-slot probe as the combi writer. An exception sends control to
                        ' the Catch, which writes slots 0 to 5 only, each with Header, Footer or
                        ' Body, Order and No.
                        buf = .Barcodes(6).Header           ' Checking for new label
                        strSQL = "INSERT INTO MST_ハウスラベル ( フォワーダコード, 登録番号, ラベルタイプ, ラベル名称, HouseName, fHAirWno, fNumPice, fSelCol, fTname, fSNumPice, fAddString, fSelCol2, bar前付加1, bar中付加1, bar付加順1, barNo1, bar前付加2, bar後付加2, bar付加順2, barNo2, bar前付加3, bar後付加3, bar付加順3, barNo3, bar前付加4, bar後付加4, bar付加順4, barNo4, bar前付加5, bar後付加5, bar付加順5, barNo5, bar前付加6, bar後付加6, bar付加順6, barNo6, bar前付加7, bar後付加7, bar付加順7, barNo7 ) " & _
                                    "VALUES ('" & SqlText(mobjForwarder.Code) & "', " & intCount & ", " & .LabelSubType & ", '" & SqlText(.Label) & "', '" & SqlText(.HouseName) & "', " & IIf(.CheckHAWBNo, 1, 0) & ", " & IIf(.EnabledPieces, 1, 0) & ", " & IIf(.EnabledColor, 1, 0) & ", " & "0, " & IIf(.EnabledDevPieces, 1, 0) & ", " & IIf(.EnabledAddInfo, 1, 0) & ", " & IIf(.EnabledColor2, 1, 0) & ", '" & SqlText(.Barcodes(0).Header) & "', '" & SqlText(.Barcodes(0).Body) & "', " & .Barcodes(0).Order & ", " & .Barcodes(0).No & ", '" & SqlText(.Barcodes(1).Header) & "', '" & SqlText(.Barcodes(1).Footer) & "', " & .Barcodes(1).Order & ", " & .Barcodes(1).No & ", '" & SqlText(.Barcodes(2).Header) & "', '" & SqlText(.Barcodes(2).Footer) & "', " & .Barcodes(2).Order & ", " & .Barcodes(2).No & ", '" & SqlText(.Barcodes(3).Header) & "', '" & SqlText(.Barcodes(3).Footer) & "', " & .Barcodes(3).Order & ", " & .Barcodes(3).No & ", '" & SqlText(.Barcodes(4).Header) & "', '" & SqlText(.Barcodes(4).Footer) & "', " & .Barcodes(4).Order & ", " & .Barcodes(4).No & ", '" & SqlText(.Barcodes(5).Header) & "', '" & SqlText(.Barcodes(5).Footer) & "', " & .Barcodes(5).Order & ", " & .Barcodes(5).No & ", '" & SqlText(.Barcodes(6).Header) & "', '" & SqlText(.Barcodes(6).Footer) & "', " & .Barcodes(6).Order & ", " & .Barcodes(6).No & ")"
                    Catch ex As Exception               ' Old Label Format
                        ' Don't set barcode 7
                        strSQL = "INSERT INTO MST_ハウスラベル ( フォワーダコード, 登録番号, ラベルタイプ, ラベル名称, HouseName, fHAirWno, fNumPice, fSelCol, fTname, fSNumPice, fAddString, fSelCol2, bar前付加1, bar中付加1, bar付加順1, barNo1, bar前付加2, bar後付加2, bar付加順2, barNo2, bar前付加3, bar後付加3, bar付加順3, barNo3, bar前付加4, bar後付加4, bar付加順4, barNo4, bar前付加5, bar後付加5, bar付加順5, barNo5, bar前付加6, bar後付加6, bar付加順6, barNo6 ) " & _
                                    "VALUES ('" & SqlText(mobjForwarder.Code) & "', " & intCount & ", " & .LabelSubType & ", '" & SqlText(.Label) & "', '" & SqlText(.HouseName) & "', " & IIf(.CheckHAWBNo, 1, 0) & ", " & IIf(.EnabledPieces, 1, 0) & ", " & IIf(.EnabledColor, 1, 0) & ", " & "0, " & IIf(.EnabledDevPieces, 1, 0) & ", " & IIf(.EnabledAddInfo, 1, 0) & ", " & IIf(.EnabledColor2, 1, 0) & ", '" & SqlText(.Barcodes(0).Header) & "', '" & SqlText(.Barcodes(0).Body) & "', " & .Barcodes(0).Order & ", " & .Barcodes(0).No & ", '" & SqlText(.Barcodes(1).Header) & "', '" & SqlText(.Barcodes(1).Footer) & "', " & .Barcodes(1).Order & ", " & .Barcodes(1).No & ", '" & SqlText(.Barcodes(2).Header) & "', '" & SqlText(.Barcodes(2).Footer) & "', " & .Barcodes(2).Order & ", " & .Barcodes(2).No & ", '" & SqlText(.Barcodes(3).Header) & "', '" & SqlText(.Barcodes(3).Footer) & "', " & .Barcodes(3).Order & ", " & .Barcodes(3).No & ", '" & SqlText(.Barcodes(4).Header) & "', '" & SqlText(.Barcodes(4).Footer) & "', " & .Barcodes(4).Order & ", " & .Barcodes(4).No & ", '" & SqlText(.Barcodes(5).Header) & "', '" & SqlText(.Barcodes(5).Footer) & "', " & .Barcodes(5).Order & ", " & .Barcodes(5).No & ")"
                    End Try
                    ' Any failed insert returns False at once, so the caller rolls back.
                    If Not (UpdateTable(Cn, Trans, strSQL)) Then
                        Return False
                    End If
                    intCount = intCount + 1
                End With
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' MST_ケースラベルテーブルを更新するメソッド
    ''' </summary>
    ''' <param name="Cn">コネクションオブジェクト</param>
    ''' <returns>true : 成功 / false : 失敗</returns>
    ''' <remarks></remarks>
    Private Function UpdateMstCasemarkLabel(ByVal Cn As System.Data.OleDb.OleDbConnection, ByVal Trans As System.Data.OleDb.OleDbTransaction) As Boolean
        Dim strSQL As String                                ' SQL文
        Dim intCount As Integer
        Dim i As Integer

        ' 関連テーブル更新処理
        strSQL = "DELETE "
        strSQL = strSQL & "FROM MST_ケースラベル "
        strSQL = strSQL & "WHERE フォワーダコード = '" & SqlText(mobjForwarder.Code) & "'"
        If Not Me.UpdateTable(Cn, Trans, strSQL) Then Return False

        intCount = 1
        For i = 0 To mobjForwarder.PrintSetting.Length - 1                          ' MODIFY 2008.06.19
            If mobjForwarder.PrintSetting(i).LabelMainType = 4 Then
                With mobjForwarder.PrintSetting(i)
                    ' Case labels store only the forwarder code, sequence number, sub type and
                    ' label name.
                    strSQL = "INSERT INTO MST_ケースラベル ( フォワーダコード, 登録番号, ラベルタイプ, ラベル名称 ) " & _
                             "VALUES ('" & SqlText(mobjForwarder.Code) & "', " & intCount & ", " & .LabelSubType & ", '" & SqlText(.Label) & "')"
                    If Not (UpdateTable(Cn, Trans, strSQL)) Then
                        Return False
                    End If
                    intCount = intCount + 1
                End With
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' MST_バーコードラベルテーブルを更新するメソッド
    ''' </summary>
    ''' <param name="Cn">コネクションオブジェクト</param>
    ''' <returns>true : 成功 / false : 失敗</returns>
    ''' <remarks></remarks>
    Private Function UpdateMstBarcodeLabel(ByVal Cn As System.Data.OleDb.OleDbConnection, ByVal Trans As System.Data.OleDb.OleDbTransaction) As Boolean
        Dim strSQL As String                                ' SQL文
        Dim intCount As Integer
        Dim i As Integer

        ' 関連テーブル更新処理
        strSQL = "DELETE "
        strSQL = strSQL & "FROM MST_バーコードラベル "
        strSQL = strSQL & "WHERE フォワーダコード = '" & SqlText(mobjForwarder.Code) & "'"
        If Not Me.UpdateTable(Cn, Trans, strSQL) Then Return False

        intCount = 1
        For i = 0 To mobjForwarder.PrintSetting.Length - 1                              ' MODIFY 2008.06.19
            ' Barcode labels (type 5) use the same four-column shape as case labels, numbered from
            ' 1 within this type.
            If mobjForwarder.PrintSetting(i).LabelMainType = 5 Then
                With mobjForwarder.PrintSetting(i)
                    strSQL = "INSERT INTO MST_バーコードラベル ( フォワーダコード, 登録番号, ラベルタイプ, ラベル名称 ) " & _
                             "VALUES ('" & SqlText(mobjForwarder.Code) & "', " & intCount & ", " & .LabelSubType & ", '" & SqlText(.Label) & "')"
                    If Not (UpdateTable(Cn, Trans, strSQL)) Then
                        Return False
                    End If
                    intCount = intCount + 1
                End With
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' SQL文字列リテラル用に単一引用符をエスケープする関数
    ''' </summary>
    ''' <param name="Value">値</param>
    ''' <returns>エスケープ済み文字列</returns>
    ''' <remarks></remarks>
    Private Function SqlText(ByVal Value As Object) As String
        ' Doubling single quotes keeps a value inside its quoted literal, e.g. A'B becomes A''B.
        ' CStr lets the LabelSubType values, held as Object in the ArrayLists, pass through.
        Return Replace(CStr(Value), "'", "''")
    End Function

    ''' <summary>
    ''' レコード存在をチェックする関数
    ''' </summary>
    ''' <param name="oleCn">コネクションオブジェクト</param>
    ''' <param name="sSQL">SQL文</param>
    ''' <returns>true : レコード存在有 / false : レコード存在無</returns>
    ''' <remarks></remarks>
    Private Function SearchTable(ByVal oleCn As System.Data.OleDb.OleDbConnection, _
                                 ByVal sSQL As String) As Boolean
        Dim CMD As System.Data.OleDb.OleDbCommand                                           ' OleDbCommand オブジェクト
        Dim DR As System.Data.OleDb.OleDbDataReader                                         ' OleDbDataReader オブジェクト

        ' デフォルトアセンブリ設定
        SearchTable = False

        ' Any exception, such as bad SQL or a closed connection, is swallowed and leaves the
        ' result False. Callers cannot tell that apart from "no rows".
        Try
            ' OleDbCommand オブジェクト生成
            CMD = New System.Data.OleDb.OleDbCommand(sSQL, oleCn)

            ' OleDbDataReader オブジェクト生成
            DR = CMD.ExecuteReader()

            ' レコード存在有ならば true を返し、そうでなければ false を返す。
            If DR.HasRows Then SearchTable = True
            ' The reader is closed so the same connection can run the later commands; an OleDb
            ' connection cannot run other commands while a reader is open on it.
            DR.Close()

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' テーブルにデータを 追加 / 更新する関数
    ''' </summary>
    ''' <param name="oleCn">コネクションオブジェクト</param>
    ''' <param name="oleTran">トランザクションオブジェクト</param>
    ''' <param name="sSQL">SQL文</param>
    ''' <returns>処理結果 Boolean
    '''         true : 成功 false : 失敗</returns>
    ''' <remarks></remarks>
    Private Function UpdateTable(ByVal oleCn As System.Data.OleDb.OleDbConnection, _
                                 ByVal oleTran As System.Data.OleDb.OleDbTransaction, _
                                 ByVal sSQL As String) As Boolean
        Dim CMD As OleDb.OleDbCommand                                                   ' OleDbCommand オブジェクト
        Dim upCounter As Long                                                           ' トランザクションレコード数

        ' デフォルトアセンブリ設定
        UpdateTable = False

        ' Exceptions are caught and reported only as False, so the caller's rollback is the only
        ' trace of a failed statement.
        Try
            ' OleDbCommand オブジェクト生成
            CMD = New System.Data.OleDb.OleDbCommand(sSQL, oleCn)

            ' トランザクションオブジェクト設定
            CMD.Transaction = oleTran

            ' データベースレコード挿入 / 更新実行
            upCounter = CMD.ExecuteNonQuery()
            ' ExecuteNonQuery returns the affected row count, so a DELETE that matches nothing
            ' returns 0 and still counts as success.
            If upCounter >= 0 Then
                ' データベースレコード挿入 / 更新に成功した場合 True を返す。
                UpdateTable = True
            End If

        Catch ex As Exception
            ' データベースレコード挿入 / 更新失敗
        End Try

    End Function

    ''' <summary>
    ''' フォームファイルコピーメソッド
    ''' </summary>
    ''' <param name="FormFolder">フォームファイル格納フォルダ</param>
    ''' <param name="ForwarderFile">フォワーダファイルパス</param>
    ''' <returns>true : 成功 / false : 失敗</returns>
    ''' <remarks></remarks>
    Private Function CopyFormFiles(ByVal FormFolder As String, ByVal ForwarderFile As String) As Boolean
        Dim file As String
        Dim strForwarderPath As String
        Try
            ' New forms come from the Files subfolder beside the forwarder file; for example,
            ' D:\Setup\fwd.ini gives D:\Setup\Files. A missing Files folder throws, and the outer
            ' Catch returns False.
            strForwarderPath = System.IO.Path.GetDirectoryName(ForwarderFile)
            For Each file In System.IO.Directory.GetFiles(strForwarderPath & "\Files")
                ' Each form of the same name already in FormFolder is moved to FormFolder\Backup
                ' before it is overwritten. The handler order matters: FileNotFoundException and
                ' DirectoryNotFoundException derive from IOException, and ArgumentNullException
                ' derives from ArgumentException, so the specific handlers must come first.
                Try
                    ' Move file to backup folder
                    System.IO.File.Move(System.IO.Path.Combine(FormFolder, System.IO.Path.GetFileName(file)), _
                                        FormFolder & "\Backup\" & System.IO.Path.GetFileName(file))
                Catch ex As ArgumentNullException

                Catch ex As ArgumentException

                Catch ex As IO.FileNotFoundException
                    ' There is no current form with this name, so there is nothing to back up and
                    ' the copy below goes ahead.
                    Err.Clear()
                Catch ex As IO.DirectoryNotFoundException
                    ' The Backup folder is missing, so it is created and the move is retried. A
                    ' failure in this retry escapes to the outer Catch and returns False.
                    System.IO.Directory.CreateDirectory(FormFolder & "\Backup")         'Create backups folder
                    System.IO.File.Move(System.IO.Path.Combine(FormFolder, System.IO.Path.GetFileName(file)), _
                                        FormFolder & "\Backup\" & System.IO.Path.GetFileName(file))
                Catch ex As IO.IOException
                    ' Any other IO error is treated as an existing backup copy: the old backup is
                    ' deleted and the move retried, so Backup keeps only the latest replaced
                    ' version.
                    System.IO.File.Delete(System.IO.Path.Combine(FormFolder & "\Backup", System.IO.Path.GetFileName(file)))  ' If backup file exists, then delete it
                    ' Move file to backup folder
                    System.IO.File.Move(System.IO.Path.Combine(FormFolder, System.IO.Path.GetFileName(file)), _
                                        FormFolder & "\Backup\" & System.IO.Path.GetFileName(file))
                Catch ex As Exception
                    ' The current form could not be backed up, so it is not overwritten.
                    Return False
                End Try
                ' Overwrite file to form folder
                System.IO.File.Copy(file, System.IO.Path.Combine(FormFolder, System.IO.Path.GetFileName(file)), True)
            Next
            ' Reached only after every file in Files was copied. An empty Files folder also
            ' returns True.
            Return True
        Catch ex As Exception
            ' Also covers exceptions from the retry steps inside the handlers above.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' PrinterType プロパティ
    ''' </summary>
    ''' <value>プリンタ名</value>
    ''' <remarks></remarks>
    Public Property PrinterType() As String
        Get
            ' Stored only. SetForwarderName checks the forwarder object's printer type, not this
            ' value.
            Return Me.mstrPrinterType
        End Get
        Set(ByVal Value As String)
            Me.mstrPrinterType = Value
        End Set
    End Property

    ''' <summary>
    ''' Forwarder プロパティ
    ''' </summary>
    ''' <value>設定元 Forwarder オブジェクト</value>
    ''' <remarks></remarks>
    Public Property Forwarder() As CALPSLibrary.Forwarder
        Get
            Return Me.mobjForwarder
        End Get
        Set(ByVal Value As CALPSLibrary.Forwarder)
            ' Replaces the object whose settings SetForwarderName writes. Setting Nothing makes
            ' that method return 4.
            Me.mobjForwarder = Value
        End Set
    End Property

    ''' <summary>
    ''' DriverFile プロパティ
    ''' </summary>
    ''' <value>バーコード印字用ドライバファイル</value>
    ''' <remarks></remarks>
    Public Property DriverFile() As String
        Get
            Return mstrDriverFile
        End Get
        Set(ByVal Value As String)
            ' Only an existing file is accepted. Otherwise Err.Raise throws with vbObjectError +
            ' 512 and the previous value is kept.
            If System.IO.File.Exists(Value) Then
                mstrDriverFile = Value
            Else
                Err.Raise(Number:=vbObjectError + 512, Source:="CALPSLibrary App.DriverFile", Description:="ファイル '" & Value & "' が見つかりません。")
            End If
        End Set
    End Property

    ''' <summary>
    ''' LBFolder プロパティ
    ''' </summary>
    ''' <value>ラベル共通データフォルダ</value>
    ''' <remarks></remarks>
    Public Property LBFolder() As String
        Get
            Return mstrLBFolder
        End Get
        Set(ByVal Value As String)
            ' Checks run in the order folder, Logo, Form, LabelP.mdb, and each field is set as its
            ' check passes. A failure partway therefore leaves mstrLBFolder and the earlier
            ' derived paths already updated while the error is raised with code vbObjectError +
            ' 513 to + 516.
            If System.IO.Directory.Exists(Value) Then
                ' ラベル共通データフォルダの存在チェック
                mstrLBFolder = Value
            Else
                ' 存在しない場合はエラーとする。
                Err.Raise(Number:=vbObjectError + 513, Source:="ForwarderSetupLibrary App.LBFolder" _
                    , Description:="フォルダ '" & Value & "' が見つかりません。")
                Exit Property
            End If
            If System.IO.Directory.Exists(Value & "\Logo") Then
                ' ロゴデータフォルダの存在チェック
                mstrLogoFolder = Value & "\Logo"
            Else
                ' 存在しない場合はエラーとする。
                Err.Raise(Number:=vbObjectError + 514, Source:="ForwarderSetupLibrary App.LogoFolder" _
                    , Description:="フォルダ '" & Value & "\Logo' が見つかりません。")
                Exit Property
            End If
            If System.IO.Directory.Exists(Value & "\Form") Then
                ' フォームファイルフォルダの存在チェック
                mstrFormFolder = Value & "\Form"
            Else
                ' 存在しない場合はエラーとする。
                Err.Raise(Number:=vbObjectError + 515, Source:="ForwarderSetupLibrary App.FormFolder" _
                     , Description:="フォルダ '" & Value & "\Form' が見つかりません。")
                Exit Property
            End If
            ' LabelP.mdb is the same file name that the LabelP getter appends to mstrLBFolder.
            If System.IO.File.Exists(Value & "\LabelP.mdb") Then
                ' ラベル設定データベースファイルの存在チェック
                mstrLabelP = Value & "\LabelP.mdb"
            Else
                ' 存在しない場合はエラーとする。
                Err.Raise(Number:=vbObjectError + 516, Source:="ForwarderSetupLibrary App.FormFolder" _
                     , Description:="ファイル '" & Value & "\LabelP.mdb' が見つかりません。")
            End If
        End Set
    End Property

    ''' <summary>
    ''' LogoFolder プロパティ
    ''' </summary>
    ''' <value>ロゴデータフォルダ</value>
    ''' <remarks></remarks>
    Public Property LogoFolder() As String
        Get
            ' The path is rebuilt from mstrLBFolder on each read, overwriting anything stored
            ' through the protected setter. Nothing comes back until LBFolder has been set.
            If mstrLBFolder Is Nothing OrElse mstrLBFolder.Length <= 0 Then
                ' ロゴデータフォルダが取得できないため、null を返す
                Return Nothing
            Else
                ' ロゴデータフォルダを返す
                mstrLogoFolder = mstrLBFolder & "\Logo"
                Return mstrLogoFolder
            End If
        End Get
        Protected Set(ByVal Value As String)
            ' A value set here lasts only until the next read of the getter replaces it.
            mstrLogoFolder = Value
        End Set
    End Property

    ''' <summary>
    ''' FormFolder プロパティ
    ''' </summary>
    ''' <value>フォームファイル格納フォルダ</value>
    ''' <remarks></remarks>
    Public Property FormFolder() As String
        Get
            ' Like LogoFolder, the Form path is recomputed from mstrLBFolder on every read and is
            ' Nothing while that field is empty.
            If mstrLBFolder Is Nothing OrElse mstrLBFolder.Length <= 0 Then
                ' フォームファイル格納フォルダが取得できないため、null を返す
                Return Nothing
            Else
                ' フォームファイル格納フォルダを返す
                mstrFormFolder = mstrLBFolder & "\Form"
                Return mstrFormFolder
            End If
        End Get
        Protected Set(ByVal Value As String)
            mstrFormFolder = Value
        End Set
    End Property

    ''' <summary>
    ''' LabelP プロパティ
    ''' </summary>
    ''' <value>ラベル設定データベースファイル</value>
    ''' <remarks></remarks>
    Public Property LabelP() As String
        Get
            ' Returns the database path as mstrLBFolder plus \LabelP.mdb. This class's
            ' SetForwarderName does not use it; it reads LabelP from the passed App object.
            If mstrLBFolder Is Nothing OrElse mstrLBFolder.Length <= 0 Then
                ' ラベル設定データベースファイルが取得できないため、null を返す
                Return Nothing
            Else
                ' ラベル設定データベースファイルパスを返す
                mstrLabelP = mstrLBFolder & "\LabelP.mdb"
                Return mstrLabelP
            End If
        End Get
        Protected Set(ByVal Value As String)
            mstrLabelP = Value
        End Set
    End Property

End Class
