''' <summary>
''' Dialog that maps fourteen label data items to column headers read from the first line of a
''' comma-separated file, and saves the choices in application settings. On load, SetImportItems
''' gets the headers into mstrHeaders through CheckHeaderTitle and builds a combo box column from
''' them. It adds one row per item, shows only the rows the label's main type and print settings
''' call for, and preselects each saved FileHeader0 to FileHeader13 value that is among the headers.
''' Load then rechecks the rows against FileName. OK writes the check box state and, when it is on,
''' the visible rows' choices back to settings.
''' </summary>
Public Class frmImportFreightData

#Region "プライベート変数"

    ''' <summary>
    ''' Supplies the main type and print settings that decide which rows SetImportItems shows; it is
    ''' read during Load, so it must be set before the form is shown.
    ''' </summary>
    Private mobjLabelItem As CALPSLibrary.LabelItem
    ''' <summary>
    ''' Follows the header check box through chkHeader_CheckedChanged and is exposed by
    ''' EnabledHeader; OK reads the check box itself, not this field.
    ''' </summary>
    Private mblnEnabledHeader As Boolean
    ''' <summary>
    ''' Path of the comma-separated file whose first line gives the headers; CheckHeaderTitle falls
    ''' back to it when called without a file name.
    ''' </summary>
    Private mstrFileName As String
    ''' <summary>
    ''' Fields of the file's first line, in file order. Nothing until a read, and an empty array
    ''' after an empty or unreadable file, so LBound/UBound loops over it run zero times instead of
    ''' throwing.
    ''' </summary>
    Private mstrHeaders() As String

#End Region ' プライベート変数

#Region "フォームイベント"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' The check box state is saved even when the grid is skipped, so unchecking leaves the
        ' stored FileHeader settings as they were for a later import.
        My.Settings.UseFileHeader = Me.chkHeader.Checked

        If Me.chkHeader.Checked = True Then ' 見出しの定義チェック

            ' Rows 0 to 13 map to settings FileHeader0 to FileHeader13.
            For i As Integer = 0 To 13
                ' Column 2 is the combo column SetImportItems inserts, and row i pairs with
                ' setting FileHeader{i}.
                Dim objCell As DataGridViewCell = Me.dgvMain.Rows(i).Cells(2)

                ' A cell is visible only when its row is, so rows hidden for this label type keep
                ' their saved setting unchanged.
                If objCell.Visible = True Then ' 表示されていないと飛ばす

                    If (objCell.Value IsNot Nothing) AndAlso (objCell.Value <> "") Then ' 空白以外（値が選択されている）の場合

                        ' The header text is stored, not its position, so a file with columns in
                        ' another order still matches by name.
                        My.Settings.Item("FileHeader" & i.ToString) = objCell.Value

                    Else

                        ' A blank choice clears the saved header when the file has that header (the
                        ' user removed the mapping); a saved header the file lacks is shown blank and kept.
                        If (objCell.Value Is Nothing OrElse Array.IndexOf(Me.mstrHeaders, My.Settings.Item("FileHeader" & i.ToString)) > -1) And (My.Settings.Item("FileHeader" & i.ToString).ToString.Length >= 1) Then '値が存在しない場合、オブジェクトがnullもしくは空（削除された場合は空になる）

                            ' Example: headers AWB,Dest and saved FileHeader3 "Dest" blanked by
                            ' the user: Dest is in the headers, so the setting is cleared. With
                            ' saved "Pcs" instead, the cell was shown blank, Pcs is not found and
                            ' the value is not Nothing, so "Pcs" stays saved.
                            My.Settings.Item("FileHeader" & i.ToString) = "" ' 値を空白で初期化

                        Else ' 値が選択されていない場合、空白で選択されて別のvisibleなItemのcombobox内に存在しない場合は処理をスキップする

                        End If

                    End If

                End If

            Next

        End If ' 見出しの定義チェックの終端

        ' Setting DialogResult before Close lets the caller of ShowDialog see OK and use the
        ' settings just written.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' UseFileHeader and the FileHeader settings are written only by OK, so Cancel leaves them
        ' as they were.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmImportFreightData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' This must run first: CheckHeaderTitle compares the cells of the rows built here against
        ' the file's headers.
        Call Me.SetImportItems()

        Dim arrErrItems() As String = Nothing
        ' This rereads the file's first line and returns the names of visible rows whose chosen
        ' header is not in it, or Nothing when all of them match. A file that could not be read
        ' has already closed the dialog.
        If Me.DialogResult = Windows.Forms.DialogResult.None Then arrErrItems = Me.CheckHeaderTitle(Me.FileName)

        ' Missing headers matter only when the first line is used as the headers.
        If arrErrItems IsNot Nothing AndAlso Me.chkHeader.Checked Then
            Call Me.ShowErrorNotFoundItems(arrErrItems)
        End If


    End Sub

