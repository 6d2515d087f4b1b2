''' <summary>
''' Builds the text command string that drives a label printer for one air-freight label, using
''' master and house waybill data held in private fields set through properties. CreatePrintCommand
''' is the entry point: it calls one private builder per label element in a fixed order and keeps
''' each non-empty result as its own line, optionally adding an end marker. Most builders follow one
''' pattern: check the input, pad a single character with a space, then emit a command code, a
''' two-digit length, the text and, for text commands, a colour suffix. Barcode contents come from
''' the PrintSetting barcode definitions inherited from LabelItem, and carrier logos are looked up
''' in the INI file named by DriverFile. The Shadows members hide same-named LabelItem members, so
''' only calls through a FreightData reference reach these versions.
''' </summary>
Public Class FreightData
    Inherits LabelItem

    ''' <summary>
    ''' Form name sent after |F; a form line is emitted even when this is Nothing, because the
    ''' command is then just |F.
    ''' </summary>
    Private mstrForm As String
    Private mintLabelMainType As Integer
    Private mintLabelSubType As Integer
    Private mblnPrintTarget As Boolean
    Private mblnPrinted As Boolean

    ''' <summary>
    ''' Logo file name, printed only when it is exactly five characters long; it is overwritten each
    ''' time Airline is set.
    ''' </summary>
    Private mstrCarrierLogo As String
    Private mstrAirline As String
    Private mstrAirlineCode As String
    ''' <summary>
    ''' Master waybill number; every master command is skipped unless it is exactly eight characters
    ''' long.
    ''' </summary>
    Private mstrMAWBNo As String
    Private mstrMDestination As String
    Private mintMPieces As Integer

    Private mstrHouseName As String
    Private mstrHAWBNo As String
    Private mstrHDestination As String

    Private mstrColor As String
    ''' <summary>
    ''' Passed as the text colour of the master destination and master pieces, so it is converted to
    ''' Integer at those calls.
    ''' </summary>
    Private mstrForeColor As String
    ''' <summary>
    ''' Back colour code that drives the |G commands; it is used only when it is exactly three
    ''' characters long.
    ''' </summary>
    Private mstrBackColor As String

    Private mintHPieces As Integer
    Private mintHDevPieces As Integer
    Private mintHPieceNo As Integer

    Private mstrAddInfo As String
    ''' <summary>
    ''' Copy count for the |P command; zero or less emits no print command unless the caller passes
    ''' PrintValue = -1.
    ''' </summary>
    Private mintPrintValue As Integer


    ''' <summary>
    ''' Each builder returns an empty string to mean omit, and only non-empty results are appended,
    ''' each followed by a newline. TextColor becomes the digits after the trailing C of most text
    ''' commands. PieceCount reaches only the cargo barcode's piece-count segment, and PrintValue
    ''' matters only when it is -1.
    ''' </summary>
    Public Function CreatePrintCommand(Optional ByVal EndCommand As Boolean = True, Optional ByVal TextColor As Integer = 0, Optional ByVal PrintValue As Integer = 1, Optional ByVal PieceCount As Long = 0) As String
        Dim strPrintCommands As String = ""
        Dim strPrintCommand As String = ""

        ' Dドライバ用のプリントコマンドを作成

        'Form
        strPrintCommand = CreatePrintCommandForm(mstrForm)
        ' Never skipped in practice, since the form builder always returns at least |F.
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If

        ' Gライン
        strPrintCommand = ""
        ' Yields one or two |G commands on a single line, depending on the colour settings, or
        ' nothing when BackColor is not three characters long.
        strPrintCommand = CreatePrintCommandGraphic(mstrBackColor)
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If

        'I.キャリアロゴ
        strPrintCommand = ""
        strPrintCommand = CreatePrintCommandCarrierLogo(mstrCarrierLogo)
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If
        'Cマスタバーコード
        strPrintCommand = ""
        ' mintMPieces is an Integer passed to a String parameter, so 0 becomes "0" and takes the
        ' formatting branch. It still ends in 00000, the same tail as the empty branch. The text
        ' line is built from the same data as the barcode below it, so the two always match.
        strPrintCommand = CreatePrintCommandMAWBBarcodeChr(mstrAirlineCode, mstrMAWBNo, mintMPieces, TextColor)
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If
        'Bマスタバーコード
        strPrintCommand = ""
        strPrintCommand = CreatePrintCommandMAWBBarcode(mstrAirlineCode, mstrMAWBNo, mintMPieces)
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If

        'Cマスタナンバ
        strPrintCommand = ""
        strPrintCommand = CreatePrintCommandMAWBNoChr(mstrAirlineCode, mstrMAWBNo, TextColor)
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If

        ' 仕向け地
        strPrintCommand = ""
        ' ForeColor, not the TextColor argument, colours the master destination and master pieces.
        strPrintCommand = CreatePrintCommandMDestinationChr(mstrMDestination, mstrForeColor)
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If

        'マスタ個数
        strPrintCommand = ""
        ' A master count of zero or less prints no pieces line. The builder's own empty check
        ' cannot catch this, because an Integer's ToString is never empty.
        If mintMPieces > 0 Then
            strPrintCommand = CreatePrintCommandMPiecesChr(mintMPieces.ToString, mstrForeColor)
        End If
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If

        'Cハウスナンバ
        strPrintCommand = ""
        strPrintCommand = CreatePrintCommandHAWBNoChr(mstrHouseName, mstrHAWBNo, TextColor)
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If

        ' 仕向け地
        strPrintCommand = ""
        strPrintCommand = CreatePrintCommandHDestinationChr(mstrHDestination, mstrForeColor)
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If

        'ハウス個数
        strPrintCommand = ""
        ' Same rule as the master count: zero or less omits the house pieces line.
        If mintHPieces > 0 Then
            strPrintCommand = CreatePrintCommandHPiecesChr(mintHPieces.ToString, TextColor)
        End If

        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If
        'デバン個口
        strPrintCommand = ""
        ' Zero or less omits the dev-pieces line, as with the other counts.
        If mintHDevPieces > 0 Then
            strPrintCommand = CreatePrintCommandHDevPiecesChr(mintHDevPieces.ToString, TextColor)
        End If
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If

        ' 付加情報
        strPrintCommand = ""
        strPrintCommand = CreatePrintCommandAddInfoChr(mstrAddInfo, TextColor)
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If


        'バーコード
        strPrintCommand = ""
        ' Cargo labels get one barcode and its matching text built from every ordered barcode
        ' definition, with PieceCount filling any piece-count segment.
        If Me.LabelMainType = enmLabelMainType.CargoLabel Then
            'ハウスバーコード
            strPrintCommand = CreatePrintCommandHAWBBarcode(PieceCount)
            If strPrintCommand.Length > 0 Then
                strPrintCommands &= strPrintCommand & vbNewLine
            End If
            'ハウスバーコードの数字
            strPrintCommand = CreatePrintCommandHAWBBarcodeChr(TextColor, PieceCount)
            If strPrintCommand.Length > 0 Then
                strPrintCommands &= strPrintCommand & vbNewLine
            End If
        End If

        strPrintCommand = ""
        ' DG labels print two barcodes instead, split by each definition's No (1 or 2). They pass
        ' no PieceCount, so a piece-count segment here reads 0000.
        If Me.LabelMainType = enmLabelMainType.DGLabel Then
            'ハウスバーコード1
            strPrintCommand = CreatePrintCommandHLBarcode1()
            If strPrintCommand.Length > 0 Then
                strPrintCommands &= strPrintCommand & vbNewLine
            End If

            'ハウスバーコードの数字1
            strPrintCommand = CreatePrintCommandHLBarcodeChr1(TextColor)
            If strPrintCommand.Length > 0 Then
                strPrintCommands &= strPrintCommand & vbNewLine
            End If

            'ハウスバーコード2
            strPrintCommand = CreatePrintCommandHLBarcode2()
            If strPrintCommand.Length > 0 Then
                strPrintCommands &= strPrintCommand & vbNewLine
            End If
            'ハウスバーコードの数字2
            strPrintCommand = CreatePrintCommandHLBarcodeChr2(TextColor)
            If strPrintCommand.Length > 0 Then
                strPrintCommands &= strPrintCommand & vbNewLine
            End If
        End If

        '印刷
        strPrintCommand = ""
        ' -1 forces exactly one copy whatever mintPrintValue holds. Any other argument defers to
        ' the stored value: mintPrintValue 5 gives |P0005A1, and 0 omits the print line.
        If PrintValue = -1 Then
            strPrintCommand = CreatePrintCommandPrintValue("1")
        ElseIf mintPrintValue > 0 Then
            strPrintCommand = CreatePrintCommandPrintValue(mintPrintValue.ToString)
        End If
        If strPrintCommand.Length > 0 Then
            strPrintCommands &= strPrintCommand & vbNewLine
        End If

        ' |E follows the last newline and gets no newline of its own; passing False leaves the end
        ' marker off.
        If EndCommand = True Then
            Return strPrintCommands & "|E"
        Else
            Return strPrintCommands
        End If
    End Function

    ''' <summary>
    ''' Always non-empty, so CreatePrintCommand always emits a form line.
    ''' </summary>
    Private Shadows Function CreatePrintCommandForm(ByVal FileName As String) As String
        Return "|F" & FileName
    End Function

    ''2007-11-21 印字カラーバック対応 追加
    Private Shadows Function CreatePrintCommandGraphic(ByVal BackColor As String) As String
        ' EnabledColor adds |G021C and EnabledColor2 appends |G027C. With both on, BackColor 001
        ' gives |G021C001|G027C001. With neither on, the result is empty and skipped.
        Dim sColor As String = ""
        If BackColor Is Nothing OrElse BackColor.Length <> 3 Then
            Return ""
        End If
        If Me.PrintSetting.EnabledColor = True Then
            sColor = "|G021C" & BackColor
        End If
        If Me.PrintSetting.EnabledColor2 = True Then
            sColor = sColor & "|G027C" & BackColor
        End If
        Return sColor
    End Function

    Private Shadows Function CreatePrintCommandCarrierLogo(ByVal LogoFile As String) As String
        Dim strPrintCommand As String = ""
        ' Only a five-character logo name is printed; anything else, including an empty lookup
        ' result, drops the logo line.
        If LogoFile Is Nothing OrElse LogoFile.Length <> 5 Then
            Return ""
        End If
        strPrintCommand = "|I020" & LogoFile
        Return strPrintCommand
    End Function

    ''' <summary>
    ''' Barcode data is the airline code, the eight-character MAWB number, a 0 and the pieces as
    ''' four digits. For example, code 123, number 45678901 and 12 pieces give 1234567890100012 (16
    ''' characters), so the command is |B02616 followed by that data. AirlineCode is not checked, so
    ''' its length only changes the length prefix.
    ''' </summary>
    Private Shadows Function CreatePrintCommandMAWBBarcode(ByVal AirlineCode As String, ByVal MAWBNo As String, ByVal Pieces As String) As String
        Dim strPrintCommand As String = ""
        Dim strMaster As String = ""
        If MAWBNo Is Nothing OrElse MAWBNo.Length <> 8 Then
            Return ""
        End If
        ' Empty pieces fall back to 00000, the same tail a count of zero produces. CInt on
        ' non-numeric pieces text throws.
        If Pieces Is Nothing OrElse Pieces.Length = 0 Then
            strMaster = AirlineCode & MAWBNo & "00000"
            strPrintCommand = "|B026" & String.Format("{0:00}", strMaster.Length) & strMaster
        Else
            strMaster = AirlineCode & MAWBNo & "0" & String.Format("{0:0000}", CInt(Pieces))
            strPrintCommand = "|B026" & String.Format("{0:00}", strMaster.Length) & strMaster
        End If
        Return strPrintCommand
    End Function

    ''2006-04-20 開始座標変更追加
    Private Shadows Function CreatePrintCommandMAWBBarcodeChr(ByVal AirlineCode As String, ByVal MAWBNo As String, ByVal Pieces As String, ByVal TextColor As Integer) As String
        ' Builds the same data as the master barcode and sends it as text command C022 with the
        ' colour suffix.
        Dim strPrintCommand As String = ""
        Dim strMaster As String = ""
        If MAWBNo Is Nothing OrElse MAWBNo.Length <> 8 Then
            Return ""
        End If
        If Pieces Is Nothing OrElse Pieces.Length = 0 Then
            strMaster = AirlineCode & MAWBNo & "00000"
            strPrintCommand = "|C022" & String.Format("{0:00}", strMaster.Length) & strMaster & "C" & TextColor.ToString
        Else
            strMaster = AirlineCode & MAWBNo & "0" & String.Format("{0:0000}", CInt(Pieces))
            strPrintCommand = "|C022" & String.Format("{0:00}", strMaster.Length) & strMaster & "C" & TextColor.ToString
        End If
        Return strPrintCommand
    End Function

    Private Shadows Function CreatePrintCommandMAWBNoChr(ByVal AirlineCode As String, ByVal MAWBNo As String, ByVal TextColor As Integer) As String
        Dim strPrintCommand As String = ""
        Dim strMaster As String = ""
        If MAWBNo Is Nothing OrElse MAWBNo.Length <> 8 Then
            Return ""
        End If
        ' Numbers 123 and 45678901 become 123-4567 8901 (13 characters), giving |C02313123-4567
        ' 8901C0 when TextColor is 0.
        strMaster = AirlineCode & "-" & MAWBNo.Substring(0, 4) & " " & MAWBNo.Substring(4, 4)
        strPrintCommand = "|C023" & String.Format("{0:00}", strMaster.Length) & strMaster & "C" & TextColor.ToString
        Return strPrintCommand
    End Function

    Private Shadows Function CreatePrintCommandMDestinationChr(ByVal Destination As String, ByVal TextColor As Integer) As String
        Dim strPrintCommand As String = ""
        Dim strDestination As String = ""
        If Destination Is Nothing OrElse Destination.Length = 0 Then
            Return ""
        End If
        ''2007-11-21 印字カラーバック対応 変更
        If Destination.Length = 1 Then
            strDestination = Destination & " "
        Else
            strDestination = Destination
        End If
        ' The colour suffix is written only when both colour settings are on; otherwise the
        ' command has no C part at all.
        If Me.PrintSetting.EnabledColor = True And Me.PrintSetting.EnabledColor2 = True Then
            strPrintCommand = "|C024" & String.Format("{0:00}", strDestination.Length) & strDestination & "C" & CStr(TextColor)
        Else
            strPrintCommand = "|C024" & String.Format("{0:00}", strDestination.Length) & strDestination
        End If
        Return strPrintCommand
    End Function

    Private Shadows Function CreatePrintCommandMPiecesChr(ByVal Pieces As String, ByVal TextColor As Integer) As String
        Dim strPrintCommand As String = ""
        Dim strMPieces As String = ""
        If Pieces Is Nothing OrElse Pieces.Length = 0 Then
            Return ""
        End If
        ''2007-11-21 印字カラーバック対応 変更
        If Pieces.Length = 1 Then
            strMPieces = " " & Pieces
        Else
            strMPieces = Pieces
        End If
        ' Same colour rule as the master destination: the suffix is added only when both settings
        ' are on.
        If Me.PrintSetting.EnabledColor = True And Me.PrintSetting.EnabledColor2 = True Then
            strPrintCommand = "|C025" & String.Format("{0:00}", strMPieces.Length) & strMPieces & "C" & TextColor.ToString
        Else
            strPrintCommand = "|C025" & String.Format("{0:00}", strMPieces.Length) & strMPieces
        End If
        Return strPrintCommand
    End Function

    ''' <summary>
    ''' Produces text only for cargo and DG label types; the subtype decides the layout, and any
    ''' other subtype returns empty. Every layout except the ULD tags splits HAWBNo after its fourth
    ''' or third character, so shorter numbers make Substring throw.
    ''' </summary>
    Private Shadows Function CreatePrintCommandHAWBNoChr(ByVal HouseName As String, ByVal HAWBNo As String, ByVal TextColor As Integer) As String
        Dim strPrintCommand As String = ""
        Dim strHAWB As String = ""
        Dim numHAWBNo As Long
        If HAWBNo Is Nothing OrElse HAWBNo.Length = 0 Then
            Return ""
        End If

        ''2007-10-01 型式別の印字内容に変更 変更
        If Me.LabelMainType = enmLabelMainType.CargoLabel Or Me.LabelMainType = enmLabelMainType.DGLabel Then
            Select Case Me.LabelSubType
                Case enmSubTypeCargo.CargoHAWB
                    If HouseName Is Nothing OrElse HouseName.Length = 0 Then
                        ' Numbers 12345678 give 1234 5678 without a house name and ABC-1234 5678
                        ' with house name ABC, which makes |C03013ABC-1234 5678C0 when TextColor
                        ' is 0.
                        strHAWB = HAWBNo.Substring(0, 4) & " " & HAWBNo.Substring(4, HAWBNo.Length - 4)
                    Else
                        strHAWB = HouseName & "-" & HAWBNo.Substring(0, 4) & " " & HAWBNo.Substring(4, HAWBNo.Length - 4)
                    End If
                ' ULD tag subtypes print the number unchanged.
                Case enmSubTypeCargo.ULDTagAL2M, enmSubTypeCargo.ULDTagAL2MALL
                    strHAWB = HAWBNo
                Case enmSubTypeCargo.CargoHAWBALLCODE
                    ' When house name and number together parse as a whole number, three groups
                    ' are printed: 123 and 45678901 give 123 4567 8901. This layout reads eight
                    ' characters of HAWBNo.
                    If Long.TryParse(HouseName & HAWBNo, numHAWBNo) Then
                        strHAWB = HouseName & " " & HAWBNo.Substring(0, 4) & " " & HAWBNo.Substring(4, 4)
                    Else
                        If HouseName.Length = 3 And HAWBNo.Length = 8 Then
                            strHAWB = HouseName & " " & HAWBNo.Substring(0, 4) & " " & HAWBNo.Substring(4, 4)
                        Else
                            ' Takes the first three characters of the house name, then its fourth
                            ' character joined to the first three of the number, then the next
                            ' four: ABCD and 1234567 give ABC D123 4567. This needs at least four
                            ' house characters and seven number characters.
                            strHAWB = HouseName.Substring(0, 3) & " " & HouseName.Substring(3, 1) & HAWBNo.Substring(0, 3) & " " & HAWBNo.Substring(3, 4)
                        End If
                    End If
                Case Else
                    Return ""
            End Select
            strPrintCommand = "|C030" & String.Format("{0:00}", strHAWB.Length) & strHAWB & "C" & TextColor.ToString
        Else
            strPrintCommand = ""
        End If
        Return strPrintCommand
    End Function

    Private Shadows Function CreatePrintCommandHDestinationChr(ByVal Destination As String, ByVal TextColor As Integer) As String
        Dim strPrintCommand As String = ""
        Dim strDestination As String = ""
        If Destination Is Nothing OrElse Destination.Length = 0 Then
            Return ""
        End If
        ''2007-11-21 印字カラーバック対応 変更
        If Destination.Length = 1 Then
            strDestination = Destination & " "
        Else
            strDestination = Destination
        End If
        ''2013-08-30 D21PバグFix対応 change.
        If (Me.PrintSetting.EnabledColor = True) And (Me.PrintSetting.EnabledColor2 = False) Then
            strPrintCommand = "|C031" & String.Format("{0:00}", strDestination.Length) & strDestination & "C" & TextColor.ToString
        Else
            strPrintCommand = "|C031" & String.Format("{0:00}", strDestination.Length) & strDestination & "C0"
        End If
        Return strPrintCommand
    End Function

    Private Shadows Function CreatePrintCommandHPiecesChr(ByVal Pieces As String, ByVal TextColor As Integer) As String
        Dim strPrintCommand As String = ""
        Dim strHPieces As String = ""
        If Pieces Is Nothing OrElse Pieces.Length = 0 Then
            Return ""
        End If
        ''2007-11-21 印字カラーバック対応 変更
        If Pieces.Length = 1 Then
            strHPieces = " " & Pieces
        Else
            strHPieces = Pieces
        End If

        ' Unlike the master count, this always carries the TextColor suffix, whatever the colour
        ' settings.
        strPrintCommand = "|C032" & String.Format("{0:00}", strHPieces.Length) & strHPieces & "C" & TextColor.ToString
        Return strPrintCommand
    End Function

    Private Shadows Function CreatePrintCommandHDevPiecesChr(ByVal Pieces As String, ByVal TextColor As Integer) As String
        Dim strPrintCommand As String = ""
        Dim strHDevPiecess As String = ""
        If Pieces Is Nothing OrElse Pieces.Length = 0 Then
            Return ""
        End If
        ''2007-11-21 印字カラーバック対応 変更
        If Pieces.Length = 1 Then
            strHDevPiecess = " " & Pieces
        Else
            strHDevPiecess = Pieces
        End If
        strPrintCommand = "|C033" & String.Format("{0:00}", strHDevPiecess.Length) & strHDevPiecess & "C" & TextColor.ToString
        Return strPrintCommand
    End Function

    Private Shadows Function CreatePrintCommandAddInfoChr(ByVal AddInfo As String, ByVal TextColor As Integer) As String
        Dim strPrintCommand As String = ""
        Dim strAddInfo As String = ""
        If AddInfo Is Nothing OrElse AddInfo.Length = 0 Then
            Return ""
        End If
        ''2007-11-21 印字カラーバック対応 変更
        If AddInfo.Length = 1 Then
            strAddInfo = AddInfo & " "
        Else
            strAddInfo = AddInfo
        End If
        strPrintCommand = "|C034" & String.Format("{0:00}", strAddInfo.Length) & strAddInfo & "C" & TextColor.ToString
        Return strPrintCommand
    End Function

    ''2013-07-03 バーコード対応 change.
    Private Shadows Function CreatePrintCommandHAWBBarcode(ByVal PCount As Long) As String
        ' Walks Order values 1 to 7 and scans every definition for each one. Segments therefore
        ' come out sorted by Order, with ties kept in index order, and definitions whose Order is
        ' outside 1 to 7 are never used. The slot index is passed as the Division, so each slot's
        ' index decides which field it renders.
        Dim strPrintCommand As String = ""
        Dim sBarcode As String = ""

        For iOrder As Integer = 1 To 7
            For index As Integer = LBound(Me.PrintSetting.Barcodes) To UBound(Me.PrintSetting.Barcodes)
                If Me.PrintSetting.Barcodes(index).Order = iOrder Then
                    sBarcode &= Me.CreatePrintCommandBarcodeString(CStr(index), PCount)
                End If
            Next
        Next

        ' A one-character barcode is padded with a space; an empty result means no barcode line at
        ' all.
        If sBarcode.Length = 1 Then
            sBarcode &= " "
        End If

        If sBarcode.Length >= 1 Then
            strPrintCommand = "|B035" & String.Format("{0:00}", sBarcode.Length) & sBarcode
        Else
            strPrintCommand = ""
        End If
        Return strPrintCommand
    End Function

    ''2013-07-03 バーコード対応 add.
    Private Shadows Function CreatePrintCommandHAWBBarcodeChr(ByVal TextColor As Integer, ByVal PCount As Long) As String
        ' Builds exactly the same data as CreatePrintCommandHAWBBarcode and sends it as text
        ' command C037, so the digits under the bars match.
        Dim strPrintCommand As String = ""
        Dim sBarcode As String = ""

        For iOrder As Integer = 1 To 7
            For index As Integer = LBound(Me.PrintSetting.Barcodes) To UBound(Me.PrintSetting.Barcodes)
                If Me.PrintSetting.Barcodes(index).Order = iOrder Then
                    sBarcode &= Me.CreatePrintCommandBarcodeString(CStr(index), PCount)
                End If
            Next
        Next

        If sBarcode.Length = 1 Then
            sBarcode &= " "
        End If

        If sBarcode.Length >= 1 Then
            strPrintCommand = "|C037" & String.Format("{0:00}", sBarcode.Length) & sBarcode & "C" & TextColor.ToString
        Else
            strPrintCommand = ""
        End If
        Return strPrintCommand
    End Function

    ''DGバーコード印字 change.
    Private Shadows Function CreatePrintCommandHLBarcode1() As String
        ' Works like the cargo barcode but uses only definitions with No = 1, and passes no piece
        ' count.
        Dim strPrintCommand As String = ""
        Dim sBarcode As String = ""

        For iOrder As Integer = 1 To 7
            For index As Integer = LBound(Me.PrintSetting.Barcodes) To UBound(Me.PrintSetting.Barcodes)
                If Me.PrintSetting.Barcodes(index).No = 1 AndAlso Me.PrintSetting.Barcodes(index).Order = iOrder Then
                    sBarcode &= Me.CreatePrintCommandBarcodeString(CStr(index))
                End If
            Next
        Next

        If sBarcode.Length = 1 Then
            sBarcode &= " "
        End If

        If sBarcode.Length >= 1 Then
            strPrintCommand = "|B035" & String.Format("{0:00}", sBarcode.Length) & sBarcode
        Else
            strPrintCommand = ""
        End If
        Return strPrintCommand
    End Function
    ''' <summary>
    ''' Text counterpart of HLBarcode1, also sent under code C037.
    ''' </summary>
    Private Shadows Function CreatePrintCommandHLBarcodeChr1(ByVal TextColor As Integer) As String
        Dim strPrintCommand As String = ""
        Dim sBarcode As String = ""

        For iOrder As Integer = 1 To 7
            For index As Integer = LBound(Me.PrintSetting.Barcodes) To UBound(Me.PrintSetting.Barcodes)
                If Me.PrintSetting.Barcodes(index).No = 1 AndAlso Me.PrintSetting.Barcodes(index).Order = iOrder Then
                    sBarcode &= Me.CreatePrintCommandBarcodeString(CStr(index))
                End If
            Next
        Next

        If sBarcode.Length = 1 Then
            sBarcode &= " "
        End If

        If sBarcode.Length >= 1 Then
            strPrintCommand = "|C037" & String.Format("{0:00}", sBarcode.Length) & sBarcode & "C" & TextColor.ToString
        Else
            strPrintCommand = ""
        End If
        Return strPrintCommand
    End Function
    ''' <summary>
    ''' Second DG barcode, built from definitions with No = 2 and emitted as B036.
    ''' </summary>
    Private Shadows Function CreatePrintCommandHLBarcode2() As String
        Dim strPrintCommand As String = ""
        Dim sBarcode As String = ""

        For iOrder As Integer = 1 To 7
            For index As Integer = LBound(Me.PrintSetting.Barcodes) To UBound(Me.PrintSetting.Barcodes)
                If Me.PrintSetting.Barcodes(index).No = 2 AndAlso Me.PrintSetting.Barcodes(index).Order = iOrder Then
                    sBarcode &= Me.CreatePrintCommandBarcodeString(CStr(index))
                End If
            Next
        Next

        If sBarcode.Length = 1 Then
            sBarcode &= " "
        End If

        If sBarcode.Length >= 1 Then
            strPrintCommand = "|B036" & String.Format("{0:00}", sBarcode.Length) & sBarcode
        Else
            strPrintCommand = ""
        End If
        Return strPrintCommand
    End Function
    ''' <summary>
    ''' Text counterpart of HLBarcode2, sent under code C038.
    ''' </summary>
    Private Shadows Function CreatePrintCommandHLBarcodeChr2(ByVal TextColor As Integer) As String
        Dim strPrintCommand As String = ""
        Dim sBarcode As String = ""

        For iOrder As Integer = 1 To 7
            For index As Integer = LBound(Me.PrintSetting.Barcodes) To UBound(Me.PrintSetting.Barcodes)
                If Me.PrintSetting.Barcodes(index).No = 2 AndAlso Me.PrintSetting.Barcodes(index).Order = iOrder Then
                    sBarcode &= Me.CreatePrintCommandBarcodeString(CStr(index))
                End If
            Next
        Next

        If sBarcode.Length = 1 Then
            sBarcode &= " "
        End If

        If sBarcode.Length >= 1 Then
            strPrintCommand = "|C038" & String.Format("{0:00}", sBarcode.Length) & sBarcode & "C" & TextColor.ToString
        Else
            strPrintCommand = ""
        End If
        Return strPrintCommand
    End Function

    ''2013-07-03 バーコード対応 add.
    Private Shadows Function CreatePrintCommandBarcodeString(ByVal Division As String, Optional ByVal PieceCount As Long = 0) As String
        ' Division is the slot index as text. It first selects the definition, then is compared
        ' with each enum value as text, so a slot's index must equal the kind it stands for. An
        ' index that matches no kind gives an empty segment.
        Dim strPrintCommand As String = ""
        Dim objBarcode As Barcode = Me.PrintSetting.Barcodes(CInt(Division))

        Select Case Division
            Case CStr(CALPSLibrary.Barcode.enmBarcodes.Const)
                ' Missing Header, Body or Footer parts are set to empty strings before joining.
                ' The constant kind joins header, body and footer; every other kind puts a field
                ' of this label in place of the body.
                If objBarcode.Header Is Nothing Then objBarcode.Header = ""
                If objBarcode.Body Is Nothing Then objBarcode.Body = ""
                If objBarcode.Footer Is Nothing Then objBarcode.Footer = ""
                strPrintCommand = objBarcode.Header & objBarcode.Body & objBarcode.Footer
            Case CStr(CALPSLibrary.Barcode.enmBarcodes.HLBarcode)
                If objBarcode.Header Is Nothing Then objBarcode.Header = ""
                If objBarcode.Footer Is Nothing Then objBarcode.Footer = ""
                strPrintCommand = objBarcode.Header & Me.mstrHouseName & objBarcode.Footer
            Case CStr(CALPSLibrary.Barcode.enmBarcodes.NoChr)
                If objBarcode.Header Is Nothing Then objBarcode.Header = ""
                If objBarcode.Footer Is Nothing Then objBarcode.Footer = ""
                strPrintCommand = objBarcode.Header & Me.mstrHAWBNo & objBarcode.Footer
            Case CStr(CALPSLibrary.Barcode.enmBarcodes.DestinationChr)
                If objBarcode.Header Is Nothing Then objBarcode.Header = ""
                If objBarcode.Footer Is Nothing Then objBarcode.Footer = ""
                strPrintCommand = objBarcode.Header & Me.mstrHDestination & objBarcode.Footer
            Case CStr(CALPSLibrary.Barcode.enmBarcodes.DevPiecesChr)
                If objBarcode.Header Is Nothing Then objBarcode.Header = ""
                If objBarcode.Footer Is Nothing Then objBarcode.Footer = ""
                ' Counts are zero-padded to four digits and wrapped in the slot's header and
                ' footer; 3 dev pieces give 0003.
                strPrintCommand = objBarcode.Header & String.Format("{0:0000}", Me.mintHDevPieces) & objBarcode.Footer
            Case CStr(CALPSLibrary.Barcode.enmBarcodes.PiecesChr)
                If objBarcode.Header Is Nothing Then objBarcode.Header = ""
                If objBarcode.Footer Is Nothing Then objBarcode.Footer = ""
                strPrintCommand = objBarcode.Header & String.Format("{0:0000}", Me.mintHPieces) & objBarcode.Footer
            Case CStr(CALPSLibrary.Barcode.enmBarcodes.PieceCount)
                If objBarcode.Header Is Nothing Then objBarcode.Header = ""
                If objBarcode.Footer Is Nothing Then objBarcode.Footer = ""
                ' PieceCount defaults to 0, so the DG barcodes, which omit it, get 0000 here.
                strPrintCommand = objBarcode.Header & String.Format("{0:0000}", PieceCount) & objBarcode.Footer
        End Select

        Return strPrintCommand
    End Function

    Private Shadows Function CreatePrintCommandPrintValue(ByVal PrintValue As String) As String
        ' The text is converted back to a number and padded to four digits, so "1" becomes
        ' |P0001A1.
        Return "|P" & String.Format("{0:0000}", CInt(PrintValue)) & "A1"
    End Function

    ''' <summary>
    ''' Looks up the carrier in the AIRLINE section of the DriverFile INI and returns the text after
    ''' the first comma. A value without a comma is returned whole, and a missing value or a Nothing
    ''' carrier gives an empty string. The INI is read and closed before the Nothing check.
    ''' </summary>
    Public Function GetLogoFileTwoLetter(ByVal sCarrier As String) As String
        Dim INIFile As New clsIni(Me.DriverFile)
        Dim Value As String
        Dim logoFile As String
        ''2007-11-21 印字カラーバック対応 追加
        Value = INIFile.GetIniString("AIRLINE", sCarrier, Nothing)
        logoFile = ""
        INIFile.Close()
        If sCarrier Is Nothing Then
            Return logoFile
        End If
        If Len(Value) > 0 Then
            ' InStr returns the comma's 1-based position, 4 in abc,12345, so Right keeps the Len -
            ' 4 = 5 characters after it: 12345.
            logoFile = Right(Value, Len(Value) - InStr(Value, ","))
        Else
            logoFile = ""
        End If
        Return logoFile
    End Function

    ''' <summary>
    ''' Same lookup against the AIRLINECODE section; nothing in this class calls it, and the
    ''' AirlineCode setter leaves CarrierLogo alone.
    ''' </summary>
    Public Function GetLogoFileThreeCode(ByVal sCarrier As String) As String
        Dim INIFile As New clsIni(Me.DriverFile)
        Dim Value As String
        Dim logoFile As String
        ''2007-11-21 印字カラーバック対応 追加
        Value = INIFile.GetIniString("AIRLINECODE", sCarrier, Nothing)
        logoFile = ""
        INIFile.Close()
        If sCarrier Is Nothing Then
            Return logoFile
        End If
        If Len(Value) > 0 Then
            logoFile = Right(Value, Len(Value) - InStr(Value, ","))
        Else
            logoFile = ""
        End If
        Return logoFile
    End Function

    Public Shadows Property Form() As String
        Get
            Return mstrForm
        End Get
        Set(ByVal value As String)
            mstrForm = value
        End Set
    End Property

    Public Shadows Property PrintTarget() As Boolean
        Get
            Return mblnPrintTarget
        End Get
        Set(ByVal value As Boolean)
            mblnPrintTarget = value
        End Set
    End Property

    Public Shadows Property Printed() As Boolean
        Get
            Return mblnPrinted
        End Get
        Set(ByVal value As Boolean)
            mblnPrinted = value
        End Set
    End Property

    Public Shadows Property CarrierLogo() As String
        Get
            Return mstrCarrierLogo
        End Get
        Set(ByVal value As String)
            mstrCarrierLogo = value
        End Set
    End Property

    Public Shadows Property Airline() As String
        Get
            Return mstrAirline
        End Get
        Set(ByVal value As String)
            mstrAirline = value
            ' Setting Airline replaces CarrierLogo with the INI lookup, so an explicit CarrierLogo
            ' only survives if it is set after Airline.
            mstrCarrierLogo = Me.GetLogoFileTwoLetter(mstrAirline)
        End Set
    End Property

    Public Shadows Property AirlineCode() As String
        Get
            Return mstrAirlineCode
        End Get
        Set(ByVal value As String)
            mstrAirlineCode = value
        End Set
    End Property

    Public Shadows Property MAWBNo() As String
        Get
            Return mstrMAWBNo
        End Get
        Set(ByVal value As String)
            mstrMAWBNo = value
        End Set
    End Property

    Public Shadows Property MDestination() As String
        Get
            Return mstrMDestination
        End Get
        Set(ByVal value As String)
            mstrMDestination = value
        End Set
    End Property

    ''' <summary>
    ''' Master piece count: zero or less hides the master pieces text line, but the master barcode
    ''' and its text still embed the count as 0000.
    ''' </summary>
    Public Shadows Property MPieces() As Integer
        Get
            Return mintMPieces
        End Get
        Set(ByVal value As Integer)
            mintMPieces = value
        End Set
    End Property

    Public Shadows Property HouseName() As String
        Get
            Return mstrHouseName
        End Get
        Set(ByVal value As String)
            mstrHouseName = value
        End Set
    End Property


    Public Shadows Property HAWBNo() As String
        Get
            Return mstrHAWBNo
        End Get
        Set(ByVal value As String)
            mstrHAWBNo = value
        End Set
    End Property

    Public Shadows Property HDestination() As String
        Get
            Return mstrHDestination
        End Get
        Set(ByVal value As String)
            mstrHDestination = value
        End Set
    End Property

    Public Shadows Property Color() As String
        Get
            Return mstrColor
        End Get
        Set(ByVal value As String)
            mstrColor = value
        End Set
    End Property

    Public Shadows Property ForeColor() As String
        Get
            Return mstrForeColor
        End Get
        Set(ByVal value As String)
            mstrForeColor = value
        End Set
    End Property

    Public Shadows Property BackColor() As String
        Get
            Return mstrBackColor
        End Get
        Set(ByVal value As String)
            mstrBackColor = value
        End Set
    End Property

    Public Shadows Property HPieces() As Integer
        Get
            Return mintHPieces
        End Get
        Set(ByVal value As Integer)
            mintHPieces = value
        End Set
    End Property

    Public Shadows Property HDevPieces() As Integer
        Get
            Return mintHDevPieces
        End Get
        Set(ByVal value As Integer)
            mintHDevPieces = value
        End Set
    End Property

    Public Shadows Property HPieceNo() As Integer
        Get
            Return mintHPieceNo
        End Get
        Set(ByVal value As Integer)
            mintHPieceNo = value
        End Set
    End Property

    Public Shadows Property AddInfo() As String
        Get
            Return mstrAddInfo
        End Get
        Set(ByVal value As String)
            mstrAddInfo = value
        End Set
    End Property

    Public Shadows Property PrintValue() As Integer
        Get
            Return mintPrintValue
        End Get
        Set(ByVal value As Integer)
            mintPrintValue = value
        End Set
    End Property

End Class
