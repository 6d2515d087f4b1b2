Imports PrintNECommand.PrintCommand
Imports System.Data.OleDb
Imports System.IO

Public Class App

    ''' <summary>
    ''' Printer models known to the class. SetOutputPrinter only ever assigns D5500NE through LX760,
    ''' so the remaining values reach mintPrinter only through the Printer property.
    ''' </summary>
    Public Enum LabelPrinters
        None = 0
        D5500NE = 1
        D5500 = 2
        LX760NE = 3
        LX760 = 4
        P640LNE = 5
        P640L = 6
        PanasonicPrinter = 7
    End Enum

    ''' <summary>
    ''' Shared by every query method. Its ConnectionString stays empty until GetForwarders builds it
    ''' from mstrLabelP, and that empty string is what triggers the open.
    ''' </summary>
    Private mcnLabelP As New OleDbConnection
    Private mobjForwarders As Forwarders
    ''' <summary>
    ''' Replaced on each GetLabelItems call. GetForwarderSetting indexes it 1-based, so it must hold
    ''' the items of the forwarder being configured.
    ''' </summary>
    Private mobjLabelItems As New LabelItems
    ''' <summary>
    ''' Stays None (0) until SetOutputPrinter matches a known name or Printer is assigned.
    ''' </summary>
    Private mintPrinter As LabelPrinters
    ''' <summary>
    ''' Every print call of this class is forwarded to this one instance.
    ''' </summary>
    Private objNE As New PrintNECommand.PrintCommand

    Private mstrDriverFile As String
    ''' <summary>
    ''' Set together with the form folder and database path by LBFolder; the LogoFolder and
    ''' FormFolder getters recompute them from this value.
    ''' </summary>
    Private mstrLBFolder As String
    Private mstrLogoFolder As String
    Private mstrFormFolder As String
    ''' <summary>
    ''' Full path of LabelP.mdb, filled by LBFolder or the LabelP getter. GetForwarders reads it
    ''' only while the connection has no connection string yet.
    ''' </summary>
    Private mstrLabelP As String

    Public Sub New()
        ' Gives the Forwarders property an empty collection before GetForwarders has run.
        mobjForwarders = New Forwarders
    End Sub

    ''' <summary>
    ''' Patterns with "(NE)" are tested before the plain model patterns because a name such as
    ''' "Canon LX-D5500(NE) USB" also matches "*Canon LX-D5500*"; in the other order it would be
    ''' recorded as D5500. Parentheses are literal characters in Like patterns. A name matching none
    ''' leaves mintPrinter at its previous value, and the result comes only from
    ''' objNE.SetOutputPrinter, whether or not a pattern matched.
    ''' </summary>
    Public Function SetOutputPrinter(PrinterName As String) As Boolean
        If PrinterName Like "*Canon LX-D5500(NE)*" Then
            mintPrinter = LabelPrinters.D5500NE
        ElseIf PrinterName Like "*Canon LX-D5500*" Then
            mintPrinter = LabelPrinters.D5500
        ElseIf PrinterName Like "*Canon LX 760(NE)*" Then
            mintPrinter = LabelPrinters.LX760NE
        ElseIf PrinterName Like "*Canon LX 760*" Then
            mintPrinter = LabelPrinters.LX760
        End If
        Return objNE.SetOutputPrinter(PrinterName)
    End Function
    ''' <summary>
    ''' Passes the command text straight to objNE without changing any state of this class.
    ''' </summary>
    Public Sub PrintText(Command As String)
        objNE.PrintText(Command)
    End Sub
    Public Sub PrintEnd()
        objNE.PrintEnd()
    End Sub

    ''' <summary>
    ''' Reads every row of the STR_SQL0061 resource query into a fresh Forwarders collection, keyed
    ''' and coded by the コード column. With KanaNarrowToWide set, each 名称 value goes through
    ''' KanaNarrowToKanaWide first. The connection is opened here on the first call only, so
    ''' LBFolder must be set before the first call. Later calls reuse the open connection even if
    ''' LBFolder has changed since.
    ''' </summary>
    Public Function GetForwarders(Optional KanaNarrowToWide As Boolean = False) As Forwarders
        Dim cmd As New OleDbCommand
        Dim rec As OleDbDataReader = Nothing

        ' An empty connection string is the only test for whether the database still has to be
        ' opened; once it is set, it is not rebuilt from a newer mstrLabelP.
        If mcnLabelP.ConnectionString.Length = 0 Then
            mcnLabelP.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + mstrLabelP
            Try
                mcnLabelP.Open()
            Catch ex As Exception
                ' Cleared so that the next call tries to open the database again.
                mcnLabelP.ConnectionString = ""
                ' The caller receives error vbObjectError + 517 with a Japanese message, not the
                ' underlying OleDb exception.
                Err.Raise(vbObjectError + 517, "CALPSLibrary App.GetForwarder", "データベースファイルを開くことができませんでした。")
                mcnLabelP.Close()
                Return Nothing
            End Try
        End If

        ' The previous collection is discarded first, so the Forwarders property reflects only
        ' this call's rows.
        mobjForwarders = Nothing
        mobjForwarders = New Forwarders
        ' Any exception while reading is swallowed by the empty Catch. A failure part-way returns
        ' the forwarders read up to that point and raises nothing.
        Try
            cmd = mcnLabelP.CreateCommand
            cmd.CommandText = My.Resources.STR_SQL0061
            rec = cmd.ExecuteReader
            Do While rec.Read
                ' Add takes the code as its key and returns the new entry, which the With block
                ' fills.
                With mobjForwarders.Add(rec("コード").ToString)
                    .Code = rec("コード").ToString
                    If KanaNarrowToWide Then
                        .Name = KanaNarrowToKanaWide(rec("名称").ToString)
                    Else
                        .Name = rec("名称").ToString
                    End If
                End With
            Loop
        Catch ex As Exception
        Finally
            ' Only the reader is closed. The connection stays open because GetLabelItems and the
            ' setting readers use it without opening it.
            If Not rec Is Nothing AndAlso rec.IsClosed = False Then rec.Close()
        End Try
        Return mobjForwarders

    End Function

    ''' <summary>
    ''' Builds the label list for one forwarder from three pairs of resource queries. In each pair,
    ''' the first reader adds one LabelItem per row, and the second reader marks items whose 登録番号,
    ''' ラベル種類 and ラベルタイプ match one of its rows. Unmarked items are then removed, so only labels
    ''' matched by some second-reader row survive. Any exception, including CInt failing on an empty
    ''' numeric column, makes the call return Nothing, while mobjLabelItems keeps the partly built
    ''' list.
    ''' </summary>
    Public Function GetLabelItems(ForwarderCode As String, Optional KanaNarrowToWide As Boolean = False) As LabelItems
        Dim cmdAll As New OleDbCommand
        Dim cmdComi As New OleDbCommand
        Dim cmdMst As New OleDbCommand
        Dim cmdMstSub As New OleDbCommand
        Dim cmdHouse As New OleDbCommand
        Dim cmdHouseSub As New OleDbCommand
        Dim recAll As OleDbDataReader = Nothing
        Dim recComi As OleDbDataReader = Nothing
        Dim recMst As OleDbDataReader = Nothing
        Dim recMstSub As OleDbDataReader = Nothing
        Dim recHouse As OleDbDataReader = Nothing
        Dim recHouseSub As OleDbDataReader = Nothing
        Dim objItem As LabelItem

        Try
            mobjLabelItems = Nothing
            mobjLabelItems = New LabelItems

            ' [LBF03M コピー作成時（共通項目）]
            cmdAll = mcnLabelP.CreateCommand
            ' ForwarderCode is spliced between resource SQL fragments. STR_SQL0002 supplies the
            ' tail of this query and of the other two main-list queries.
            cmdAll.CommandText = My.Resources.STR_SQL0001 + ForwarderCode + My.Resources.STR_SQL0002
            recAll = cmdAll.ExecuteReader
            ' メインリストに追加
            cmdComi = mcnLabelP.CreateCommand
            ' The sub-list query takes ForwarderCode five times, once between each neighbouring
            ' pair of its six fragments.
            cmdComi.CommandText = My.Resources.STR_SQL0011 + ForwarderCode + My.Resources.STR_SQL0012 + ForwarderCode + My.Resources.STR_SQL0013 + ForwarderCode +
                                  My.Resources.STR_SQL0014 + ForwarderCode + My.Resources.STR_SQL0015 + ForwarderCode + My.Resources.STR_SQL0016
            ' Both readers of a pair are opened before either is read, so two readers are live on
            ' the shared connection at once.
            recComi = cmdComi.ExecuteReader
            Do While recAll.Read
                ' Every item is added under an empty key; this class reaches items only by
                ' position and enumeration.
                With mobjLabelItems.Add("")
                    .ForwarderCode = ForwarderCode
                    If KanaNarrowToWide Then
                        .LabelName = KanaNarrowToKanaWide(recAll("ラベル名称").ToString)
                    Else
                        .LabelName = recAll("ラベル名称").ToString
                    End If
                    ' Values are read as text and then converted. A DBNull becomes an empty
                    ' string, CInt then throws, and the whole call ends with Nothing.
                    .RegNumber = CInt(recAll("登録番号").ToString)
                    .LabelMainType = CInt(recAll("ラベル種類").ToString)
                    .LabelSubType = CInt(recAll("ラベルタイプ").ToString)
                End With
            Loop
            ' サブリストとマージする（有効ならサブリストへのリンク設定）
            Do While recComi.Read
                For Each objItem In mobjLabelItems
                    With objItem
                        ' The text columns are compared with the item's numeric fields. The first
                        ' matching item in the whole list, including items from earlier sections,
                        ' is marked and the scan stops, so a second item with the same three
                        ' values is not marked by this row.
                        If (recComi("登録番号").ToString = .RegNumber And
                            recComi("ラベル種類").ToString = .LabelMainType And
                            recComi("ラベルタイプ").ToString = .LabelSubType) Then
                            .Target = True
                            Exit For
                        End If
                    End With
                Next
            Loop

            ' [LBF03M コピー作成時（マスタラベル）]
            cmdMst = mcnLabelP.CreateCommand
            cmdMst.CommandText = My.Resources.STR_SQL0021 + ForwarderCode + My.Resources.STR_SQL0002
            recMst = cmdMst.ExecuteReader
            ' メインリストに追加
            cmdMstSub = mcnLabelP.CreateCommand
            cmdMstSub.CommandText = My.Resources.STR_SQL0031 + ForwarderCode + My.Resources.STR_SQL0032 + ForwarderCode + My.Resources.STR_SQL0033
            recMstSub = cmdMstSub.ExecuteReader
            ' Same steps as the first section, using the master label queries; the new items are
            ' appended after the first section's items.
            Do While recMst.Read
                With mobjLabelItems.Add("")
                    .ForwarderCode = ForwarderCode
                    .LabelName = If(KanaNarrowToWide, KanaNarrowToKanaWide(recMst("ラベル名称").ToString), recMst("ラベル名称").ToString)
                    .RegNumber = CInt(recMst("登録番号").ToString)
                    .LabelMainType = CInt(recMst("ラベル種類").ToString)
                    .LabelSubType = CInt(recMst("ラベルタイプ").ToString)
                End With
            Loop
            ' サブリストとマージする（有効ならサブリストへのリンク設定）
            Do While recMstSub.Read
                ' The scan covers every item added so far, so a row here can mark a first-section
                ' item holding the same three values.
                For Each objItem In mobjLabelItems
                    With objItem
                        If (recMstSub("登録番号").ToString = .RegNumber And
                            recMstSub("ラベル種類").ToString = .LabelMainType And
                            recMstSub("ラベルタイプ").ToString = .LabelSubType) Then
                            .Target = True
                            Exit For
                        End If
                    End With
                Next
            Loop

            ' [LBF05M コピー作成時（エア切り替え）]
            cmdHouse = mcnLabelP.CreateCommand
            cmdHouse.CommandText = My.Resources.STR_SQL0041 + ForwarderCode + My.Resources.STR_SQL0002
            recHouse = cmdHouse.ExecuteReader
            ' メインリストに追加
            cmdHouseSub = mcnLabelP.CreateCommand
            ' As in the first section, ForwarderCode appears five times among six fragments.
            cmdHouseSub.CommandText = My.Resources.STR_SQL0051 + ForwarderCode + My.Resources.STR_SQL0052 + ForwarderCode + My.Resources.STR_SQL0053 + ForwarderCode +
                                  My.Resources.STR_SQL0054 + ForwarderCode + My.Resources.STR_SQL0055 + ForwarderCode + My.Resources.STR_SQL0056
            recHouseSub = cmdHouseSub.ExecuteReader
            Do While recHouse.Read
                With mobjLabelItems.Add("")
                    .ForwarderCode = ForwarderCode
                    .LabelName = If(KanaNarrowToWide, KanaNarrowToKanaWide(recHouse("ラベル名称").ToString), recHouse("ラベル名称").ToString)
                    .RegNumber = CInt(recHouse("登録番号").ToString)
                    .LabelMainType = CInt(recHouse("ラベル種類").ToString)
                    .LabelSubType = CInt(recHouse("ラベルタイプ").ToString)
                End With
            Loop
            ' サブリストとマージする（有効ならサブリストへのリンク設定）
            Do While recHouseSub.Read
                ' Scans items from all three sections, stopping at the first match, as in the
                ' earlier sections.
                For Each objItem In mobjLabelItems
                    With objItem
                        If (recHouseSub("登録番号").ToString = .RegNumber And
                            recHouseSub("ラベル種類").ToString = .LabelMainType And
                            recHouseSub("ラベルタイプ").ToString = .LabelSubType) Then
                            .Target = True
                            Exit For
                        End If
                    End With
                Next
            Loop
            ' Removal runs from Count down to 1 so that deleting an item does not shift positions
            ' still to be visited. For example, with items 1 to 3 and item 2 unmarked, removing 2
            ' leaves item 1 at position 1 for the next step. Indices run from 1 to Count.
            For i As Integer = mobjLabelItems.Count To 1 Step -1
                If mobjLabelItems(i).Target = False Then mobjLabelItems.Remove(i)
            Next
            Return mobjLabelItems
        Catch ex As Exception
            Return Nothing
        Finally
            ' Every reader is closed here whether the call succeeded or failed; readers that were
            ' never opened are still Nothing and are skipped.
            If Not recAll Is Nothing AndAlso recAll.IsClosed = False Then recAll.Close()
            If Not recComi Is Nothing AndAlso recComi.IsClosed = False Then recComi.Close()
            If Not recMst Is Nothing AndAlso recMst.IsClosed = False Then recMst.Close()
            If Not recMstSub Is Nothing AndAlso recMstSub.IsClosed = False Then recMstSub.Close()
            If Not recHouse Is Nothing AndAlso recHouse.IsClosed = False Then recHouse.Close()
            If Not recHouseSub Is Nothing AndAlso recHouseSub.IsClosed = False Then recHouseSub.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reads the form file name and label print options for one item into a new PrintSetting,
    ''' stores it on the item and returns it. The first query selects one column of MST_フォーム, named
    ''' from the main type and the full-width registration number. The second query reads the
    ''' matching label-table row for forwarder, registration number and subtype. The connection must
    ''' already be open from GetForwarders.
    ''' </summary>
    Public Function GetPrintSetting(LabelItem As LabelItem) As PrintSetting
        Dim cmd As New OleDbCommand
        Dim rec As OleDbDataReader = Nothing
        Dim setting As New PrintSetting
        Dim objBarcode() As Barcode
        Dim strFieldBase As String = ""

        With LabelItem
            cmd = mcnLabelP.CreateCommand
            ' フォーム取得
            Dim strRegNo As String = ""
            ' Column name example: main type All with RegNumber 12 gives "コンビ" plus "１２", because
            ' StrConv turns the digits into full-width ones. A main type matching no case leaves
            ' strRegNo empty.
            Select Case .LabelMainType
                Case LabelItem.eLabelMainType.All
                    strRegNo = "コンビ" + StrConv(.RegNumber, VbStrConv.Wide)
                Case LabelItem.eLabelMainType.MasterOnly
                    strRegNo = "マスタ" + StrConv(.RegNumber, VbStrConv.Wide)
                Case LabelItem.eLabelMainType.HouseOnly
                    strRegNo = "ハウス" + StrConv(.RegNumber, VbStrConv.Wide)
            End Select
            cmd.CommandText = "SELECT " + strRegNo + " FROM MST_フォーム WHERE フォワーダコード=?"
            ' OleDb binds ? markers by position, so the parameter name is not matched. A Nothing
            ' forwarder code is sent as an empty string.
            cmd.Parameters.AddWithValue("@ForwarderCode", If(.ForwarderCode, ""))
            rec = cmd.ExecuteReader
            ' If several rows match, the last row read supplies File; with no rows, File keeps its
            ' initial value.
            Do While rec.Read
                setting.File = rec(strRegNo)
            Loop
            rec.Close()

            ' ラベルの印字設定を読む
            ' バーコードの付加順の取り方は
            ' 　　文字型なので.Orderでソートをかけてから使用するかも
            Select Case .LabelMainType
                Case LabelItem.eLabelMainType.All
                    strFieldBase = "MST_コンビラベル"
                Case LabelItem.eLabelMainType.MasterOnly
                    strFieldBase = "MST_マスタラベル"
                Case LabelItem.eLabelMainType.HouseOnly
                    strFieldBase = "MST_ハウスラベル"
            End Select
            ' cmd still carries the forwarder-code parameter from the form query, and that
            ' parameter fills the single ? here. Registration number and subtype are written into
            ' the text as numbers.
            cmd.CommandText = "SELECT * FROM " + strFieldBase + " WHERE フォワーダコード=? AND 登録番号=" + CStr(.RegNumber) + " AND ラベルタイプ=" + CStr(.LabelSubType)
            rec = cmd.ExecuteReader
            Do While rec.Read
                ' Main type All takes every group below. HouseOnly takes the house and barcode
                ' groups, MasterOnly takes only the master group, and every type takes
                ' EnabledPieces and EnabledAddInfo.
                If .LabelMainType = LabelItem.eLabelMainType.All Or .LabelMainType = LabelItem.eLabelMainType.HouseOnly Then
                    ' フォームが「メイン」かつラベルタイプが「マスタ」または「ハウス」のとき必要なフィールド
                    If IsDBNull(rec("HouseName")) = False Then setting.HouseName = rec("HouseName").ToString
                    setting.CheckHAWBNo = rec("fHAirWno")
                    setting.EnabledColor = rec("fSelCol")
                    setting.EnabledColor2 = rec("fSelCol2")
                    setting.EnabledDevPieces = rec("fSNumPice")
                End If

                If .LabelMainType = LabelItem.eLabelMainType.All Or .LabelMainType = LabelItem.eLabelMainType.MasterOnly Then
                    ' フォームが「メイン」または「マスタ」のとき必要なフィールド
                    setting.AirlineMethod = rec("fAirline")
                    setting.CheckMAWBNo = rec("fAirWno")
                    setting.CheckPieces = rec("fNumCheck")
                End If

                If .LabelMainType = LabelItem.eLabelMainType.All Or .LabelMainType = LabelItem.eLabelMainType.HouseOnly Then
                    ' フォームが「メイン」またはラベルタイプが「マスタ」または「ハウス」のとき必要なフィールド
                    ReDim objBarcode(6)
                    setting.Barcodes = objBarcode
                    setting.Barcodes(Barcode.enmBarcodes.Const) = New Barcode
                    setting.Barcodes(Barcode.enmBarcodes.HLBarcode) = New Barcode
                    setting.Barcodes(Barcode.enmBarcodes.NoChr) = New Barcode
                    setting.Barcodes(Barcode.enmBarcodes.DestinationChr) = New Barcode
                    setting.Barcodes(Barcode.enmBarcodes.DevPiecesChr) = New Barcode
                    setting.Barcodes(Barcode.enmBarcodes.PiecesChr) = New Barcode
                    setting.Barcodes(Barcode.enmBarcodes.PieceCount) = New Barcode
                    ' From here to the end of the method, a runtime error is skipped and execution
                    ' resumes at the next statement. This also covers later loop passes and
                    ' rec.Close.
                    On Error Resume Next
                    ' Dispatchには1ベースでBarcode配列を詰めるようにする
                    If rec("bar付加順1") >= 1 Then
                        setting.Barcodes(Barcode.enmBarcodes.Const).No = CInt(rec("barNo1"))
                        setting.Barcodes(Barcode.enmBarcodes.Const).Header = rec("bar前付加1").ToString
                        setting.Barcodes(Barcode.enmBarcodes.Const).Body = rec("bar中付加1").ToString
                        setting.Barcodes(Barcode.enmBarcodes.Const).Order = CInt(rec("bar付加順1"))
                    End If
                    If rec("bar付加順2") >= 1 Then
                        setting.Barcodes(Barcode.enmBarcodes.HLBarcode).No = CInt(rec("barNo2"))
                        setting.Barcodes(Barcode.enmBarcodes.HLBarcode).Header = rec("bar前付加2").ToString
                        setting.Barcodes(Barcode.enmBarcodes.HLBarcode).Footer = rec("bar後付加2").ToString
                        setting.Barcodes(Barcode.enmBarcodes.HLBarcode).Order = CInt(rec("bar付加順2"))
                    End If
                    If rec("bar付加順3") >= 1 Then
                        setting.Barcodes(Barcode.enmBarcodes.NoChr).No = CInt(rec("barNo3"))
                        setting.Barcodes(Barcode.enmBarcodes.NoChr).Header = rec("bar前付加3").ToString
                        setting.Barcodes(Barcode.enmBarcodes.NoChr).Footer = rec("bar後付加3").ToString
                        setting.Barcodes(Barcode.enmBarcodes.NoChr).Order = CInt(rec("bar付加順3"))
                    End If
                    If rec("bar付加順4") >= 1 Then
                        setting.Barcodes(Barcode.enmBarcodes.DestinationChr).No = CInt(rec("barNo4"))
                        setting.Barcodes(Barcode.enmBarcodes.DestinationChr).Header = rec("bar前付加4").ToString
                        setting.Barcodes(Barcode.enmBarcodes.DestinationChr).Footer = rec("bar後付加4").ToString
                        setting.Barcodes(Barcode.enmBarcodes.DestinationChr).Order = CInt(rec("bar付加順4"))
                    End If
                    If rec("bar付加順5") >= 1 Then
                        setting.Barcodes(Barcode.enmBarcodes.DevPiecesChr).No = CInt(rec("barNo5"))
                        setting.Barcodes(Barcode.enmBarcodes.DevPiecesChr).Header = rec("bar前付加5").ToString
                        setting.Barcodes(Barcode.enmBarcodes.DevPiecesChr).Footer = rec("bar後付加5").ToString
                        setting.Barcodes(Barcode.enmBarcodes.DevPiecesChr).Order = CInt(rec("bar付加順5"))
                    End If
                    If rec("bar付加順6") >= 1 Then
                        setting.Barcodes(Barcode.enmBarcodes.PiecesChr).No = CInt(rec("barNo6"))
                        setting.Barcodes(Barcode.enmBarcodes.PiecesChr).Header = rec("bar前付加6").ToString
                        setting.Barcodes(Barcode.enmBarcodes.PiecesChr).Footer = rec("bar後付加6").ToString
                        setting.Barcodes(Barcode.enmBarcodes.PiecesChr).Order = CInt(rec("bar付加順6"))
                    End If
                    ' Only the seventh order column is tested for DBNull before the comparison. A
                    ' filled seventh slot also sets EnabledPieceNo, which GetForwarderSetting does
                    ' not set.
                    If IsDBNull(rec("bar付加順7")) = False AndAlso rec("bar付加順7") >= 1 Then
                        setting.Barcodes(Barcode.enmBarcodes.PieceCount).No = CInt(rec("barNo7"))
                        setting.Barcodes(Barcode.enmBarcodes.PieceCount).Header = rec("bar前付加7").ToString
                        setting.Barcodes(Barcode.enmBarcodes.PieceCount).Footer = rec("bar後付加7").ToString
                        setting.Barcodes(Barcode.enmBarcodes.PieceCount).Order = CInt(rec("bar付加順7"))
                        setting.EnabledPieceNo = True
                    End If
                End If
                ' マスタ以外の時にも必要なフィールド
                setting.EnabledPieces = rec("fNumPice")
                setting.EnabledAddInfo = rec("fAddString")
            Loop
            rec.Close()
        End With
        ' The item keeps the new setting, and the return value is read back from the item.
        LabelItem.PrintSetting = setting
        Return LabelItem.PrintSetting
    End Function

    ''' <summary>
    ''' Fills Forwarder.PrintSetting with one PrintSetting per entry of the current LabelItems, in
    ''' list order, running the same two queries as GetPrintSetting for each item. The forwarder
    ''' code in the queries comes from each item's ForwarderCode, not from the Forwarder argument,
    ''' so GetLabelItems must already have built the list. It also copies main type, subtype and
    ''' label name into each setting, and it leaves the items' own PrintSetting untouched.
    ''' </summary>
    Public Sub GetForwarderSetting(Forwarder As Forwarder)
        Dim cmd As New OleDbCommand
        Dim rec As OleDbDataReader = Nothing
        Dim setting As PrintSetting
        Dim objBarcode() As Barcode
        Dim iRow As Integer
        Dim strRegNo As String
        Dim strFieldBase As String

        ' The array is zero-based while the list is 1-based. With three items, the array gets
        ' indices 0 to 2 and slot iRow takes item iRow + 1. With no items, ReDim (-1) gives an
        ' empty array and the loop does not run.
        ReDim Forwarder.PrintSetting(Me.LabelItems.Count - 1)

        For iRow = LBound(Forwarder.PrintSetting) To UBound(Forwarder.PrintSetting)
            Forwarder.PrintSetting(iRow) = New PrintSetting
            setting = Forwarder.PrintSetting(iRow)
            With mobjLabelItems(iRow + 1)
                ' A new command per item keeps the parameter list at one entry, and both of the
                ' item's queries use that entry.
                cmd = mcnLabelP.CreateCommand
                setting.LabelMainType = .LabelMainType
                setting.LabelSubType = .LabelSubType
                setting.Label = .LabelName

                ' フォーム取得
                strRegNo = ""
                Select Case .LabelMainType
                    Case LabelItem.eLabelMainType.All
                        strRegNo = "コンビ" + StrConv(.RegNumber, VbStrConv.Wide)
                    Case LabelItem.eLabelMainType.MasterOnly
                        strRegNo = "マスタ" + StrConv(.RegNumber, VbStrConv.Wide)
                    Case LabelItem.eLabelMainType.HouseOnly
                        strRegNo = "ハウス" + StrConv(.RegNumber, VbStrConv.Wide)
                End Select
                ' Same column naming as GetPrintSetting: HouseOnly with RegNumber 5 selects
                ' "ハウス５".
                cmd.CommandText = "SELECT " + strRegNo + " FROM MST_フォーム WHERE フォワーダコード=?"
                cmd.Parameters.AddWithValue("@ForwarderCode", If(.ForwarderCode, ""))
                rec = cmd.ExecuteReader
                Do While rec.Read
                    setting.File = rec(strRegNo)
                Loop
                rec.Close()

                ' ラベルの印字設定を読む
                ' バーコードの付加順の取り方は
                ' 　　文字型なので.Orderでソートをかけてから使用するかも？
                strFieldBase = ""
                Select Case .LabelMainType
                    Case LabelItem.eLabelMainType.All
                        strFieldBase = "MST_コンビラベル"
                    Case LabelItem.eLabelMainType.MasterOnly
                        strFieldBase = "MST_マスタラベル"
                    Case LabelItem.eLabelMainType.HouseOnly
                        strFieldBase = "MST_ハウスラベル"
                End Select
                cmd.CommandText = "SELECT * FROM " + strFieldBase + " WHERE フォワーダコード=? AND 登録番号=" + CStr(.RegNumber) + " AND ラベルタイプ=" + CStr(.LabelSubType)
                rec = cmd.ExecuteReader
                ' The same field groups by main type as in GetPrintSetting; with several rows, the
                ' last row's values remain.
                Do While rec.Read
                    If .LabelMainType = LabelItem.eLabelMainType.All Or .LabelMainType = LabelItem.eLabelMainType.HouseOnly Then
                        ' フォームが「メイン」かつラベルタイプが「マスタ」または「ハウス」のとき必要なフィールド
                        If IsDBNull(rec("HouseName")) = False Then setting.HouseName = rec("HouseName").ToString
                        setting.CheckHAWBNo = rec("fHAirWno")
                        setting.EnabledColor = rec("fSelCol")
                        setting.EnabledColor2 = rec("fSelCol2")
                        setting.EnabledDevPieces = rec("fSNumPice")
                    End If

                    If .LabelMainType = LabelItem.eLabelMainType.All Or .LabelMainType = LabelItem.eLabelMainType.MasterOnly Then
                        ' フォームが「メイン」または「マスタ」のとき必要なフィールド
                        setting.AirlineMethod = rec("fAirline")
                        setting.CheckMAWBNo = rec("fAirWno")
                        setting.CheckPieces = rec("fNumCheck")
                    End If

                    If .LabelMainType = LabelItem.eLabelMainType.All Or .LabelMainType = LabelItem.eLabelMainType.HouseOnly Then
                        ' フォームが「メイン」またはラベルタイプが「マスタ」または「ハウス」のとき必要なフィールド
                        ReDim objBarcode(6)
                        setting.Barcodes = objBarcode
                        setting.Barcodes(Barcode.enmBarcodes.Const) = New Barcode
                        setting.Barcodes(Barcode.enmBarcodes.HLBarcode) = New Barcode
                        setting.Barcodes(Barcode.enmBarcodes.NoChr) = New Barcode
                        setting.Barcodes(Barcode.enmBarcodes.DestinationChr) = New Barcode
                        setting.Barcodes(Barcode.enmBarcodes.DevPiecesChr) = New Barcode
                        setting.Barcodes(Barcode.enmBarcodes.PiecesChr) = New Barcode
                        setting.Barcodes(Barcode.enmBarcodes.PieceCount) = New Barcode

                        ' As in GetPrintSetting, errors are skipped from here on, for the rest of
                        ' the method and for every later item.
                        On Error Resume Next
                        ' Dispatchには1ベースでBarcode配列を詰めるようにする
                        If rec("bar付加順1") >= 1 Then
                            setting.Barcodes(Barcode.enmBarcodes.Const).No = CInt(rec("barNo1"))
                            setting.Barcodes(Barcode.enmBarcodes.Const).Header = rec("bar前付加1").ToString
                            setting.Barcodes(Barcode.enmBarcodes.Const).Body = rec("bar中付加1").ToString
                            setting.Barcodes(Barcode.enmBarcodes.Const).Order = CInt(rec("bar付加順1"))
                        End If
                        If rec("bar付加順2") >= 1 Then
                            setting.Barcodes(Barcode.enmBarcodes.HLBarcode).No = CInt(rec("barNo2"))
                            setting.Barcodes(Barcode.enmBarcodes.HLBarcode).Header = rec("bar前付加2").ToString
                            setting.Barcodes(Barcode.enmBarcodes.HLBarcode).Footer = rec("bar後付加2").ToString
                            setting.Barcodes(Barcode.enmBarcodes.HLBarcode).Order = CInt(rec("bar付加順2"))
                        End If
                        If rec("bar付加順3") >= 1 Then
                            setting.Barcodes(Barcode.enmBarcodes.NoChr).No = CInt(rec("barNo3"))
                            setting.Barcodes(Barcode.enmBarcodes.NoChr).Header = rec("bar前付加3").ToString
                            setting.Barcodes(Barcode.enmBarcodes.NoChr).Footer = rec("bar後付加3").ToString
                            setting.Barcodes(Barcode.enmBarcodes.NoChr).Order = CInt(rec("bar付加順3"))
                        End If
                        If rec("bar付加順4") >= 1 Then
                            setting.Barcodes(Barcode.enmBarcodes.DestinationChr).No = CInt(rec("barNo4"))
                            setting.Barcodes(Barcode.enmBarcodes.DestinationChr).Header = rec("bar前付加4").ToString
                            setting.Barcodes(Barcode.enmBarcodes.DestinationChr).Footer = rec("bar後付加4").ToString
                            setting.Barcodes(Barcode.enmBarcodes.DestinationChr).Order = CInt(rec("bar付加順4"))
                        End If
                        If rec("bar付加順5") >= 1 Then
                            setting.Barcodes(Barcode.enmBarcodes.DevPiecesChr).No = CInt(rec("barNo5"))
                            setting.Barcodes(Barcode.enmBarcodes.DevPiecesChr).Header = rec("bar前付加5").ToString
                            setting.Barcodes(Barcode.enmBarcodes.DevPiecesChr).Footer = rec("bar後付加5").ToString
                            setting.Barcodes(Barcode.enmBarcodes.DevPiecesChr).Order = CInt(rec("bar付加順5"))
                        End If
                        If rec("bar付加順6") >= 1 Then
                            setting.Barcodes(Barcode.enmBarcodes.PiecesChr).No = CInt(rec("barNo6"))
                            setting.Barcodes(Barcode.enmBarcodes.PiecesChr).Header = rec("bar前付加6").ToString
                            setting.Barcodes(Barcode.enmBarcodes.PiecesChr).Footer = rec("bar後付加6").ToString
                            setting.Barcodes(Barcode.enmBarcodes.PiecesChr).Order = CInt(rec("bar付加順6"))
                        End If
                        If rec("bar付加順7") >= 1 Then
                            setting.Barcodes(Barcode.enmBarcodes.PieceCount).No = CInt(rec("barNo7"))
                            setting.Barcodes(Barcode.enmBarcodes.PieceCount).Header = rec("bar前付加7").ToString
                            setting.Barcodes(Barcode.enmBarcodes.PieceCount).Footer = rec("bar後付加7").ToString
                            setting.Barcodes(Barcode.enmBarcodes.PieceCount).Order = CInt(rec("bar付加順7"))
                        End If
                    End If
                    ' マスタ以外の時にも必要なフィールド
                    setting.EnabledPieces = rec("fNumPice")
                    setting.EnabledAddInfo = rec("fAddString")
                Loop
                rec.Close()
            End With
        Next

    End Sub

    ''' <summary>
    ''' Holds the collection last built by GetForwarders, or whatever a caller assigned.
    ''' </summary>
    Public Property Forwarders As Forwarders
        Get
            Return mobjForwarders
        End Get
        Set(value As Forwarders)
            mobjForwarders = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning this replaces the list that GetForwarderSetting walks and sizes its array from.
    ''' </summary>
    Public Property LabelItems As LabelItems
        Get
            Return mobjLabelItems
        End Get
        Set(value As LabelItems)
            mobjLabelItems = value
        End Set
    End Property

    Public Property Printer As LabelPrinters
        Get
            Return mintPrinter
        End Get
        Set(value As LabelPrinters)
            mintPrinter = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts only a path to an existing file; otherwise raises vbObjectError + 512 and keeps the
    ''' previous value.
    ''' </summary>
    Public Property DriverFile As String
        Get
            Return mstrDriverFile
        End Get
        Set(value As String)
            If File.Exists(value) = True Then
                mstrDriverFile = value
            Else
                Err.Raise(vbObjectError + 512, "CALPSLibrary App.DriverFile", "ファイル '" + value + "' が見つかりません。")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Checks the folder, then its Logo and Form subfolders, then LabelP.mdb, raising vbObjectError
    ''' + 513 to 516 at the first missing one. Each field is stored as soon as its check passes, so
    ''' a failure on Form leaves the new folder and Logo paths stored beside the old form and
    ''' database paths. Setting it after the connection has opened does not redirect GetForwarders.
    ''' </summary>
    Public Property LBFolder As String
        Get
            Return mstrLBFolder
        End Get
        Set(value As String)
            If Directory.Exists(value) Then
                mstrLBFolder = value
            Else
                Err.Raise(vbObjectError + 513, "CALPSLibrary App.LBFolder", "フォルダ '" + value + "' が見つかりません。")
                Exit Property
            End If
            If Directory.Exists(value + "\Logo") Then
                mstrLogoFolder = value + "\Logo"
            Else
                Err.Raise(vbObjectError + 514, "CALPSLibrary App.LogoFolder", "フォルダ '" + value + "\Logo' が見つかりません。")
                Exit Property
            End If

            If Directory.Exists(value + "\Form") Then
                mstrFormFolder = value + "\Form"
            Else
                Err.Raise(vbObjectError + 515, "CALPSLibrary App.FormFolder", "フォルダ '" + value + "\Form' が見つかりません。")
                Exit Property
            End If

            If File.Exists(value + "\LabelP.mdb") Then
                mstrLabelP = value + "\LabelP.mdb"
            Else
                Err.Raise(vbObjectError + 516, "CALPSLibrary App.FormFolder", "ファイル '" + value + "\LabelP.mdb' が見つかりません。")
            End If

        End Set
    End Property

    ''' <summary>
    ''' Rebuilt from LBFolder on every read and written back to the field, so a value stored through
    ''' the protected setter is replaced whenever LBFolder is set. Returns Nothing while LBFolder is
    ''' unset or empty.
    ''' </summary>
    Public Property LogoFolder As String
        Get
            If Not mstrLBFolder Is Nothing AndAlso mstrLBFolder.Length > 0 Then
                mstrLogoFolder = mstrLBFolder + "\Logo"
                Return mstrLogoFolder
            Else
                Return Nothing
            End If
        End Get
        Protected Set(value As String)
            mstrLogoFolder = value
        End Set
    End Property

    ''' <summary>
    ''' Same rule as LogoFolder, built from the Form subfolder.
    ''' </summary>
    Public Property FormFolder As String
        Get
            If Not mstrLBFolder Is Nothing AndAlso mstrLBFolder.Length > 0 Then
                mstrFormFolder = mstrLBFolder + "\Form"
                Return mstrFormFolder
            Else
                Return Nothing
            End If
        End Get
        Protected Set(value As String)
            mstrFormFolder = value
        End Set
    End Property

    ''' <summary>
    ''' Same rule, pointing at LabelP.mdb inside LBFolder.
    ''' </summary>
    Public Property LabelP As String
        Get
            If Not mstrLBFolder Is Nothing AndAlso mstrLBFolder.Length > 0 Then
                mstrLabelP = mstrLBFolder + "\LabelP.mdb"
                Return mstrLabelP
            Else
                Return Nothing
            End If
        End Get
        Protected Set(value As String)
            mstrLabelP = value
        End Set
    End Property

    ''' <summary>
    ''' Walks the string one character per pass and widens with StrConv each character whose Asc
    ''' code lies from 161 to 221. When such a character is followed by one with code 222 or 223,
    ''' the two are widened together as one unit. All other characters are copied unchanged. Asc
    ''' values come from the current culture's code page.
    ''' </summary>
    Public Function KanaNarrowToKanaWide(Target As String) As String
        Dim strBuf As String = ""
        Dim strItem As String
        Dim strNext As String
        Dim strTar As String

        strTar = Target
        Do While Len(strTar) > 0
            strItem = Left(strTar, 1)
            ' Example with codes 182, 222, 65: the first two are widened as one unit, 65 is
            ' copied, and the loop runs twice.
            If Asc(strItem) >= 161 And Asc(strItem) <= 221 Then
                If Len(strTar) > 1 Then
                    strNext = Mid(strTar, 2, 1)
                    If Asc(strNext) = 222 Or Asc(strNext) = 223 Then
                        strItem = Left(strTar, 2)
                        ' Drops the first character here; the shared step after the If drops the
                        ' second, so a pair advances two positions.
                        strTar = Right(strTar, Len(strTar) - 1)
                    End If
                End If
                strItem = StrConv(strItem, VbStrConv.Wide)
            End If
            strBuf = strBuf + strItem
            ' Advances one character per pass. Right with Len - 1 on a one-character string gives
            ' an empty string, which ends the loop.
            strTar = Right(strTar, Len(strTar) - 1)
        Loop
        Return strBuf
    End Function

End Class