#End Region ' フォームイベント

#Region "プライベートメソッド"

    ''' <summary>
    ''' Builds the grid: the header combo column, fourteen item rows, their visibility and the
    ''' preselected saved headers. It inserts a column and adds rows on each call, and is called
    ''' once, from Load.
    ''' </summary>
    Private Sub SetImportItems()

        Dim blnSelected As Boolean

        Dim cobComboboxColumn As New DataGridViewComboBoxColumn()
        Dim blnEnabledComboBox As Boolean
        Dim i As Integer

        ' The saved UseFileHeader choice sets the starting state of the check box, the grid and
        ' its caption.
        blnEnabledComboBox = My.Settings.UseFileHeader          ' 先頭行をデータの見出しとして使用する(&H)

        Me.dgvMain.Enabled = blnEnabledComboBox
        Me.lblCaption.Enabled = blnEnabledComboBox
        ' If this changes the check state, chkHeader_CheckedChanged runs at once and reads the
        ' file through CheckHeaderTitle.
        Me.chkHeader.Checked = blnEnabledComboBox

        If blnEnabledComboBox = True Then
            Me.dgvMain.ForeColor = Color.Black
        Else
            Me.dgvMain.ForeColor = Color.Gray
        End If

        cobComboboxColumn.Items.Add("")

        ' The file is read here only when no headers are known yet, from the handler above or from
        ' a caller setting Headers. The returned list is ignored, because the rows are only added
        ' further down this method.
        If mstrHeaders Is Nothing Then CheckHeaderTitle()

        ' Items begin with a blank entry so a row can be left unmapped, then the headers in file
        ' order: a first line AWB,Dest,Pcs gives "", AWB, Dest, Pcs.
        cobComboboxColumn.Items.Clear()
        cobComboboxColumn.Items.Add("")

        For i = LBound(mstrHeaders) To UBound(mstrHeaders)
            cobComboboxColumn.Items.Add(mstrHeaders(i))
        Next

        cobComboboxColumn.DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton

        ' Insert at index 2 needs two columns already in the grid; their cells 0 and 1 receive
        ' each row's item name and description below.
        Me.dgvMain.Columns.Insert(2, cobComboboxColumn) 'コンボボックスを3番目の列として挿入

        ' Other methods reach this column by index 2, not by this name.
        Me.dgvMain.Columns(2).Name = "Header" ' 見出しを付けておく　念のため

        Me.dgvMain.Columns(2).Width = 150
        Me.dgvMain.Columns(2).HeaderText = "列見出し"

        ' Row index i pairs with setting FileHeader{i}, 0 to 13, throughout this form.
        Me.dgvMain.Rows.Add(14) '確保しておく


        ' Rows 0 to 4 show for Combi or Mw labels and rows 5 to 11 for Combi or Hw. Rows 4, 5, 8,
        ' 10 and 11 also need their print setting flag or a non-empty HouseName, and row 12
        ' depends only on EnabledAddInfo.
        With Me.mobjLabelItem


            Me.dgvMain.Rows(0).Visible = (.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Mw) 'AirLine 'Master
            Me.dgvMain.Rows(1).Visible = (.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Mw) 'AirlineCode 'Master
            Me.dgvMain.Rows(2).Visible = (.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Mw) 'Master 'Master
            Me.dgvMain.Rows(3).Visible = (.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Mw) 'Destination1 'Master
            ' A failure while reading a print setting flag hides that row instead of ending the
            ' load.
            Try
                Me.dgvMain.Rows(4).Visible = ((.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Mw)) And (.PrintSetting.EnabledPieces = True) 'Pieces
            Catch ex As Exception
                Me.dgvMain.Rows(4).Visible = False
            End Try
            ' A Nothing HouseName hides the row before its Length is read.
            If IsNothing(Me.mobjLabelItem.PrintSetting.HouseName) = True Then
                Me.dgvMain.Rows(5).Visible = False
            Else
                Try
                    Me.dgvMain.Rows(5).Visible = ((.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Hw)) And (.PrintSetting.HouseName.Length > 0)  'HouseName 'House
                Catch ex As Exception
                    Me.dgvMain.Rows(5).Visible = False
                End Try
            End If
            Me.dgvMain.Rows(6).Visible = (.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Hw) 'HAWB 'House
            Me.dgvMain.Rows(7).Visible = (.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Hw) 'Destination2 'House
            Try
                Me.dgvMain.Rows(8).Visible = ((.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Hw)) And (.PrintSetting.EnabledColor = True) 'Color 'House　色分け
            Catch ex As Exception
                Me.dgvMain.Rows(8).Visible = False
            End Try
            Me.dgvMain.Rows(9).Visible = (.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Hw) 'HousePieces 'House
            Try
                Me.dgvMain.Rows(10).Visible = ((.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Hw)) And (.PrintSetting.EnabledDevPieces = True) 'DevPieces 'House
            Catch ex As Exception
                Me.dgvMain.Rows(10).Visible = False
            End Try
            Try
                Me.dgvMain.Rows(11).Visible = ((.LabelMainType = EnumLabelItemType.Combi) Or (.LabelMainType = EnumLabelItemType.Hw)) And (.PrintSetting.EnabledPieceNo = True) 'PieceNo 'House
            Catch ex As Exception
                Me.dgvMain.Rows(11).Visible = False
            End Try
            ' This row does not depend on the main type, so it can show for any label type; row
            ' 13's visibility is not set in this method.
            Me.dgvMain.Rows(12).Visible = (.PrintSetting.EnabledAddInfo = True) 'AddInfo 'Master

        End With

        ' Each row block fills the item name and description, then shows the saved header only if
        ' it is one of the combo items. A combo cell whose value is not in its item list makes the
        ' grid raise DataError. Example: saved FileHeader0 CARRIER with headers AWB,Dest gives a
        ' blank cell while the setting keeps CARRIER.
        With Me.dgvMain.Rows(0)

            .Cells(0).Value = "Airline"
            .Cells(1).Value = "キャリアの2レター"

            With .Cells(2)

                ' blnSelected and i are shared by all row blocks, so each block resets the flag
                ' first.
                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader0 Then
                        .Value = My.Settings.FileHeader0
                        blnSelected = True
                        Exit For
                    End If
                Next

                ' A blank cell here does not change the setting; OK decides whether to clear it.
                If blnSelected = False Then .Value = ""
            End With

        End With

        With Me.dgvMain.Rows(1)

            .Cells(0).Value = "Airline Code"
            .Cells(1).Value = "キャリアの3コード"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader1 Then
                        .Value = My.Settings.FileHeader1
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""
            End With

        End With

        With Me.dgvMain.Rows(2)

            .Cells(0).Value = "M/AWB No"
            .Cells(1).Value = "Air Waybill Number（8桁）"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader2 Then
                        .Value = My.Settings.FileHeader2
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""
            End With


        End With

        With Me.dgvMain.Rows(3)

            .Cells(0).Value = "M/仕向地"
            .Cells(1).Value = "マスターの仕向地"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader3 Then
                        .Value = My.Settings.FileHeader3
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""
            End With


        End With

        With Me.dgvMain.Rows(4)

            .Cells(0).Value = "M/個数"
            .Cells(1).Value = "マスターの個数"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader4 Then
                        .Value = My.Settings.FileHeader4
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""
            End With

        End With

        ' This row may be hidden even when the other house rows show (empty HouseName), yet its
        ' cell is still filled.
        With Me.dgvMain.Rows(5)

            .Cells(0).Value = "House Name"
            .Cells(1).Value = "House Air Waybill NumberのPrefix"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader5 Then
                        .Value = My.Settings.FileHeader5
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""

            End With


        End With

        With Me.dgvMain.Rows(6)

            .Cells(0).Value = "H/AWB No"
            .Cells(1).Value = "House Nameを除いたHouse Air Waybill Number"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader6 Then
                        .Value = My.Settings.FileHeader6
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""

            End With

        End With

        With Me.dgvMain.Rows(7)

            .Cells(0).Value = "H/仕向地"
            .Cells(1).Value = "ハウスの仕向地"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader7 Then
                        .Value = My.Settings.FileHeader7
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""

            End With

        End With

        With Me.dgvMain.Rows(8)

            .Cells(0).Value = "色分け"
            .Cells(1).Value = "色分けに使用する3文字"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader8 Then
                        .Value = My.Settings.FileHeader8
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""

            End With

        End With

        With Me.dgvMain.Rows(9)

            .Cells(0).Value = "H/個数"
            .Cells(1).Value = "ハウスの総数"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader9 Then
                        .Value = My.Settings.FileHeader9
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""

            End With

        End With

        With Me.dgvMain.Rows(10)

            .Cells(0).Value = "H/分割搬入個数"
            .Cells(1).Value = "ハウスの分割搬入個数"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader10 Then
                        .Value = My.Settings.FileHeader10
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""

            End With

        End With

        With Me.dgvMain.Rows(11)

            .Cells(0).Value = "H/Piece No"
            .Cells(1).Value = "HWB Piece No."

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader11 Then
                        .Value = My.Settings.FileHeader11
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""

            End With

        End With


        With Me.dgvMain.Rows(12)

            .Cells(0).Value = "付加情報"
            .Cells(1).Value = "ラベルの最下部に印字するコメント"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader12 Then
                        .Value = My.Settings.FileHeader12
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""

            End With

        End With


        ' Because this row's visibility is left as added, its saved header is offered here and
        ' checked by CheckHeaderTitle.
        With Me.dgvMain.Rows(13)

            .Cells(0).Value = "印刷枚数"
            .Cells(1).Value = "ラベルの印刷枚数"

            With .Cells(2)

                blnSelected = False
                For i = 0 To cobComboboxColumn.Items.Count - 1
                    If cobComboboxColumn.Items(i).ToString = My.Settings.FileHeader13 Then
                        .Value = My.Settings.FileHeader13
                        blnSelected = True
                        Exit For
                    End If
                Next

                If blnSelected = False Then .Value = ""

            End With

        End With

    End Sub

    ''' <summary>
    ''' Reads only the first line of the CSV as column headers into mstrHeaders, then lists the
    ''' visible rows with a saved header whose selected header is absent. A blank selection counts as
    ''' missing unless the file has an empty header field. A file that cannot be read closes the
    ''' dialog as cancelled and gives Nothing.
    ''' </summary>
    Public Function CheckHeaderTitle(Optional ByVal FileName As String = "") As String()

        Dim blnStrHit As Boolean
        Dim i, j As Integer

        Dim objTextFieldParser As Microsoft.VisualBasic.FileIO.TextFieldParser

        ' An empty argument means the form's FileName; the check box handler passes none, Load
        ' passes FileName explicitly.
        If FileName = "" Then FileName = Me.mstrFileName

        'CSV読込開始 先頭行のみを取得→mstrHeaders()配列
        objTextFieldParser = New Microsoft.VisualBasic.FileIO.TextFieldParser(FileName, System.Text.Encoding.GetEncoding(932))

        With objTextFieldParser

            ' Fields split on commas, quoted fields may hold commas, and surrounding blanks are
            ' trimmed, so " AWB " matches a saved AWB.
            .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            .Delimiters = New String() {","}
            .HasFieldsEnclosedInQuotes = True
            .TrimWhiteSpace = True

            Try
                ' Only the first record is read. ReadFields gives Nothing for an empty file, which
                ' becomes an empty array below.
                Me.mstrHeaders = .ReadFields            'ヘッダー値が格納された配列を取得
            Catch ex As Exception
                MsgBox("ファイルの読み込みに失敗しました。" & vbCrLf & "処理を中止します。", MsgBoxStyle.Exclamation, Application.ProductName)
                ' Headers are cleared on a read failure so no list from an earlier file remains, and
                ' the dialog closes as cancelled.
                Me.mstrHeaders = Nothing
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Try
            ' Closed after the Try on both outcomes, so the file is released before the grid is
            ' checked or the dialog closes.
            .Close()

        End With
        ' 空のファイルや読めなかったファイルは見出しなしとして扱う（Nothing のままでは LBound/UBound が例外になる）
        If Me.mstrHeaders Is Nothing Then Me.mstrHeaders = New String() {}
        ' DialogResult stays Cancel after a failure, so any later call also returns Nothing, after
        ' reading the headers.
        If Me.DialogResult = Windows.Forms.DialogResult.Cancel Then Return Nothing

        Dim arrErrItems() As String = Nothing

        ' Row i is checked against setting FileHeader{i}, so the grid's row order must match the
        ' setting numbers.
        For i = 0 To Me.dgvMain.Rows.Count - 1

            blnStrHit = False

            With Me.dgvMain.Rows(i)

                ' A row with no saved header is left unmapped on purpose.
                If .Visible = True AndAlso My.Settings.Item("FileHeader" & i.ToString).ToString.Length > 0 Then

                    For j = 0 To UBound(Me.mstrHeaders)
                        ' The cell's current value is compared, not the saved setting. A saved
                        ' header absent from the file was shown blank, and blank matches only an
                        ' empty header field. Example: saved Pcs, headers AWB,Dest: the cell is
                        ' blank, nothing matches, and the row is reported.
                        If .Cells(2).Value = Me.mstrHeaders(j) Then
                            blnStrHit = True
                            Exit For
                        End If
                    Next

                    If blnStrHit = False Then '文字が合致しなければ、エラーItems()を追加↓

                        If arrErrItems Is Nothing Then
                            ' The array grows by one slot per missing row; Nothing means none were
                            ' found.
                            ReDim arrErrItems(0)
                        Else
                            ReDim Preserve arrErrItems(UBound(arrErrItems) + 1)
                        End If

                        Try
                            ' The reported name is the row's first-column item name, such as M/個数,
                            ' which ShowErrorNotFoundItems lists.
                            arrErrItems(UBound(arrErrItems)) = CStr(Me.dgvMain.Rows(i).Cells(0).Value)
                        Catch ex As Exception '値が空（キャストにより例外が発生）の場合、エラーItems()への追加を行わない
                        End Try

                    End If

                End If
            End With

        Next

        Return arrErrItems

    End Function


    ''' <summary>
    ''' Shows one warning listing each missing item on its own line; Nothing shows no message. For
    ''' {Airline, M/個数} the text is the heading line, a blank line, then " ・Airline" and " ・M/個数".
    ''' </summary>
    Private Sub ShowErrorNotFoundItems(ByVal ErrItems() As String)

        If ErrItems Is Nothing Then
            Exit Sub
        End If

        Dim strMessage As String = "選択したファイルには、次の列見出しが見つかりません。" & vbCrLf

        For i As Integer = LBound(ErrItems) To UBound(ErrItems)
            strMessage &= vbCrLf & " ・" & ErrItems(i)
        Next

        MsgBox(strMessage, MsgBoxStyle.Exclamation, Application.ProductName)

    End Sub


    ''' <summary>
    ''' Keeps mblnEnabledHeader, the grid and its caption in step with the check box; this also runs
    ''' when SetImportItems sets Checked during Load. Checking rereads the file's headers into
    ''' mstrHeaders, and the returned list is not used here; unchecking resets each header cell's
    ''' style.
    ''' </summary>
    Private Sub chkHeader_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHeader.CheckedChanged

        Me.mblnEnabledHeader = Me.chkHeader.Checked
        Me.dgvMain.Enabled = Me.mblnEnabledHeader
        Me.lblCaption.Enabled = Me.mblnEnabledHeader

        If Me.mblnEnabledHeader Then
            Me.dgvMain.ForeColor = Color.Black
            CheckHeaderTitle()
        Else
            Me.dgvMain.ForeColor = Color.Gray

            For i As Integer = 0 To Me.dgvMain.Rows.Count - 1
                Me.dgvMain.Rows(i).Cells(2).Style = Nothing
            Next

        End If

    End Sub


    Private Sub dgvMain_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMain.CellEndEdit

        Dim blnHitTitle As Boolean = False

        If Not (dgvMain.Item(e.ColumnIndex, e.RowIndex).Value Is Nothing) AndAlso _
           (dgvMain.Item(e.ColumnIndex, e.RowIndex).Value.ToString.Length > 0) Then
            Dim i As Integer
            For i = LBound(mstrHeaders) To UBound(mstrHeaders)
                If dgvMain.Item(e.ColumnIndex, e.RowIndex).Value = mstrHeaders(i) Then
                    blnHitTitle = True
                    Exit For
                End If
            Next

        End If

    End Sub

#End Region ' プライベートメソッド

#Region "プロパティ"

    ''' <summary>
    ''' Must be set before the form is shown, because SetImportItems reads its main type and print
    ''' settings during Load.
    ''' </summary>
    Public Property LabelItem() As CALPSLibrary.LabelItem

        Get
            Return Me.mobjLabelItem
        End Get
        Set(ByVal value As CALPSLibrary.LabelItem)
            Me.mobjLabelItem = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this changes only the field, not the check box or grid, and the check box handler
    ''' overwrites it.
    ''' </summary>
    Public Property EnabledHeader() As Boolean

        Get
            Return Me.mblnEnabledHeader
        End Get
        Set(ByVal value As Boolean)
            Me.mblnEnabledHeader = value
        End Set
    End Property

    ''' <summary>
    ''' Path read by Load and by CheckHeaderTitle when it is called with no file name.
    ''' </summary>
    Public Property FileName() As String

        Get
            Return Me.mstrFileName
        End Get
        Set(ByVal Value As String)
            Me.mstrFileName = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-Nothing array set before Load becomes the combo items without a file read there,
    ''' though CheckHeaderTitle may later replace it with the file's first line. The getter hands
    ''' out the field's own array.
    ''' </summary>
    Public Property Headers() As String()

        Get
            Return Me.mstrHeaders
        End Get
        Set(ByVal Value As String())
            mstrHeaders = Value
        End Set
    End Property

#End Region ' プロパティ
End Class
