' Hosts an editable freight-label grid in which each row holds carrier, master and house waybill
' fields, piece counts and a print count, and PrintLabel turns one row into printer command text.
' Cell events normalize and cross-fill entries such as carrier codes, logos, piece numbers and
' print counts, CellValidating refuses bad values, and after each row is validated
' SetPrintDataInfo marks it printable or colors its missing required cells. LabelItem must be set
' before the grid is used, because validation, navigation, row initialization and printing all
' read it without a null check, and SetDataGridView then shows the columns that label type needs.
' Column widths persist in a binary settings file that GetFreightDataSetting loads and that is
' rewritten on Validated. CSV files dropped on the grid are read, mapped to columns and can be
' written back in the same comma format.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.InteropServices

Public Class FreightDataGridView

#Region "Variables"
    ''' <summary>
    ''' Label definition supplied through LabelItem; its type, subtype and PrintSetting decide
    ''' column visibility, validation rules, focus moves and printing, so every handler that reads
    ''' it needs it set first.
    ''' </summary>
    Private mobjLabelItem As CALPSLibrary.LabelItem                             'ラベル情報
    ''' <summary>
    ''' Starts as a fresh default object so column widths can still be applied when no saved file
    ''' exists; GetFreightDataSetting replaces it with the deserialized copy and
    ''' SaveFreightDataSetting writes the current widths back into it.
    ''' </summary>
    Private mclsFreightDataSetting As FreightDataSetting = New FreightDataSetting

    ''' <summary>
    ''' These color and font fields only cache the last value read from or written to the grid; the
    ''' property getters refresh them from the grid, so the grid itself holds the real value.
    ''' </summary>
    Private mobjCellBackColor As System.Drawing.Color
    Private mobjAlternatingRowsBackColor As System.Drawing.Color
    Private mobjFreightDataFont As Font
    Private mobjFreightDataColor As System.Drawing.Color

    ''' <summary>
    ''' Read by CellEndEdit after each edit of the carrier, destination, house name and house
    ''' waybill columns; the carrier code column is never upper-cased here.
    ''' </summary>
    Private mblnUpperItems As Boolean                                           'ローマ字を大文字に変換するフラグ
    ''' <summary>
    ''' Applies to both the master and the house piece columns, and when set it overwrites any print
    ''' count already typed in the row.
    ''' </summary>
    Private mblnDefaultPrintValue As Boolean                                    '個数の入力時に発行枚数に自動でコピーするフラグ
    ''' <summary>
    ''' When False, an emptied carrier cell clears its partner cell and resets the logo,
    ''' unrecognized carrier text is refused in CellValidating, and CheckEnabledPrinting treats
    ''' blank carrier cells as missing.
    ''' </summary>
    Private mblnEnabledUnknownCarrier As Boolean                                'アンノウンキャリアを許可するフラグ

    ''' <summary>
    ''' Column names used for every cell and column lookup in this class; they must match the grid's
    ''' column Name values, and the Select Case blocks in the handlers switch on them.
    ''' </summary>
    Private ReadOnly MSTR_PRINTTARGET As String = "PrintTarget1"
    Private ReadOnly MSTR_PRINTED As String = "Printed1"
    Private ReadOnly MSTR_CARRIERLOGO As String = "CarrierLogo1"
    Private ReadOnly MSTR_AIRLINE As String = "Airline1"
    Private ReadOnly MSTR_AIRLINECODE As String = "AirlineCode1"
    Private ReadOnly MSTR_MAWBNO As String = "MAWBNo1"
    Private ReadOnly MSTR_MDESTINATION As String = "MDestination1"
    Private ReadOnly MSTR_MPIECES As String = "MPieces1"
    Private ReadOnly MSTR_HOUSENAME As String = "HouseName1"
    Private ReadOnly MSTR_HAWBNO As String = "HAWBNo1"
    Private ReadOnly MSTR_HDESTINATION As String = "HDestination1"
    Private ReadOnly MSTR_COLOR As String = "Color1"
    Private ReadOnly MSTR_HPIECES As String = "HPieces1"
    Private ReadOnly MSTR_HDEVPIECES As String = "HDevPieces1"
    Private ReadOnly MSTR_HPIECENO As String = "HPieceNo1"
    Private ReadOnly MSTR_ADDINFO As String = "AddInfo1"
    Private ReadOnly MSTR_PRINTVALUE As String = "PrintValue1"
    '-------------------------------------------------------------------------------
    '   INIファイル読み込み用取得情報
    '-------------------------------------------------------------------------------
    ''' <summary>
    ''' プロファイル・ストリング取得関数
    ''' </summary>
    ''' <param name="lpApplicationName">セクション名</param>
    ''' <param name="lpKeyName">エントリ名</param>
    ''' <param name="lpDefault">見つからない場合の設定値</param>
    ''' <param name="lpReturnedString">値が格納されるバッファ</param>
    ''' <param name="nSize">バッファサイズ</param>
    ''' <param name="lpFileName">INIファイルのパス</param>
    ''' <returns>コピーされた文字数が返ります</returns>
    ''' <remarks>バッファはバイト配列でバッファサイズを指定します。</remarks>
    Private Declare Auto Function GetPrivateProfileStringByByteArray Lib "kernel32.dll" Alias "GetPrivateProfileString" ( _
       <MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, _
       <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, _
       <MarshalAs(UnmanagedType.LPTStr)> ByVal lpDefault As String, _
       ByVal lpReturnedString() As [Byte], _
       ByVal nSize As UInt32, _
       <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As UInt32


    ''' <summary>
    ''' Settings file name; both loading and saving join it to gstrLocalAppPath with a backslash, so
    ''' the two always use the same path.
    ''' </summary>
    Private ReadOnly MSTR_SAVE_FDS As String = "FreightDataSetting.bin"            '設定保存ファイル
    ''' <summary>
    ''' Appended to the name returned by the logo lookup helpers before GetCarrierLogo searches
    ''' LogoFolder for it.
    ''' </summary>
    Private ReadOnly MSTR_EXT_LDT As String = ".ldt"                               '拡張子

#End Region

#Region "Constructor"
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
#End Region

#Region "Events"
#Region "dgeDataGridViewEx"
    ''' <summary>
    ''' セルの編集完了時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgeDataGridViewEx_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgeDataGridViewEx.CellEndEdit
        ' Runs after an edit is committed and fills dependent cells of the same row: a carrier
        ' entry derives the other carrier cell and the logo, text columns may be upper-cased, and
        ' piece counts may feed the print count and piece-number cells.
        Dim dgrTarget As DataGridViewRow = dgeDataGridViewEx.Rows(e.RowIndex)
        Dim strLogoFile As String

        Select Case dgeDataGridViewEx.Columns(e.ColumnIndex).Name

            Case MSTR_AIRLINE
                ' A cleared carrier cell stops here; CellValidating has already blanked the
                ' partner code and reset the logo when unknown carriers are not allowed.
                If dgrTarget.Cells(MSTR_AIRLINE).Value Is Nothing Then Exit Sub
                If mblnUpperItems = True Then dgrTarget.Cells(MSTR_AIRLINE).Value = dgrTarget.Cells(MSTR_AIRLINE).Value.ToString.ToUpper

                '3コードを設定
                dgrTarget.Cells(MSTR_AIRLINECODE).Value = CheckTwoLetter(dgrTarget.Cells(MSTR_AIRLINE).Value)

                'ロゴのファイル名を取得する
                strLogoFile = GetCarrierLogo(gobjClApp.LogoFolder, GetLogoFileTwoLetter(dgrTarget.Cells(MSTR_AIRLINE).Value) & MSTR_EXT_LDT)
                'ロゴのファイル名が取得できた場合
                If strLogoFile.Length > 0 Then
                    dgrTarget.Cells(MSTR_CARRIERLOGO).Value = Image.FromFile(strLogoFile)
                Else
                    'ロゴが見つからなかった場合はアンノウンキャリア
                    dgrTarget.Cells(MSTR_CARRIERLOGO).Value = My.Resources.Unkouwn
                End If

            Case MSTR_AIRLINECODE
                ' Mirror of the carrier case: CheckThreeCode fills the two-letter column from the
                ' code, and the logo name comes from GetLogoFileThreeCode; no upper-casing is done
                ' in this direction.
                If dgrTarget.Cells(MSTR_AIRLINECODE).Value Is Nothing Then Exit Sub

                '2コードを設定
                dgrTarget.Cells(MSTR_AIRLINE).Value = CheckThreeCode(dgrTarget.Cells(MSTR_AIRLINECODE).Value)

                'ロゴのファイル名を取得する
                strLogoFile = GetCarrierLogo(gobjClApp.LogoFolder, GetLogoFileThreeCode(dgrTarget.Cells(MSTR_AIRLINECODE).Value) & MSTR_EXT_LDT)
                'ロゴのファイル名が取得できた場合
                If strLogoFile.Length > 0 Then
                    dgrTarget.Cells(MSTR_CARRIERLOGO).Value = Image.FromFile(strLogoFile)
                Else
                    'ロゴが見つからなかった場合はアンノウンキャリア
                    dgrTarget.Cells(MSTR_CARRIERLOGO).Value = My.Resources.Unkouwn
                End If

            Case MSTR_MDESTINATION
                If dgrTarget.Cells(MSTR_MDESTINATION).Value Is Nothing Then Exit Sub
                If mblnUpperItems = True Then dgrTarget.Cells(MSTR_MDESTINATION).Value = dgrTarget.Cells(MSTR_MDESTINATION).Value.ToString.ToUpper

            ' Len of Nothing is 0, so a cleared count leaves the print count untouched; otherwise
            ' the print count becomes the same value whenever DefaultPrintValue is on.
            Case MSTR_MPIECES
                '発行枚数に個数を設定
                If Len(dgrTarget.Cells(MSTR_MPIECES).Value) > 0 And mblnDefaultPrintValue = True Then dgrTarget.Cells(MSTR_PRINTVALUE).Value = dgrTarget.Cells(MSTR_MPIECES).Value


            Case MSTR_HOUSENAME
                If dgrTarget.Cells(MSTR_HOUSENAME).Value Is Nothing Then Exit Sub
                If mblnUpperItems = True Then dgrTarget.Cells(MSTR_HOUSENAME).Value = dgrTarget.Cells(MSTR_HOUSENAME).Value.ToString.ToUpper

            Case MSTR_HAWBNO
                If dgrTarget.Cells(MSTR_HAWBNO).Value Is Nothing Then Exit Sub
                If mblnUpperItems = True Then dgrTarget.Cells(MSTR_HAWBNO).Value = dgrTarget.Cells(MSTR_HAWBNO).Value.ToString.ToUpper

            Case MSTR_HDESTINATION
                If dgrTarget.Cells(MSTR_HDESTINATION).Value Is Nothing Then Exit Sub
                If mblnUpperItems = True Then dgrTarget.Cells(MSTR_HDESTINATION).Value = dgrTarget.Cells(MSTR_HDESTINATION).Value.ToString.ToUpper

            Case MSTR_HPIECES
                '発行枚数に個数を設定
                If Len(dgrTarget.Cells(MSTR_HPIECES).Value) > 0 And mblnDefaultPrintValue = True Then dgrTarget.Cells(MSTR_PRINTVALUE).Value = dgrTarget.Cells(MSTR_HPIECES).Value

                ' Default piece numbers are written only when the piece-number column is shown: a
                ' count of 1 gives "1", any other count gives a range text, for example 3 gives
                ' "1-3".
                If dgeDataGridViewEx.Columns(MSTR_HPIECENO).Visible = True Then
                    If dgrTarget.Cells(MSTR_HPIECES).Value = 1 Then
                        dgrTarget.Cells(MSTR_HPIECENO).Value = "1"
                    ElseIf Not IsNothing(dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_HPIECES).Value) Then
                        dgrTarget.Cells(MSTR_HPIECENO).Value = "1-" & dgrTarget.Cells(MSTR_HPIECES).Value.ToString
                    End If

                    ' The Tag holds the comma list of pieces that PrintLabel prints from; it is
                    ' rebuilt here only when a Tag already exists, otherwise PrintLabel builds it
                    ' later from the cell text.
                    If dgeDataGridViewEx.Columns(e.ColumnIndex).Name = MSTR_HPIECES _
                    AndAlso dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_HPIECENO).Visible = True _
                    AndAlso Not IsNothing(dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_HPIECENO).Tag) Then

                        ' Sized to the house count, so a count of 3 gives indexes 0 to 2; only its
                        ' length is used below.
                        Dim arrPieces(0 To dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_HPIECES).Value - 1) As Long
                        Dim arrPieceTemp() As String
                        Dim lngPieceNoIndex As Long

                        '発行済みのPieceNoを削除
                        dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_HPIECENO).Tag = ""

                        ReDim arrPieceTemp(0 To arrPieces.Length - 1)
                        ' Writes the numbers 1 to n, so a count of 3 ends with the Tag "1,2,3".
                        For lngPieceNoIndex = 0 To arrPieces.Length - 1
                            arrPieceTemp(lngPieceNoIndex) = (lngPieceNoIndex + 1).ToString
                        Next

                        dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_HPIECENO).Tag = String.Join(",", arrPieceTemp)
                    End If

                End If

        End Select
    End Sub

    ''' <summary>
    ''' セルの入力時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgeDataGridViewEx_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgeDataGridViewEx.CellEnter
        ' Shows a hint for the entered column in the parent form's status label; the parent is
        ' assumed to be frmMain because stlLabel1 lives there.
        Dim frmParent As frmMain = Me.ParentForm
        Dim strMessage As String = ""
        ' Stays Nothing for editable columns so the status icon is cleared, and a column not
        ' listed below leaves both icon and text empty.
        Dim imgMkanri As Image = Nothing

        Select Case dgeDataGridViewEx.Columns(e.ColumnIndex).Name
            Case MSTR_PRINTTARGET
                imgMkanri = My.Resources.eventlogInfo
                strMessage = "参照のみ : 行がラベル発行可能の状態になるとチェックが表示されます。"

            Case MSTR_PRINTED
                imgMkanri = My.Resources.eventlogInfo
                strMessage = "参照のみ : 発行データがスプーラーに書き込まれるとチェックが表示されます。"

            Case MSTR_CARRIERLOGO
                imgMkanri = My.Resources.eventlogInfo
                strMessage = "参照のみ : キャリアのロゴを表示します。"

            Case MSTR_AIRLINE
                strMessage = "キャリアの2レターを入力します。"

            Case MSTR_AIRLINECODE
                strMessage = "キャリアの3コードを入力します。"

            Case MSTR_MAWBNO
                strMessage = "Air Waybill Numberを8桁で入力します。"

            Case MSTR_MDESTINATION
                strMessage = "マスタ部の仕向地を入力します。"

            Case MSTR_MPIECES
                strMessage = "マスタ部の個数を入力します。"

            Case MSTR_HOUSENAME
                strMessage = "House Air Waybill NumberのPrefixを入力します。"

            Case MSTR_HAWBNO
                strMessage = "House Air Waybill Numberを入力します。"

            Case MSTR_HDESTINATION
                strMessage = "ハウス部の仕向地を入力します。"

            Case MSTR_COLOR
                strMessage = "仕向地の背景に色を付ける場合に指定します。"

            Case MSTR_HPIECES
                strMessage = "ハウス部の個数を入力します。"

            Case MSTR_HDEVPIECES
                strMessage = "ハウス部の分割搬入個数を入力します。"

            Case MSTR_HPIECENO
                strMessage = "ハウス部のPiece Noを入力します。"

            Case MSTR_ADDINFO
                strMessage = "付加情報を入力します。"

            Case MSTR_PRINTVALUE
                strMessage = "ラベルの発行枚数を入力します。"

        End Select

        ' Both the image and the text are assigned on every entry so the previous column's hint
        ' never lingers.
        With frmParent.stlLabel1
            .Image = imgMkanri
            .Text = strMessage
        End With

    End Sub

    ''' <summary>
    ''' 入力後の値チェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' ・キャリアコードの存在チェックは非表示
    ''' ・AWBの7の倍数チェックは非表示
    ''' ・紳士の場合のHANBチェックは非表示
    ''' ・個数と、付加情報は表示
    ''' </remarks>
    Private Sub dgeDataGridViewEx_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgeDataGridViewEx.CellValidating
        ' FormattedValue is the text about to be committed; setting e.Cancel keeps the user in the
        ' cell until the value is corrected.
        Dim strValue As String = e.FormattedValue.ToString()
        ' Shared by the piece-count and print-count checks, which both require an Int32 of at
        ' least 1.
        Dim lngNum As Integer

        Select Case dgeDataGridViewEx.Columns(e.ColumnIndex).Name

            Case MSTR_AIRLINE
                'アンノウンキャリアが許可されていない場合、存在しないキャリアのチェック
                If mblnEnabledUnknownCarrier = False And strValue = "" Then
                    dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_CARRIERLOGO).Value = My.Resources.Unkouwn
                    dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_AIRLINECODE).Value = ""
                ElseIf mblnEnabledUnknownCarrier = False And CheckTwoLetter(strValue) = "" _
                   And Len(strValue) > 0 Then
                    ' Reached when the text is non-empty and CheckTwoLetter returns an empty
                    ' string; with unknown carriers allowed, any text passes.
                    MsgBox("キャリアが見つかりません。", MsgBoxStyle.Exclamation, Application.ProductName)
                    e.Cancel = True
                End If

            ' Same rules as the carrier column, with CheckThreeCode deciding recognition and the
            ' two-letter cell being blanked on empty input.
            Case MSTR_AIRLINECODE
                'アンノウンキャリアが許可されていない場合、存在しないキャリアのチェック
                If mblnEnabledUnknownCarrier = False And strValue = "" Then
                    dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_CARRIERLOGO).Value = My.Resources.Unkouwn
                    dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_AIRLINE).Value = ""
                ElseIf mblnEnabledUnknownCarrier = False And CheckThreeCode(strValue) = "" _
                   And Len(strValue) > 0 Then
                    MsgBox("キャリアが見つかりません。", MsgBoxStyle.Exclamation, Application.ProductName)
                    e.Cancel = True
                End If

            ' The check runs only when the print setting asks for it and the text is exactly 8
            ' characters long; other lengths pass here, though SetImportData still colors them as
            ' errors.
            Case MSTR_MAWBNO
                If mobjLabelItem.PrintSetting.CheckMAWBNo = True _
                AndAlso Len(strValue) = 8 _
                AndAlso CheckSeven(strValue) = False Then
                    MsgBox("Air Waybill Numberが正しくありません。", MsgBoxStyle.Exclamation, Application.ProductName)
                    e.Cancel = True
                End If

            Case MSTR_HAWBNO
                ' Which check applies depends on the subtype; subtypes not listed, such as the ULD
                ' tag subtypes sized in SetDataGridView, get no waybill check.
                Select Case mobjLabelItem.LabelSubType
                    Case enmSubTypeCargo.CargoHAWB
                        '通常
                        If mobjLabelItem.PrintSetting.CheckHAWBNo = True _
                        AndAlso Len(strValue) = 8 _
                        AndAlso CheckSeven(strValue) = False Then
                            MsgBox("House Air Waybill Numberが正しくありません。", MsgBoxStyle.Exclamation, Application.ProductName)
                            e.Cancel = True
                        End If
                    Case enmSubTypeCargo.CargoHAWBALLCODE
                        ' This subtype always calls CheckSevenQUARARIA with the row's house name
                        ' cell, regardless of CheckHAWBNo or text length.
                        If CheckSevenQUARARIA(strValue, dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_HOUSENAME).Value) = False Then
                            MsgBox("House Air Waybill Numberが正しくありません。", MsgBoxStyle.Exclamation)
                            e.Cancel = True
                        End If
                End Select

            ' An empty value is accepted; otherwise it must parse as Int32 and be at least 1, so
            ' "0", "-2" and "1.5" are refused.
            Case MSTR_MPIECES, MSTR_HPIECES, MSTR_HDEVPIECES
                If Len(strValue) > 0 Then
                    If Int32.TryParse(strValue, lngNum) = False _
                        Or lngNum <= 0 Then
                        MsgBox("1以上の整数を指定してください。", MsgBoxStyle.Exclamation, Application.ProductName)
                        e.Cancel = True
                    Else

                        '分割搬入個数の最大数を制限する
                        With dgeDataGridViewEx.Rows(e.RowIndex)
                            ' The split-delivery limit is checked only when that column is visible
                            ' and the edited column is one of the two house counts; master count
                            ' edits skip it.
                            If .Cells(MSTR_HDEVPIECES).Visible = True Then
                                Dim blnEnabledValidating As Boolean = False, strComparePieces As String = ""
                                If dgeDataGridViewEx.Columns(e.ColumnIndex).Name = MSTR_HPIECES _
                                OrElse dgeDataGridViewEx.Columns(e.ColumnIndex).Name = MSTR_HDEVPIECES Then
                                    If dgeDataGridViewEx.Columns(e.ColumnIndex).Name = MSTR_HPIECES Then
                                        strComparePieces = MSTR_HDEVPIECES
                                    Else
                                        strComparePieces = MSTR_HPIECES
                                    End If

                                    '比較するセルの値入力を確認
                                    If .Cells(strComparePieces).Value <> Nothing Then
                                        If Len(.Cells(strComparePieces).Value) > 0 Then blnEnabledValidating = True
                                    End If

                                    If blnEnabledValidating = True Then
                                        Dim lngoutValue As Integer = 0
                                        If Int32.TryParse(.Cells(strComparePieces).Value, lngoutValue) = True Then
                                            ' Editing the split count to 5 while the house count
                                            ' holds 3 gives lngoutValue 3 below lngNum 5 and is
                                            ' refused; editing the house count to 3 while the
                                            ' split count is 5 fails the else branch the same way.
                                            If strComparePieces = MSTR_HPIECES Then
                                                If lngoutValue < lngNum Then
                                                    MsgBox("分割搬入個数は、H/個数以下の値を入力して下さい。", MsgBoxStyle.Exclamation, Application.ProductName)
                                                    e.Cancel = True
                                                End If
                                            Else
                                                If lngNum < lngoutValue Then
                                                    MsgBox("分割搬入個数は、H/個数以下の値を入力して下さい。", MsgBoxStyle.Exclamation, Application.ProductName)
                                                    e.Cancel = True
                                                End If
                                            End If
                                        Else
                                            ' A partner cell whose text does not parse as Int32 is
                                            ' refused with the same message.
                                            MsgBox("分割搬入個数は、H/個数以下の値を入力して下さい。", MsgBoxStyle.Exclamation, Application.ProductName)
                                            e.Cancel = True
                                        End If
                                    End If
                                End If
                            End If
                        End With

                    End If
                End If

            Case MSTR_HPIECENO
                ' Also runs on empty text when the house count is numeric; IsCountup returning
                ' Nothing is taken as invalid input.
                If strValue.Length > 0 _
                OrElse (IsNumeric(dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_HPIECES).Value) And strValue.Length = 0) Then
                    Dim arrPieces() As Long = IsCountup(strValue, "-", ",")

                    If arrPieces Is Nothing Then
                        MsgBox("H/Piece Noは、数値、ハイフン、カンマで指定してください。。", MsgBoxStyle.Exclamation, Application.ProductName)
                        e.Cancel = True
                    Else

                        '発行枚数
                        dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_PRINTVALUE).Value = arrPieces.Length.ToString

                        Dim lngPieceNoIndex As Long
                        Dim arrPieceTemp() As String
                        '発行済みのPieceNoを削除
                        dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_HPIECENO).Tag = ""

                        ' The Tag becomes the returned numbers joined by commas, the list
                        ' PrintLabel later prints one command per entry from.
                        ReDim arrPieceTemp(0 To arrPieces.Length - 1)
                        For lngPieceNoIndex = 0 To arrPieces.Length - 1
                            arrPieceTemp(lngPieceNoIndex) = arrPieces(lngPieceNoIndex).ToString
                        Next

                        dgeDataGridViewEx.Rows(e.RowIndex).Cells(MSTR_HPIECENO).Tag = String.Join(",", arrPieceTemp)

                    End If
                End If

            Case MSTR_PRINTVALUE
                ' Same positive-integer rule as the piece counts; an empty print count passes here
                ' but CheckEnabledPrinting reports it as missing.
                If Len(strValue) > 0 Then
                    If Int32.TryParse(strValue, lngNum) = False _
                        Or lngNum <= 0 Then
                        MsgBox("1以上の整数を指定してください。", MsgBoxStyle.Exclamation, Application.ProductName)
                        e.Cancel = True
                    End If
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Handling this event replaces the grid's default error dialog, and Cancel is set so the
    ''' failed operation is not carried out.
    ''' </summary>
    Private Sub dgeDataGridViewEx_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgeDataGridViewEx.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' ドラッグアンドドロップされた時の処理を設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgeDataGridViewEx_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgeDataGridViewEx.DragDrop
        ' Imports each dropped .csv file in turn through the import dialog, then ImportFreightData
        ' and SetImportData; files with other extensions are skipped silently.
        Dim filePaths As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        Dim FreightData As ArrayList
        Dim blnSetedData As Boolean

        For FilePathIndex As Integer = 0 To filePaths.Length - 1
            ' The extension test is case-insensitive because it is lower-cased first.
            If Path.GetExtension(filePaths(FilePathIndex)).ToLower = ".csv" Then
                Dim frmImportFreightData As New frmImportFreightData

                With frmImportFreightData
                    ' The dialog receives the label definition and path, and after OK its
                    ' EnabledHeader says whether the first record is a header.
                    .LabelItem = LabelItem
                    .FileName = filePaths(FilePathIndex)

                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                        '処理中はカーソルの表示をを砂時計にする
                        Me.UseWaitCursor = True

                        'CSVファイルをインポート
                        FreightData = ImportFreightData(filePaths(FilePathIndex))

                        '読み込みに失敗した場合
                        If FreightData Is Nothing Then
                            ' ImportFreightData has already shown its own message, and leaving the
                            ' loop also abandons any remaining dropped files.
                            Me.UseWaitCursor = False
                            Exit For
                        End If

                        ' A header-only or empty file has at most one record and an empty headerless file has none.
                        ' Either case also stops the remaining dropped files.
                        If .EnabledHeader = True And FreightData.Count <= 1 Then
                            MessageBox.Show(My.Resources.STR_MSG0026, My.Resources.STR_MSG0027, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Me.UseWaitCursor = False
                            Exit For
                        ElseIf .EnabledHeader = False And FreightData.Count = 0 Then
                            MessageBox.Show(My.Resources.STR_MSG0026, My.Resources.STR_MSG0027, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Me.UseWaitCursor = False
                            Exit For
                        End If

                        If Not FreightData Is Nothing Then
                            ' The results are OR-ed, so one file that imports successfully is
                            ' enough for the completion message.
                            blnSetedData = blnSetedData Or SetImportData(FreightData, .EnabledHeader)
                        End If

                        Me.UseWaitCursor = False
                    End If

                End With

            End If
        Next

        'インポート完了メッセージ
        If blnSetedData = True Then
            ' Shown once after all files, and only when at least one SetImportData call returned
            ' True.
            MsgBox("インポートが完了しました。", MsgBoxStyle.Information, Application.ProductName)
        End If
    End Sub

    ''' <summary>
    ''' ドラック＆ドロップ許可
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgeDataGridViewEx_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgeDataGridViewEx.DragEnter
        ' Only file drops show the copy cursor; the extension filter happens in DragDrop.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' フォーカスが入った時のカレントセルの設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgeDataGridViewEx_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgeDataGridViewEx.GotFocus
        ' When focus arrives on column 0, moves the current cell to the first carrier column
        ' chosen by AirlineMethod (0 for the two-letter column, 1 for the code column); Hw labels
        ' always go to the house waybill column.
        Dim objPrintSetting As CALPSLibrary.PrintSetting = mobjLabelItem.PrintSetting
        With dgeDataGridViewEx
            Try
                ' Any exception, for example when there is no current row, is swallowed so the
                ' focus change itself never fails.
                If mobjLabelItem.LabelMainType = EnumLabelItemType.Combi Or mobjLabelItem.LabelMainType = EnumLabelItemType.Mw Then
                    'シンガポール
                    If objPrintSetting.AirlineMethod = 0 And .CurrentCell.ColumnIndex = 0 Then
                        .CurrentCell = .Rows(.CurrentRow.Index).Cells(MSTR_AIRLINE)
                    ElseIf objPrintSetting.AirlineMethod = 1 And .CurrentCell.ColumnIndex = 0 Then
                        .CurrentCell = .Rows(.CurrentRow.Index).Cells(MSTR_AIRLINECODE)
                    End If
                ElseIf objPrintSetting.LabelMainType = EnumLabelItemType.Hw Then
                    '紳士
                    .CurrentCell = .Rows(.CurrentRow.Index).Cells(MSTR_HAWBNO)
                End If
            Catch ex As Exception

            End Try

        End With
    End Sub

    ''' <summary>
    ''' キー入力時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgeDataGridViewEx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgeDataGridViewEx.KeyDown
        ' Redirects Tab, Enter and arrow moves around the print count and carrier columns;
        ' e.Handled is never set, so the grid's own handling of the key still runs after these
        ' reassignments.
        Dim intAirlineMethod As Integer = mobjLabelItem.PrintSetting.AirlineMethod

        ' Mono では開いたばかりの表にカレントセルがないままキーが届く
        If dgeDataGridViewEx.CurrentCell Is Nothing Then Exit Sub
        With dgeDataGridViewEx
            Dim intCurrentRowIndex As Integer = .CurrentRow.Index
            Dim intCurrentColumnIndex As Integer = .CurrentCell.ColumnIndex

            '発行枚数の次は、HAWBNo
            ' Or Enter or Tab must not be Shift
            '発行枚数の次は、キャリアロゴ列へ
            ' Or Enter or Tab must not be Shift
            If intCurrentColumnIndex = .Columns(MSTR_PRINTVALUE).Index Then
                If e.KeyCode = Keys.Right _
                Or (e.Shift = False And e.KeyCode = Keys.Tab) _
                Or e.KeyCode = Keys.Enter Then
                    If mobjLabelItem.LabelMainType = EnumLabelItemType.Hw Then
                        Try
                            ' Item throws when the next row index is past the end, so the catch
                            ' keeps the cursor in the current row.
                            .CurrentCell = dgeDataGridViewEx.Item(.Columns(MSTR_HAWBNO).Index - 1, intCurrentRowIndex + 1)
                        Catch ex As Exception
                            .CurrentCell = dgeDataGridViewEx.Item(.Columns(MSTR_HAWBNO).Index - 1, intCurrentRowIndex)
                        End Try
                    Else
                        ' AirlineMethod 0 starts rows at the two-letter carrier column, any other
                        ' value at the code column.
                        If intAirlineMethod = 0 Then
                            Try
                                .CurrentCell = dgeDataGridViewEx.Item(.Columns(MSTR_AIRLINE).Index - 1, intCurrentRowIndex + 1)
                            Catch ex As Exception
                                .CurrentCell = dgeDataGridViewEx.Item(.Columns(MSTR_AIRLINE).Index - 1, intCurrentRowIndex)
                            End Try
                        Else
                            Try
                                .CurrentCell = dgeDataGridViewEx.Item(.Columns(MSTR_AIRLINECODE).Index - 1, intCurrentRowIndex + 1)
                            Catch ex As Exception
                                .CurrentCell = dgeDataGridViewEx.Item(.Columns(MSTR_AIRLINECODE).Index - 1, intCurrentRowIndex)
                            End Try
                        End If
                    End If
                End If
            End If

            '　キャリア列では左でキャリアコード列へ
            If intAirlineMethod = 0 And intCurrentColumnIndex = .Columns(MSTR_AIRLINE).Index Then
                If e.KeyCode = Keys.Left Or (e.Shift = True And e.KeyCode = Keys.Tab) Then
                    .CurrentCell = dgeDataGridViewEx.Item(.Columns(MSTR_MAWBNO).Index - 1, intCurrentRowIndex)

                ElseIf e.KeyCode = Keys.Right _
                Or (e.Shift = False And e.KeyCode = Keys.Tab) _
                Or e.KeyCode = Keys.Enter Then
                    .CurrentCell = dgeDataGridViewEx.Item(.Columns(MSTR_MAWBNO).Index - 1, intCurrentRowIndex)

                End If
            End If

            'キャリアコード列では左でMAWBNo列へ
            If intAirlineMethod = 1 And intCurrentColumnIndex = .Columns(MSTR_AIRLINECODE).Index Then
                ' In the code column, backward keys target the master waybill column itself and
                ' forward keys one column left of it.
                If (e.KeyCode = Keys.Left Or (e.Shift = True And e.KeyCode = Keys.Tab)) Then
                    .CurrentCell = dgeDataGridViewEx.Item(.Columns(MSTR_MAWBNO).Index, intCurrentRowIndex)

                ElseIf e.KeyCode = Keys.Right _
                Or (e.Shift = False And e.KeyCode = Keys.Tab) _
                Or e.KeyCode = Keys.Enter Then
                    .CurrentCell = dgeDataGridViewEx.Item(.Columns(MSTR_MAWBNO).Index - 1, intCurrentRowIndex)

                End If
            End If

            'MAWBNo列では左でキャリアコード列へ
            If intAirlineMethod = 0 And intCurrentColumnIndex = .Columns(MSTR_MAWBNO).Index Then
                ' Backward keys from the master waybill column with method 0 target one column
                ' right of the two-letter carrier column.
                If e.KeyCode = Keys.Left Or (e.Shift = True And e.KeyCode = Keys.Tab) Then
                    .CurrentCell = dgeDataGridViewEx.Item(.Columns(MSTR_AIRLINE).Index + 1, intCurrentRowIndex)
                End If
            End If

            ' Delete blanks the current cell directly without entering edit mode; the logo column
            ' is excluded because it holds an image.
            If e.KeyCode = Keys.Delete And Not intCurrentColumnIndex = .Columns(MSTR_CARRIERLOGO).Index Then
                .CurrentCell.Value = ""
            End If

        End With
    End Sub

    ''' <summary>
    ''' 行が追加された時に追加した行の位置を取得
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgeDataGridViewEx_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgeDataGridViewEx.RowsAdded
        ' sender is late-bound here; once the grid has more than one row, the last row, the fresh
        ' input row, gets the default images, house name and color list.
        If sender.RowCount > 1 Then
            InitializeFreightData(sender.rowcount - 1)
        End If
    End Sub

    ''' <summary>
    ''' Mono の DataGridView はハンドルを作った後で新しい行を作り直し、設定した初期値がなくなるので、
    ''' 作り直した新しい行に初期値を設定する。
    ''' </summary>
    Private Sub dgeDataGridViewEx_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgeDataGridViewEx.HandleCreated
        If gblnMono Then dgeDataGridViewEx.BeginInvoke(New Action(Sub() InitializeFreightData(dgeDataGridViewEx.NewRowIndex)))
    End Sub

    Private Sub FreightDataGridView_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        ' Column widths are saved each time the control validates, which keeps the settings file
        ' current without an explicit save step.
        SaveFreightDataSetting()
    End Sub
#End Region

#End Region

#Region "PublicFunctions"
    ''' <summary>
    ''' Builds a FreightData from the label definition and the given row, then returns its printer
    ''' command text; EndCommand is passed only to the last command produced.
    ''' </summary>
    Friend Function PrintLabel(ByVal RowNumber As Integer, _
                               Optional ByVal EndCommand As Boolean = True) As String
        Dim clFreightData As New CALPSLibrary.FreightData
        Dim dgrTarget As DataGridViewRow
        Dim strReturn As String

        With clFreightData
            .FreightData = New CALPSLibrary.FreightData

            'ドライバーファイル
            .DriverFile = mobjLabelItem.DriverFile
            'フォルダー名
            .LBFolder = mobjLabelItem.LBFolder

            .LabelMainType = mobjLabelItem.LabelMainType
            .LabelSubType = mobjLabelItem.LabelSubType

            '印刷情報
            .PrintSetting = mobjLabelItem.PrintSetting
        End With

        ' Each field is copied only when its cell is not Nothing, so blank cells keep whatever
        ' FreightData starts with.
        dgrTarget = dgeDataGridViewEx.Rows(RowNumber)
        With clFreightData
            'フォームパス
            If Not mobjLabelItem.PrintSetting.File Is Nothing Then
                clFreightData.Form = mobjLabelItem.PrintSetting.File
            End If
            'キャリア
            If Not dgrTarget.Cells(MSTR_AIRLINE).Value Is Nothing Then
                clFreightData.Airline = dgrTarget.Cells(MSTR_AIRLINE).Value
            End If
            'キャリアコード
            If Not dgrTarget.Cells(MSTR_AIRLINECODE).Value Is Nothing Then
                clFreightData.AirlineCode = dgrTarget.Cells(MSTR_AIRLINECODE).Value
            End If
            'M/AWBNo
            If Not dgrTarget.Cells(MSTR_MAWBNO).Value Is Nothing Then
                clFreightData.MAWBNo = dgrTarget.Cells(MSTR_MAWBNO).Value
            End If
            'M/Destination
            If Not dgrTarget.Cells(MSTR_MDESTINATION).Value Is Nothing Then
                clFreightData.MDestination = dgrTarget.Cells(MSTR_MDESTINATION).Value
            End If
            'M/Pieces
            If Not dgrTarget.Cells(MSTR_MPIECES).Value Is Nothing Then
                clFreightData.MPieces = dgrTarget.Cells(MSTR_MPIECES).Value
            End If
            'HouseName
            If Not dgrTarget.Cells(MSTR_HOUSENAME).Value Is Nothing Then
                clFreightData.HouseName = dgrTarget.Cells(MSTR_HOUSENAME).Value
            End If
            'HAWBNo
            If Not dgrTarget.Cells(MSTR_HAWBNO).Value Is Nothing Then
                clFreightData.HAWBNo = dgrTarget.Cells(MSTR_HAWBNO).Value
            End If
            'H/Destination
            If Not dgrTarget.Cells(MSTR_HDESTINATION).Value Is Nothing Then
                clFreightData.HDestination = dgrTarget.Cells(MSTR_HDESTINATION).Value
            End If
            'H/Pieces
            If Not dgrTarget.Cells(MSTR_HPIECES).Value Is Nothing Then
                clFreightData.HPieces = dgrTarget.Cells(MSTR_HPIECES).Value
            End If
            '色分け
            If Not dgrTarget.Cells(MSTR_COLOR).Value Is Nothing Then
                ' The color cell's text is the key into the Distination INI section; its first
                ' field becomes the back color and its second the fore color.
                clFreightData.ForeColor = GetCmbForeColor(dgrTarget.Cells(MSTR_COLOR).Value)
            End If
            If Not dgrTarget.Cells(MSTR_COLOR).Value Is Nothing Then
                clFreightData.BackColor = GetCmbBackColor(dgrTarget.Cells(MSTR_COLOR).Value)
            End If
            'H/DevPieces
            If Not dgrTarget.Cells(MSTR_HDEVPIECES).Value Is Nothing Then
                clFreightData.HDevPieces = dgrTarget.Cells(MSTR_HDEVPIECES).Value
            End If
            'Addinfo
            If Not dgrTarget.Cells(MSTR_ADDINFO).Value Is Nothing Then
                clFreightData.AddInfo = dgrTarget.Cells(MSTR_ADDINFO).Value
            End If
            '印刷枚数
            If Not dgrTarget.Cells(MSTR_PRINTVALUE).Value Is Nothing Then
                clFreightData.PrintValue = dgrTarget.Cells(MSTR_PRINTVALUE).Value
            End If
        End With

        ' For this printer type one command covers the row, whatever piece numbers it holds.
        If gobjClApp.Printer = CALPSLibrary.App.LabelPrinters.PanasonicPrinter Then
            Return clFreightData.CreatePrintCommand(EndCommand, 0, -1, 0)
        Else

            ' Column 14 is the Piece No column per SetDataGridView; when visible, one command is
            ' produced per listed piece.
            If dgeDataGridViewEx.Columns(14).Visible = True Then
                strReturn = ""
                ' An unset or empty Tag is rebuilt from the cell text through IsCountup, the same
                ' list CellValidating stores.
                If dgeDataGridViewEx.Rows(RowNumber).Cells(MSTR_HPIECENO).Tag = "" Then
                    Dim arrPieces() As Long = IsCountup(dgeDataGridViewEx.Rows(RowNumber).Cells(MSTR_HPIECENO).Value, "-", ",")
                    Dim arrPieceTemp(0 To arrPieces.Length - 1) As String
                    Dim lngCounter As Long

                    For lngCounter = 0 To arrPieces.Length - 1
                        arrPieceTemp(lngCounter) = arrPieces(lngCounter).ToString
                    Next

                    dgeDataGridViewEx.Rows(RowNumber).Cells(MSTR_HPIECENO).Tag = String.Join(",", arrPieceTemp)
                End If

                ' For the Tag "1,2,3" the loop runs indexes 0 and 1 with EndCommand False; it
                ' leaves lngIndex at 2, so the final command for piece 3 carries the caller's
                ' EndCommand.
                Dim arrPiece() As String = Split(dgeDataGridViewEx.Rows(RowNumber).Cells(MSTR_HPIECENO).Tag, ",")
                Dim lngIndex As Long

                For lngIndex = 0 To arrPiece.Length - 2
                    strReturn &= clFreightData.CreatePrintCommand(False, 0, -1, Long.Parse(arrPiece(lngIndex)))
                Next

                Return strReturn & clFreightData.CreatePrintCommand(EndCommand, 0, -1, Long.Parse(arrPiece(lngIndex)))

            Else
                ' Without a piece-number column a single command is returned.
                Return clFreightData.CreatePrintCommand(EndCommand, 0, 1, 0)
            End If
        End If
    End Function

    ''' <summary>
    ''' Shows and hides the fixed-index columns by label type and print settings, and sets the house
    ''' waybill length; call it after LabelItem is set.
    ''' </summary>
    Friend Sub SetDataGridView()
        With mobjLabelItem
            'キャリアロゴ
            dgeDataGridViewEx.Columns(2).Visible = .LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Mw
            'キャリア
            dgeDataGridViewEx.Columns(3).Visible = .LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Mw
            'キャリアコード
            dgeDataGridViewEx.Columns(4).Visible = .LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Mw
            'M/AWB No
            dgeDataGridViewEx.Columns(5).Visible = .LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Mw
            'M/仕向地
            dgeDataGridViewEx.Columns(6).Visible = .LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Mw
            'M/個数
            dgeDataGridViewEx.Columns(7).Visible = (.LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Mw) And .PrintSetting.EnabledPieces
            'House Name
            dgeDataGridViewEx.Columns(8).Visible = (.LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Hw) _
            And (.LabelSubType = enmSubTypeCargo.CargoHAWB Or .LabelSubType = enmSubTypeCargo.CargoHAWBALLCODE)
            'H/AWB No
            dgeDataGridViewEx.Columns(9).Visible = .LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Hw
            'H/仕向地
            dgeDataGridViewEx.Columns(10).Visible = .LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Hw
            '色分け
            dgeDataGridViewEx.Columns(11).Visible = (.LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Hw) And .PrintSetting.EnabledColor
            'H/個数
            dgeDataGridViewEx.Columns(12).Visible = .LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Hw
            '分割搬入個数
            dgeDataGridViewEx.Columns(13).Visible = (.LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Hw) And .PrintSetting.EnabledDevPieces
            'Piece No
            If Not mobjLabelItem.PrintSetting.Barcodes Is Nothing Then
                ' Piece numbers appear only for Combi and Hw labels whose PieceCount barcode has
                ' an order of at least 1; without a barcode list the column stays hidden.
                dgeDataGridViewEx.Columns(14).Visible = (.LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Hw) And .PrintSetting.Barcodes(CALPSLibrary.Barcode.enmBarcodes.PieceCount).Order >= 1
            Else
                dgeDataGridViewEx.Columns(14).Visible = False
            End If
            '付加情報
            dgeDataGridViewEx.Columns(15).Visible = .PrintSetting.EnabledAddInfo
            'Barcodeが設定されている場合
            If Not mobjLabelItem.PrintSetting.Barcodes Is Nothing Then
                ' The print count becomes read-only when piece numbers drive it, since
                ' piece-number validation writes the count; without a barcode list the ReadOnly
                ' state is left unchanged.
                dgeDataGridViewEx.Columns(16).ReadOnly = .PrintSetting.Barcodes(CALPSLibrary.Barcode.enmBarcodes.PieceCount).Order >= 1
            End If

            ' Only the four listed subtypes set a limit of 8, 12 or 16 characters; any other
            ' subtype keeps the column's current limit.
            If .LabelMainType = EnumLabelItemType.Combi Or .LabelMainType = EnumLabelItemType.Hw Then
                'House AirWayBillNo
                Select Case .LabelSubType
                    Case enmSubTypeCargo.CargoHAWB, enmSubTypeCargo.CargoHAWBALLCODE
                        CType(dgeDataGridViewEx.Columns(9), DataGridViewTextBoxColumn).MaxInputLength = 8
                    Case enmSubTypeCargo.ULDTagAL2M
                        CType(dgeDataGridViewEx.Columns(9), DataGridViewTextBoxColumn).MaxInputLength = 12
                    Case enmSubTypeCargo.ULDTagAL2MALL
                        CType(dgeDataGridViewEx.Columns(9), DataGridViewTextBoxColumn).MaxInputLength = 16
                End Select

            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the saved column layout if the file exists, then applies widths, header height, font
    ''' and colors to the grid.
    ''' </summary>
    Public Sub GetFreightDataSetting()
        '設定ファイルがある場合
        If File.Exists(gstrLocalAppPath & "\" & MSTR_SAVE_FDS) Then
            Dim objStream As Stream = File.OpenRead(gstrLocalAppPath & "\" & MSTR_SAVE_FDS)
            Dim formatter As New BinaryFormatter()
            Try
                mclsFreightDataSetting = CType(formatter.Deserialize(objStream), FreightDataSetting)
                'キャストに失敗した場合
            Catch ex As Exception
                ' When Err.Number is 5 the user is told, the file is deleted so the next load
                ' starts from defaults, and Exit Sub skips applying any layout.
                If Err.Number = 5 Then
                    MessageBox.Show(My.Resources.STR_MSG0024, My.Resources.STR_MSG0025, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    objStream.Close()
                    File.Delete(gstrLocalAppPath & "\" & MSTR_SAVE_FDS)
                    Err.Clear()
                    Exit Sub
                End If

            End Try
            ' Other exceptions fall through, leaving the previous settings object in place before
            ' the widths are applied.
            objStream.Close()
        End If

        'デフォルト設定を適応
        With dgeDataGridViewEx
            ' Applied whether the object came from the file or is the default one built with the
            ' field.
            .Columns(0).Width = mclsFreightDataSetting.mintColWidth0
            .Columns(1).Width = mclsFreightDataSetting.mintColWidth1
            .Columns(2).Width = mclsFreightDataSetting.mintColWidth2
            .Columns(3).Width = mclsFreightDataSetting.mintColWidth3
            .Columns(4).Width = mclsFreightDataSetting.mintColWidth4
            .Columns(5).Width = mclsFreightDataSetting.mintColWidth5
            .Columns(6).Width = mclsFreightDataSetting.mintColWidth6
            .Columns(7).Width = mclsFreightDataSetting.mintColWidth7
            .Columns(8).Width = mclsFreightDataSetting.mintColWidth8
            .Columns(9).Width = mclsFreightDataSetting.mintColWidth9
            .Columns(10).Width = mclsFreightDataSetting.mintColWidth10
            .Columns(11).Width = mclsFreightDataSetting.mintColWidth11
            .Columns(12).Width = mclsFreightDataSetting.mintColWidth12
            .Columns(13).Width = mclsFreightDataSetting.mintColWidth13
            .Columns(14).Width = mclsFreightDataSetting.mintColWidth14
            .Columns(15).Width = mclsFreightDataSetting.mintColWidth15
            .Columns(16).Width = mclsFreightDataSetting.mintColWidth16

            .ColumnHeadersHeight = mclsFreightDataSetting.mintColumnHeadersHeight
            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Font and colors come from application settings, not from the settings file.
            .Font = My.Settings.FreightDataFont
            .DefaultCellStyle.BackColor = My.Settings.ColorBody
            .ForeColor = My.Settings.FreightDataForeColor
            ' Mono の DataGridView は Font と ForeColor をセルに渡さないので、行の既定スタイルにも設定する。
            .RowsDefaultCellStyle.Font = .Font
            .RowsDefaultCellStyle.ForeColor = .ForeColor

        End With


    End Sub

    ''' <summary>
    ''' 印刷データの設定をシリアライズして保存
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveFreightDataSetting()
        ' Copies the current widths and header height into the settings object, then serializes it
        ' with BinaryFormatter to the file GetFreightDataSetting reads.
        Dim objStream As Stream
        Dim formatter As BinaryFormatter

        With dgeDataGridViewEx
            mclsFreightDataSetting.mintColWidth0 = .Columns(0).Width
            mclsFreightDataSetting.mintColWidth1 = .Columns(1).Width
            mclsFreightDataSetting.mintColWidth2 = .Columns(2).Width
            mclsFreightDataSetting.mintColWidth3 = .Columns(3).Width
            mclsFreightDataSetting.mintColWidth4 = .Columns(4).Width
            mclsFreightDataSetting.mintColWidth5 = .Columns(5).Width
            mclsFreightDataSetting.mintColWidth6 = .Columns(6).Width
            mclsFreightDataSetting.mintColWidth7 = .Columns(7).Width
            mclsFreightDataSetting.mintColWidth8 = .Columns(8).Width
            mclsFreightDataSetting.mintColWidth9 = .Columns(9).Width
            mclsFreightDataSetting.mintColWidth10 = .Columns(10).Width
            mclsFreightDataSetting.mintColWidth11 = .Columns(11).Width
            mclsFreightDataSetting.mintColWidth12 = .Columns(12).Width
            mclsFreightDataSetting.mintColWidth13 = .Columns(13).Width
            mclsFreightDataSetting.mintColWidth14 = .Columns(14).Width
            mclsFreightDataSetting.mintColWidth15 = .Columns(15).Width
            mclsFreightDataSetting.mintColWidth16 = .Columns(16).Width

            mclsFreightDataSetting.mintColumnHeadersHeight = .ColumnHeadersHeight
        End With

        ' File.Create overwrites any earlier file each time the control validates.
        objStream = File.Create(gstrLocalAppPath & "\" & MSTR_SAVE_FDS)
        formatter = New BinaryFormatter()
        formatter.Serialize(objStream, mclsFreightDataSetting)
        objStream.Close()

    End Sub

    ''' <summary>
    ''' 行の初期値を設定
    ''' </summary>
    ''' <param name="RowIndex">行インデックス</param>
    ''' <remarks></remarks>
    Public Sub InitializeFreightData(ByVal RowIndex As Integer)
        ' Puts placeholder images in the status and logo cells and the print setting's house name
        ' into a row, plus the color list when that column is shown.
        With dgeDataGridViewEx.Rows(RowIndex)
            .Cells(MSTR_PRINTTARGET).Value = My.Resources.NoImage
            .Cells(MSTR_PRINTED).Value = My.Resources.NoImage
            .Cells(MSTR_CARRIERLOGO).Value = My.Resources.Unkouwn
            .Cells(MSTR_HOUSENAME).Value = mobjLabelItem.PrintSetting.HouseName
        End With

        ' The color cell becomes a combo box only when the column is visible; otherwise it keeps
        ' its plain cell.
        If dgeDataGridViewEx.Rows(RowIndex).Cells(MSTR_COLOR).Visible = True Then SetColorCmbItem(RowIndex)
    End Sub

    ''' <summary>
    ''' 色分けのコンボボックスに項目を設定
    ''' </summary>
    ''' <param name="iRow">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetColorCmbItem(ByVal iRow As Integer)
        ' Replaces the row's color cell with a combo box listing the key names of the Distination
        ' section of the driver INI file.
        Dim cmbCell As New DataGridViewComboBoxCell
        ' Called with only a section, so the result is the section's key names joined by commas.
        Dim strItems As String = GetIniStringArray("Distination")
        Dim strItem As String
        Dim arrItems() As String
        Dim intIndex As Integer

        arrItems = strItems.Split(","c)
        If arrItems.Length > 0 Then
            ' The blank first item lets a row have no color; the color lookups return empty or
            ' Nothing for blank text.
            cmbCell.Items.Add("")
            For intIndex = 0 To arrItems.Length - 1
                strItem = arrItems(intIndex)
                cmbCell.Items.Add(strItem)
            Next

            dgeDataGridViewEx.Item(MSTR_COLOR, iRow) = cmbCell
            ' Mono ではこの代入が差し替えでなく挿入になるので、後ろへずれた元のセルを外す
            If dgeDataGridViewEx.Rows(iRow).Cells.Count > dgeDataGridViewEx.Columns.Count Then dgeDataGridViewEx.Rows(iRow).Cells.RemoveAt(dgeDataGridViewEx.Columns(MSTR_COLOR).Index + 1)
        End If
    End Sub

    ''' <summary>
    ''' INIファイルの文字列取得関数を呼び出して戻り値を返します
    ''' </summary>
    ''' <param name="lpszSection">セクション名</param>
    ''' <param name="lpszEntry">エントリ名</param>
    ''' <param name="lpszDefault">値を取得できなかった時の設定値</param>
    ''' <returns>取得された文字列</returns>
    ''' <remarks>取得可能な文字列はバッファサイズ(1024)バイトに制限されます。
    ''' </remarks>
    Function GetIniStringArray(ByVal lpszSection As String, _
                                      Optional ByVal lpszEntry As String = Nothing, _
                                      Optional ByVal lpszDefault As String = Nothing) As String
        ' Reads an INI value, or with no key the section's key names, from the driver file and
        ' returns the pieces joined by commas.
        Dim strGet As String = ""
        ' bytes(1024) declares 1025 elements, so the size passed is 1025 \ 2 = 512 characters.
        Dim bytes(1024) As [Byte]
        Dim ret As UInt32

        ' Passing only the section leaves the key name Nothing, so GetPrivateProfileString returns
        ' the key names of that section rather than one value. The wide function takes the buffer
        ' size in characters, two bytes each.
        ret = GetPrivateProfileStringByByteArray( _
            lpszSection, lpszEntry, lpszDefault, bytes, Convert.ToUInt32(bytes.Length \ 2), gobjClApp.DriverFile)

        ' 取得できた場合
        If ret > 0 Then
            Dim strTemp As String

            ' Only the first 1023 bytes are decoded; the trailing nulls left in the buffer become
            ' empty pieces after the split.
            strTemp = System.Text.Encoding.Default.GetString(bytes, 0, 1023)

            ' For the pieces A, "", "", B, "", "", "" the first empty piece looks two ahead, finds
            ' B and adds a comma, the second only counts, and the third empty in a row ends the
            ' loop, giving "A,B".
            Dim strLines As String() = strTemp.Split(vbNullChar)
            Dim lngContinuation As Integer = 0
            Dim intLineIndex As Integer

            For intLineIndex = 0 To strLines.Length - 1
                If strLines(intLineIndex) = "" Then
                    lngContinuation += 1
                    If lngContinuation > 2 Then Exit For
                    If lngContinuation = 1 Then
                        If intLineIndex + 2 < strLines.Length AndAlso strLines(intLineIndex + 2) <> "" Then strGet &= ","
                    End If
                Else
                    strGet &= strLines(intLineIndex)
                    lngContinuation = 0
                End If
            Next
        End If

        Return strGet
    End Function
    ''' <summary>
    ''' Returns the first comma field of the INI value stored under the given key in the Distination
    ''' section, which PrintLabel uses as the back color.
    ''' </summary>
    Public Function GetCmbBackColor(ByVal sValue As String) As String
        Dim objIniFile As clsIni
        Dim sRtn As String = ""
        Dim aryTemp() As String

        ' In Visual Basic an empty string equals Nothing, so both return early, and the Trim test
        ' catches whitespace-only keys.
        If sValue = Nothing Then
            Return sRtn
        End If

        If sValue.Trim = "" Then Return sRtn

        ' The INI file is opened for each call and closed before returning.
        objIniFile = New clsIni(gobjClApp.DriverFile)

        '実際の文字列を取得する
        sRtn = objIniFile.GetIniString("Distination", sValue, Nothing)
        ' An empty lookup result is returned unchanged; otherwise only the text before the first
        ' comma is kept.
        If Not sRtn = "" Then
            aryTemp = sRtn.Split(",")
            sRtn = aryTemp(0)
        End If

        objIniFile.Close()

        Return sRtn

    End Function
    ''' <summary>
    ''' Same lookup as GetCmbBackColor but returns the second comma field; blank input returns
    ''' Nothing, which the inline comment ties to print color 0.
    ''' </summary>
    Public Function GetCmbForeColor(ByVal sValue As String) As String
        Dim objIniFile As clsIni
        Dim sRtn As String = Nothing                    ' 色なしは Nothing（印字色 0）
        Dim aryTemp() As String

        If sValue = Nothing Then
            Return sRtn
        End If

        If sValue.Trim = "" Then Return sRtn

        objIniFile = New clsIni(gobjClApp.DriverFile)

        '実際の文字列を取得する
        sRtn = objIniFile.GetIniString("Distination", sValue, Nothing)
        If Not sRtn = "" Then
            aryTemp = sRtn.Split(",")
            sRtn = aryTemp(1)
        End If

        objIniFile.Close()

        Return sRtn

    End Function

#End Region

    ''' <summary>
    ''' Shared with the import dialog in DragDrop, and read by most members of this class.
    ''' </summary>
    Friend Property LabelItem() As CALPSLibrary.LabelItem
        Get
            Return mobjLabelItem
        End Get
        Set(ByVal value As CALPSLibrary.LabelItem)
            mobjLabelItem = value
        End Set
    End Property

    ''' <summary>
    ''' The getter reads the grid's current default back color, so a change made directly on the
    ''' grid is still reported.
    ''' </summary>
    Friend Property CellBackColor() As System.Drawing.Color
        Get
            mobjCellBackColor = dgeDataGridViewEx.DefaultCellStyle.BackColor
            Return mobjCellBackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mobjCellBackColor = value
            dgeDataGridViewEx.DefaultCellStyle.BackColor = mobjCellBackColor
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the grid's alternating-row back color in the same way.
    ''' </summary>
    Friend Property AlternatingRowBackColor() As System.Drawing.Color
        Get
            mobjAlternatingRowsBackColor = dgeDataGridViewEx.AlternatingRowsDefaultCellStyle.BackColor
            Return mobjAlternatingRowsBackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mobjAlternatingRowsBackColor = value
            dgeDataGridViewEx.AlternatingRowsDefaultCellStyle.BackColor = mobjAlternatingRowsBackColor
        End Set
    End Property

    ''' <summary>
    ''' The setter also sets the rows' default cell style, as GetFreightDataSetting does, so the
    ''' font reaches the cells as well as the grid.
    ''' </summary>
    Friend Property FreightDataFont() As System.Drawing.Font
        Get
            mobjFreightDataFont = dgeDataGridViewEx.Font
            Return mobjFreightDataFont
        End Get
        Set(ByVal value As System.Drawing.Font)
            mobjFreightDataFont = value
            dgeDataGridViewEx.Font = mobjFreightDataFont
            dgeDataGridViewEx.RowsDefaultCellStyle.Font = mobjFreightDataFont
        End Set
    End Property

    ''' <summary>
    ''' 入力データの文字色。frmMain が書式 > フォントの OK 後に開いている表へ設定する。
    ''' </summary>
    Friend Shadows Property ForeColor() As System.Drawing.Color
        Get
            ' The getter reports the grid's own fore color; the setter copies the value to the
            ' rows' default cell style too.
            mobjFreightDataColor = dgeDataGridViewEx.ForeColor
            Return mobjFreightDataColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mobjFreightDataColor = value
            dgeDataGridViewEx.ForeColor = mobjFreightDataColor
            dgeDataGridViewEx.RowsDefaultCellStyle.ForeColor = mobjFreightDataColor
        End Set
    End Property

    ''' <summary>
    ''' Read by CellEndEdit to decide upper-casing.
    ''' </summary>
    Friend Property UpperItems() As Boolean
        Get
            Return mblnUpperItems
        End Get
        Set(ByVal value As Boolean)
            mblnUpperItems = value
        End Set
    End Property

    ''' <summary>
    ''' Read by CellEndEdit when a piece count is edited.
    ''' </summary>
    Friend Property DefaultPrintValue() As Boolean
        Get
            Return mblnDefaultPrintValue
        End Get
        Set(ByVal value As Boolean)
            mblnDefaultPrintValue = value
        End Set
    End Property

    ''' <summary>
    ''' Read by CellValidating and CheckEnabledPrinting.
    ''' </summary>
    Friend Property EnabledUnknownCarrier() As Boolean
        Get
            Return mblnEnabledUnknownCarrier
        End Get
        Set(ByVal value As Boolean)
            mblnEnabledUnknownCarrier = value
        End Set
    End Property

    ''' <summary>
    ''' Re-evaluates the row's printability each time the user leaves a row.
    ''' </summary>
    Private Sub dgeDataGridViewEx_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgeDataGridViewEx.RowValidated
        SetPrintDataInfo(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Marks a row printable or colors its missing required cells, using the column list from
    ''' CheckEnabledPrinting; the last row is the input row and is left alone.
    ''' </summary>
    Private Sub SetPrintDataInfo(ByVal RowNumber As Integer)
        '最終行は常に表示されているため、色を変更しない
        If RowNumber = dgeDataGridViewEx.Rows.Count - 1 Then Exit Sub

        '印刷対象かを確認する
        Dim CellIndexArray() As Integer = CheckEnabledPrinting(RowNumber)

        If CellIndexArray.Length = 0 Then
            Exit Sub
        Else
            '背景色を初期化
            Dim CellIndex As Integer

            ' Every cell's back color is reset first so error colors from an earlier check
            ' disappear once fixed.
            For CellIndex = 0 To dgeDataGridViewEx.Columns.Count - 1
                dgeDataGridViewEx.Item(CellIndex, RowNumber).Style.BackColor = System.Drawing.Color.Empty
            Next

            ' Starts at index 1 because index 0 holds the -1 marker, not a column.
            For CellIndex = LBound(CellIndexArray) + 1 To UBound(CellIndexArray)
                dgeDataGridViewEx.Item(CellIndexArray(CellIndex), RowNumber).Style.BackColor = My.Settings.ColorErrorCell
            Next

            With dgeDataGridViewEx.Rows(RowNumber)
                ' A length of 1 means only the marker, so nothing is missing and the row gets the
                ' target image and Tag "1"; otherwise the Tag becomes "0".
                If CellIndexArray.Length = 1 Then
                    .Cells(MSTR_PRINTTARGET).Value = My.Resources.Target
                    .Cells(MSTR_PRINTTARGET).Tag = "1"
                Else
                    .Cells(MSTR_PRINTTARGET).Value = My.Resources.NoImage
                    .Cells(MSTR_PRINTTARGET).Tag = "0"
                End If
            End With

        End If

    End Sub

    ''' <summary>
    ''' 引数に設定された行をラベル発行対象として設定可能かを確認し、必要な項目がはいっていない列インデックスを返却します。
    ''' </summary>
    ''' <param name="RowIndex">行インデックス</param>
    ''' <returns>列インデックス</returns>
    ''' <remarks>戻り値の最初の値には行インデックスが入ります。</remarks>
    Private Function CheckEnabledPrinting(ByVal RowIndex As Integer) As Integer()
        ' Index 0 always holds -1 and each missing required visible cell appends its column index;
        ' a row lacking only the master waybill with that column at index 5 gives {-1, 5}.
        Dim arrCellIndex(0) As Integer
        arrCellIndex(0) = -1

        With dgeDataGridViewEx.Rows(RowIndex)
            'キャリアがブランクは許されない
            If .Cells(MSTR_AIRLINE).Visible = True Then
                ' The late-bound comparison with "" is also True for an unset cell, so Nothing
                ' counts as blank.
                If Not mblnEnabledUnknownCarrier And .Cells(MSTR_AIRLINE).Value = "" Then
                    ReDim Preserve arrCellIndex(0 To UBound(arrCellIndex) + 1)
                    arrCellIndex(UBound(arrCellIndex)) = .Cells(MSTR_AIRLINE).ColumnIndex
                End If

            End If

            'キャリアコードがブランクは許されない
            If .Cells(MSTR_AIRLINECODE).Visible = True Then
                If Not mblnEnabledUnknownCarrier And .Cells(MSTR_AIRLINECODE).Value = "" Then
                    ReDim Preserve arrCellIndex(0 To UBound(arrCellIndex) + 1)
                    arrCellIndex(UBound(arrCellIndex)) = .Cells(MSTR_AIRLINECODE).ColumnIndex
                End If
            End If

            'AWBがブランクは許されない
            If .Cells(MSTR_MAWBNO).Visible = True Then
                If .Cells(MSTR_MAWBNO).Value = "" Then
                    ReDim Preserve arrCellIndex(0 To UBound(arrCellIndex) + 1)
                    arrCellIndex(UBound(arrCellIndex)) = .Cells(MSTR_MAWBNO).ColumnIndex
                End If
            End If
            'M/仕向地
            If .Cells(MSTR_MDESTINATION).Visible = True Then
                If .Cells(MSTR_MDESTINATION).Value = "" Then
                    ReDim Preserve arrCellIndex(0 To UBound(arrCellIndex) + 1)
                    arrCellIndex(UBound(arrCellIndex)) = .Cells(MSTR_MDESTINATION).ColumnIndex
                End If
            End If

            'M/個数
            If .Cells(MSTR_MPIECES).Visible = True Then
                If .Cells(MSTR_MPIECES).Value = "" Then
                    ReDim Preserve arrCellIndex(0 To UBound(arrCellIndex) + 1)
                    arrCellIndex(UBound(arrCellIndex)) = .Cells(MSTR_MPIECES).ColumnIndex
                End If
            End If


            'HAWBがブランクは許されない
            If .Cells(MSTR_HAWBNO).Visible = True Then
                If .Cells(MSTR_HAWBNO).Value = "" Then
                    ReDim Preserve arrCellIndex(0 To UBound(arrCellIndex) + 1)
                    arrCellIndex(UBound(arrCellIndex)) = .Cells(MSTR_HAWBNO).ColumnIndex
                End If
            End If

            'H/仕向地
            If .Cells(MSTR_HDESTINATION).Visible = True Then
                If .Cells(MSTR_HDESTINATION).Value = "" Then
                    ReDim Preserve arrCellIndex(0 To UBound(arrCellIndex) + 1)
                    arrCellIndex(UBound(arrCellIndex)) = .Cells(MSTR_HDESTINATION).ColumnIndex
                End If
            End If

            'H/個数
            If .Cells(MSTR_HPIECES).Visible = True Then
                If .Cells(MSTR_HPIECES).Value = "" Then
                    ReDim Preserve arrCellIndex(0 To UBound(arrCellIndex) + 1)
                    arrCellIndex(UBound(arrCellIndex)) = .Cells(MSTR_HPIECES).ColumnIndex
                End If
            End If

            'H/分割搬入個数
            If .Cells(MSTR_HDEVPIECES).Visible = True Then
                If .Cells(MSTR_HDEVPIECES).Value = "" Then
                    ReDim Preserve arrCellIndex(0 To UBound(arrCellIndex) + 1)
                    arrCellIndex(UBound(arrCellIndex)) = .Cells(MSTR_HDEVPIECES).ColumnIndex
                End If
            End If

            'Piece No
            If .Cells(MSTR_HPIECENO).Visible = True Then
                If .Cells(MSTR_HPIECENO).Value = "" Then
                    ReDim Preserve arrCellIndex(0 To UBound(arrCellIndex) + 1)
                    arrCellIndex(UBound(arrCellIndex)) = .Cells(MSTR_HPIECENO).ColumnIndex

                End If
            End If

            '印刷数量
            If .Cells(MSTR_PRINTVALUE).Value = "" Then
                ' The print count is required whether or not its column is visible.
                ReDim Preserve arrCellIndex(0 To UBound(arrCellIndex) + 1)
                arrCellIndex(UBound(arrCellIndex)) = .Cells(MSTR_PRINTVALUE).ColumnIndex
            End If

        End With

        Return arrCellIndex
    End Function

#Region "インポート・エクスポート処理"
    ''' <summary>
    ''' Reads every record of a CSV file into an ArrayList of string arrays, or returns Nothing
    ''' after a message when any record cannot be parsed.
    ''' </summary>
    Public Function ImportFreightData(ByVal FileName As String) As ArrayList
        Dim FreightData As New ArrayList
        ' Code page 932 is used for reading, matching the Shift_JIS encoding ExportFreightData
        ' writes.
        Dim parser As Microsoft.VisualBasic.FileIO.TextFieldParser = _
            New Microsoft.VisualBasic.FileIO.TextFieldParser(FileName, System.Text.Encoding.GetEncoding(932))

        With parser
            .TextFieldType = FileIO.FieldType.Delimited
            .Delimiters = New String() {","}
            .HasFieldsEnclosedInQuotes = True
            ' Quoted fields are unquoted and surrounding spaces trimmed from each field.
            .TrimWhiteSpace = True
        End With

        Do Until parser.EndOfData
            Dim currentRow As String()

            'データを読み込めらない場合の例外対応処理
            Try
                currentRow = parser.ReadFields
                FreightData.Add(currentRow)
            Catch ex As Exception
                MsgBox("ファイルの読み込みに失敗しました。" & vbCrLf & _
                "処理を中止します。", MsgBoxStyle.Exclamation, Application.ProductName)
                ' Records already read are dropped, so callers see either the whole file or
                ' Nothing.
                FreightData = Nothing
                Exit Do
            End Try
        Loop

        parser.Close()

        Return FreightData
    End Function

    ''' <summary>
    ''' Adds one grid row per record, mapping fields by header text or, without a header, onto
    ''' visible columns left to right; returns True when neither stop flag differs from the other.
    ''' </summary>
    Public Function SetImportData(ByVal Fd As ArrayList, ByVal EnabledHeader As Boolean) As Boolean
        Dim objProgress As New frmProgress
        Dim frmCHN As New frmCheckHouseName
        Dim NoneRegist As Boolean = False
        Dim Cancel As Boolean = False

        ' The progress form is owned by the parent form so it stays above it while rows are added.
        Me.ParentForm.AddOwnedForm(objProgress)
        objProgress.Show()

        'プログレスバーの状態を初期化する
        objProgress.Progress = 0
        objProgress.Caption = "ファイルの読み込み開始..."
        Application.DoEvents()

        With Me.dgeDataGridViewEx
            ' Hiding the grid and suspending layout avoids a repaint for every added row.
            .Visible = False
            .Refresh()
        End With

        Me.SuspendLayout()
        For RowIndex As Integer = 0 To Fd.Count - 1
            'ヘッダー行を含む場合、初回のみスキップ
            If EnabledHeader = True And RowIndex = 0 Then
                ' Changing the For variable carries over, so with a header and three records only
                ' records 1 and 2 are imported.
                RowIndex += 1
            End If

            ' A field past the first record's last has no header, so it takes no part in this check.
            For CellIndex As Integer = 0 To Math.Min(UBound(Fd.Item(RowIndex)), UBound(Fd.Item(0)))


                'House部があった場合は、ユーザ設定のHouseNameのチェック
                If Fd.Item(0)(CellIndex).ToString = My.Settings.FileHeader5 Then
                    Dim strHouseName_File As String = Fd.Item(RowIndex)(CellIndex).ToString
                    Dim strHouseName_User As String

                    If mobjLabelItem.PrintSetting.HouseName Is Nothing Then
                        strHouseName_User = ""
                    Else
                        strHouseName_User = mobjLabelItem.PrintSetting.HouseName
                    End If

                    ' The house name dialog appears when the file's value differs from the print
                    ' setting's value and no earlier answer asked to repeat the same action.
                    If ((strHouseName_File.Length > 0 And strHouseName_User.Length = 0) _
                    Or (strHouseName_File <> strHouseName_User And NoneRegist = False)) _
                    And NoneRegist = False Then
                        With frmCHN
                            .Form = mobjLabelItem.LabelName
                            .DefaultHouseName = strHouseName_User
                            .ImportHouseName = strHouseName_File
                            .RowNumber = RowIndex + 1
                            .SetMessageText()
                            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                ' SameAction set to True suppresses the dialog for all later
                                ' records.
                                NoneRegist = .SameAction

                            Else
                                Cancel = True
                            End If
                        End With

                        If Cancel = True Then
                            ' Cancel leaves this field loop, and the check after it ends the
                            ' import; rows already added stay in the grid.
                            Exit For
                        End If
                    End If
                End If
            Next

            If Cancel = True Then Exit For

            'Rowを追加するだけのため、セルへの入力はHouseName列以外行わない
            With dgeDataGridViewEx
                ' The last row is the grid's empty input row, so the row just added sits at Count
                ' - 2.
                .Rows.Add()
                ' The default house name is set first and is overwritten when the file has a house
                ' name column.
                .Rows(.Rows.Count - 2).Cells(MSTR_HOUSENAME).Value = mobjLabelItem.PrintSetting.HouseName
                If .Rows(.Rows.Count - 2).Cells(MSTR_COLOR).Visible = True Then
                    SetColorCmbItem(.Rows.Count - 2)
                End If
            End With

            Dim lngIndex As Integer = 0
            Dim strAirline As String = ""
            Dim strAirlineCode As String = ""

            ' With a header, each field goes to the column whose configured header text matches;
            ' fields with no matching header are ignored.
            For CellIndex As Integer = 0 To UBound(Fd.Item(RowIndex))
                If EnabledHeader = True Then
                    ' A field past the header's last has no header, so it is not imported.
                    If CellIndex > UBound(Fd.Item(0)) Then Exit For
                    With dgeDataGridViewEx.Rows(dgeDataGridViewEx.Rows.Count - 2)
                        .Cells(MSTR_PRINTTARGET).Value = My.Resources.NoImage

                        Dim strCellValue As String = Fd.Item(RowIndex)(CellIndex).ToString()
                        '空白をセットするとCellValidatingイベントが実行されない

                        Select Case Fd.Item(0)(CellIndex).ToString()
                            Case My.Settings.FileHeader0
                                '自動でもちりとロゴが入るため、エラーチェックを行う。
                                .Cells(MSTR_AIRLINE).Value = strCellValue
                                ' The lookup result is kept for the logo decision after all fields
                                ' are placed.
                                strAirline = GetLogoFileTwoLetter(.Cells(MSTR_AIRLINE).Value)

                            Case My.Settings.FileHeader1
                                '自動でエラーチェックはするが、ロゴは入らない
                                .Cells(MSTR_AIRLINECODE).Value = strCellValue
                                strAirlineCode = GetLogoFileThreeCode(.Cells(MSTR_AIRLINECODE).Value)

                                '3コードからキャリアコードの取得に失敗した場合
                                If .Cells(MSTR_AIRLINE).Value Is Nothing _
                                OrElse .Cells(MSTR_AIRLINE).Value.ToString.Length = 0 Then
                                    ' When the carrier column is still empty, it is filled from
                                    ' the code so the logo check can compare both lookups.
                                    .Cells(MSTR_AIRLINE).Value = CheckThreeCode(strCellValue)
                                    strAirline = GetLogoFileTwoLetter(.Cells(MSTR_AIRLINE).Value)
                                End If

                            Case My.Settings.FileHeader2
                                '自動でもAWBのチェックを行う
                                .Cells(MSTR_MAWBNO).Value = strCellValue

                            Case My.Settings.FileHeader3
                                '自動でエラーチェックを行う
                                .Cells(MSTR_MDESTINATION).Value = strCellValue

                            Case My.Settings.FileHeader4
                                .Cells(MSTR_MPIECES).Value = strCellValue

                            Case My.Settings.FileHeader5
                                'ユーザー設定と同じHouse Name以外はインポート対象
                                '自動もエラーチェックも行う
                                .Cells(MSTR_HOUSENAME).Value = strCellValue

                            Case My.Settings.FileHeader6
                                '自動もエラーチェックも行う
                                .Cells(MSTR_HAWBNO).Value = strCellValue

                            Case My.Settings.FileHeader7
                                '自動もエラーチェックを行う
                                .Cells(MSTR_HDESTINATION).Value = strCellValue

                            Case My.Settings.FileHeader8
                                '自動もエラーチェックを行う
                                .Cells(MSTR_COLOR).Value = strCellValue

                            Case My.Settings.FileHeader9
                                '自動もエラーチェックを行う
                                .Cells(MSTR_HPIECES).Value = strCellValue

                            Case My.Settings.FileHeader10
                                '自動もエラーチェックを行う
                                .Cells(MSTR_HDEVPIECES).Value = strCellValue

                            Case My.Settings.FileHeader11
                                '自動もエラーチェックを行う
                                .Cells(MSTR_HPIECENO).Value = strCellValue

                            Case My.Settings.FileHeader12
                                '自動もエラーチェックを行う
                                .Cells(MSTR_ADDINFO).Value = strCellValue

                            Case My.Settings.FileHeader13
                                '自動もエラーチェックを行う
                                .Cells(MSTR_PRINTVALUE).Value = strCellValue

                        End Select

                    End With
                Else
                    Try
                        ' Skips hidden columns starting at column 3; once no column is left, the
                        ' index throws and the catch ends this record's fields.
                        Do Until dgeDataGridViewEx.Columns(lngIndex + 3).Visible = True
                            lngIndex += 1
                        Loop
                    Catch ex As Exception
                        ' Further fields of the record have no column and are dropped.
                        Exit For
                    End Try

                    Try

                        '1行の中の右側から表示列に設定
                        dgeDataGridViewEx.Item(lngIndex + 3, dgeDataGridViewEx.Rows.Count - 2).Value = Fd.Item(RowIndex)(CellIndex).ToString()

                        If dgeDataGridViewEx.Columns(lngIndex + 3).Name = MSTR_AIRLINE Then
                            strAirline = GetLogoFileTwoLetter(Fd.Item(RowIndex)(CellIndex).ToString())
                        ElseIf dgeDataGridViewEx.Columns(lngIndex + 3).Name = MSTR_AIRLINECODE Then
                            strAirlineCode = GetLogoFileThreeCode(Fd.Item(RowIndex)(CellIndex).ToString())
                        End If

                    Catch ex As Exception
                        'セルに値を入力出来ない場合は空でセルを初期化する
                        dgeDataGridViewEx.Item(lngIndex + 3, dgeDataGridViewEx.Rows.Count - 2).Value = ""
                    End Try
                    ' The next field goes to the column after the one just filled; for example
                    ' with columns 3 and 5 visible and 4 hidden, fields 0 and 1 land in columns 3
                    ' and 5.
                    lngIndex += 1
                End If

            Next

            With dgeDataGridViewEx.Rows(dgeDataGridViewEx.Rows.Count - 2)
                'ロゴを追加
                Dim strLogoFile As String

                'キャリアコードからロゴ設定した場合と、キャリア欄からロゴ設定した場合でキャリアコードが異なる場合
                If strAirline.Length = 0 Or strAirlineCode.Length = 0 _
                OrElse Not strAirline.Substring(0, 2) = strAirlineCode.Substring(0, 2) Then
                    ' The logo is shown only when both lookups gave text and their first two
                    ' characters agree; otherwise the unknown image is used.
                    .Cells(MSTR_CARRIERLOGO).Value = My.Resources.Unkouwn
                Else
                    strLogoFile = GetCarrierLogo(gobjClApp.LogoFolder, GetLogoFileTwoLetter(.Cells(MSTR_AIRLINE).Value) & MSTR_EXT_LDT)
                    'ロゴのファイル名が取得できた場合
                    If strLogoFile.Length > 0 Then
                        .Cells(MSTR_CARRIERLOGO).Value = Image.FromFile(strLogoFile)
                    Else
                        'ロゴが見つからなかった場合はアンノウンキャリア
                        .Cells(MSTR_CARRIERLOGO).Value = My.Resources.Unkouwn
                    End If
                End If

                'キャリア・キャリアコードの背景色変更
                If strAirline.Length = 0 Then .Cells(MSTR_AIRLINE).Style.BackColor = My.Settings.ColorErrorCell
                ' Failed lookups color the carrier cells as errors, since imported values bypass
                ' CellValidating.
                If strAirlineCode.Length = 0 Then .Cells(MSTR_AIRLINECODE).Style.BackColor = My.Settings.ColorErrorCell

                ' A master waybill that is empty, not 8 characters long or rejected by CheckSeven
                ' is colored as an error but still imported.
                If .Cells(MSTR_MAWBNO).Value Is Nothing _
                OrElse .Cells(MSTR_MAWBNO).Value = "" _
                OrElse .Cells(MSTR_MAWBNO).Value.ToString.Length <> 8 _
                OrElse CheckSeven(.Cells(MSTR_MAWBNO).Value) = False Then
                    .Cells(MSTR_MAWBNO).Style.BackColor = My.Settings.ColorErrorCell
                End If

                'ハウスPieceNo設定
                If dgeDataGridViewEx.Columns(MSTR_HPIECENO).Visible = True _
                   AndAlso IsNothing(.Cells(MSTR_HPIECENO).Value) = True _
                   AndAlso IsNumeric(.Cells(MSTR_HPIECES).Value) Then
                    ' Without a piece-number value, a numeric house count gives "1" for 1 or a
                    ' range such as "1-4" for 4, as CellEndEdit does.
                    If dgeDataGridViewEx.Columns(MSTR_HPIECENO).Visible = True Then
                        If .Cells(MSTR_HPIECES).Value = 1 Then
                            .Cells(MSTR_HPIECENO).Value = "1"
                        ElseIf Not IsNothing(.Cells(MSTR_HPIECES).Value) Then
                            .Cells(MSTR_HPIECENO).Value = "1-" & .Cells(MSTR_HPIECES).Value.ToString
                        End If
                    End If
                End If

                ' Printability is evaluated at once because imported rows are never validated by
                ' the user.
                SetPrintDataInfo(.Index)
            End With

            'プログレスバーを進行
            Dim dblPercent As Double = 100
            ' Five records at index 2 give 2 / 4 * 100 = 50 percent; a single record shows 100.
            If Fd.Count > 1 Then dblPercent = (RowIndex / (Fd.Count - 1)) * 100
            objProgress.Progress = dblPercent

            objProgress.Caption = Fd.Count & "件中、" & RowIndex & "件目を読み込み中" & _
            "（" & CInt(dblPercent) & "%）..."
            Application.DoEvents()

            'キャンセルで中止を選択した場合
            If objProgress.Cancel = True Then
                ' A stop requested on the progress form is confirmed; declining clears the flag
                ' and the import continues.
                If MsgBox("インポートを中止します。" & vbCrLf & _
                "よろしいですか?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, Application.ProductName) = MsgBoxResult.Ok Then
                    Exit For
                Else
                    objProgress.Cancel = False
                End If
            End If
        Next

        'NoneRegistとCancelが一致している場合のみTrue
        SetImportData = objProgress.Cancel = Cancel
        ' The result is computed before the form closes: a run with neither stop returns True,
        ' while a confirmed progress stop or a house name dialog cancel with the progress flag
        ' clear returns False.
        objProgress.Close()

        ' The grid is shown again on every path because the loop only exits with Exit For.
        dgeDataGridViewEx.Visible = True
        Me.ResumeLayout(True)
    End Function

    ''' <summary>
    ''' Writes visible columns from index 3 onward that have a non-empty title to a Shift_JIS CSV
    ''' file, with an optional header line, and returns True.
    ''' </summary>
    Public Function ExportFreightData(ByVal FileName As String, ByVal HeaderTitle() As String, ByVal WriteHeader As Boolean) As Boolean
        ' The file is overwritten rather than appended to.
        Dim sw As New StreamWriter(FileName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
        Dim intEndCell As Integer
        Dim Value As String

        intEndCell = dgeDataGridViewEx.Columns.Count - 1
        '列タイトルを出力
        If WriteHeader = True Then
            ' HeaderTitle is indexed from the fourth grid column, so HeaderTitle(0) belongs to
            ' column 3.
            For a As Integer = 3 To dgeDataGridViewEx.Columns.Count - 1
                If dgeDataGridViewEx.Columns.Item(a).Visible = True _
                    And Not HeaderTitle(a - 3) = "" Then

                    Value = HeaderTitle(a - 3)
                    ' A value containing a quote, comma, CR or LF, or starting or ending with a
                    ' space or tab, is quoted with inner quotes doubled, so A"B becomes "A""B".
                    If Value.IndexOf(""""c) > -1 _
                             OrElse Value.IndexOf(","c) > -1 _
                             OrElse Value.IndexOf(ControlChars.Cr) > -1 _
                             OrElse Value.IndexOf(ControlChars.Lf) > -1 _
                             OrElse Value.StartsWith(" ") _
                             OrElse Value.StartsWith(ControlChars.Tab) _
                             OrElse Value.EndsWith(" ") _
                             OrElse Value.EndsWith(ControlChars.Tab) Then

                        If Value.IndexOf(""""c) > -1 Then
                            Value = Value.Replace("""", """""")
                        End If
                        Value = """" & Value & """"
                    End If
                    'データタイトルを出力
                    sw.Write(Value)
                    ' A comma follows every written value except one in the grid's last column,
                    ' whether or not later columns are written.
                    If intEndCell > a Then sw.Write(","c)
                End If
            Next
            sw.Write(ControlChars.Cr & ControlChars.Lf)
        End If


        ' Stops before the last row, the empty input row.
        For intRowsIndex As Integer = 0 To dgeDataGridViewEx.Rows.Count - 2
            For intCellsIndex As Integer = 3 To dgeDataGridViewEx.Columns.Count - 1
                If dgeDataGridViewEx.Columns.Item(intCellsIndex).Visible = True _
                And Not HeaderTitle(intCellsIndex - 3) = "" Then
                    'データ値を出力
                    If dgeDataGridViewEx.Item(intCellsIndex, intRowsIndex).Value Is Nothing Then
                        Value = ""
                    Else
                        ' The cell value is converted to a string by late binding before quoting.
                        Value = dgeDataGridViewEx.Item(intCellsIndex, intRowsIndex).Value
                    End If

                    If Value.IndexOf(""""c) > -1 _
                        OrElse Value.IndexOf(","c) > -1 _
                        OrElse Value.IndexOf(ControlChars.Cr) > -1 _
                        OrElse Value.IndexOf(ControlChars.Lf) > -1 _
                        OrElse Value.StartsWith(" ") _
                        OrElse Value.StartsWith(ControlChars.Tab) _
                        OrElse Value.EndsWith(" ") _
                        OrElse Value.EndsWith(ControlChars.Tab) Then

                        If Value.IndexOf(""""c) > -1 Then
                            Value = Value.Replace("""", """""")
                        End If
                        Value = """" & Value & """"
                    End If

                    sw.Write(Value)

                    If intEndCell > intCellsIndex Then sw.Write(","c)
                End If
            Next
            ' Each record ends with CR LF, the same line ending as the header.
            sw.Write(ControlChars.Cr & ControlChars.Lf)
        Next

        sw.Close()
        ' Reaching the end always returns True; an exception while writing propagates to the
        ' caller.
        Return True
    End Function

#End Region

End Class
