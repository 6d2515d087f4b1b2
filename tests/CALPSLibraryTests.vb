Imports CALPSLibrary

Public Class CALPSLibraryTests

    <Fact>
    Public Sub CreatePrintCommand_CombiLabel_GivesEveryCommandInOrder()
        Dim setting As New PrintSetting With {.EnabledColor = True}
        ' Seven parts fill enmBarcodes positions 0 to 6. Parts left at Order 0 stay out of the
        ' barcode.
        setting.Barcodes = Enumerable.Range(0, 7).Select(Function(i) New Barcode).ToArray()
        setting.Barcodes(Barcode.enmBarcodes.Const).Header = "X"
        setting.Barcodes(Barcode.enmBarcodes.Const).Body = "Y"
        setting.Barcodes(Barcode.enmBarcodes.Const).Order = 1
        setting.Barcodes(Barcode.enmBarcodes.NoChr).Order = 2
        ' Orders 1, 2 and 3 join the constant "X"+"Y", the H/AWB No and the H/個数. This gives "XY",
        ' "12345678" and "0003" in "|B03514XY123456780003".
        setting.Barcodes(Barcode.enmBarcodes.PiecesChr).Order = 3
        Dim data As New FreightData With {
            .LabelMainType = LabelItem.eLabelMainType.All, .LabelSubType = enmSubTypeCargo.CargoHAWB,
            .PrintSetting = setting, .Form = "LBL01", .BackColor = "001", .CarrierLogo = "JL001",
            .AirlineCode = "123", .MAWBNo = "45678901", .MDestination = "NRT", .ForeColor = "2", .MPieces = 12,
            .HouseName = "ABC", .HAWBNo = "12345678", .HDestination = "LAX", .HPieces = 3,
            .AddInfo = "FRAGILE", .PrintValue = 2}

        ' The commands are joined with vbNewLine, so CreatePrintCommand must use the same line
        ' ending. The job ends with "|E".
        Dim expected = String.Join(vbNewLine, {
            "|FLBL01", "|G021C001", "|I020JL001", "|C022161234567890100012C0", "|B026161234567890100012",
            "|C02313123-4567 8901C0", "|C02403NRT", "|C0250212", "|C03013ABC-1234 5678C0", "|C03103LAXC2",
            "|C03202 3C0", "|C03407FRAGILEC0", "|B03514XY123456780003", "|C03714XY123456780003C0",
            "|P0002A1", "|E"})
        Assert.Equal(expected, data.CreatePrintCommand())
    End Sub

    <Fact>
    Public Sub ClsIni_ReadsCaseInsensitively_WritesAtOnce_AndGivesDefaultForMissingKey()
        Dim file As String = Path.GetTempFileName()
        ' The file mixes upper and lower case, and a blank line separates the first section from a
        ' second one.
        IO.File.WriteAllLines(file, {"[AIRLINE]", "JL=131,JL001", "", "[Other]", "a=1"})
        Dim ini As New clsIni(file)
        Assert.Equal("131,JL001", ini.GetIniString("airline", "jl", Nothing))
        Assert.Equal("none", ini.GetIniString("AIRLINE", "NH", "none"))
        ' A missing section also gives the default, here Nothing.
        Assert.Null(ini.GetIniString("Missing", "JL", Nothing))

        Assert.True(ini.SetIniString("AIRLINE", "NH", "205,NH001"))
        ' The "jl" entry is rewritten in place with the new key spelling. NH, inserted just
        ' before, ends up after it and before the blank line.
        Assert.True(ini.SetIniString("Airline", "jl", "131,JL002"))
        ' A section that is not yet in the file is appended at the end.
        Assert.True(ini.SetIniString("AIRLINECODE", "131", "JL,JL002"))
        Assert.Equal({"[AIRLINE]", "jl=131,JL002", "NH=205,NH001", "", "[Other]", "a=1", "[AIRLINECODE]", "131=JL,JL002"},
                     IO.File.ReadAllLines(file))
        ini.Close()
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub KanaNarrowToKanaWide_JoinsVoicedMarks()
        ' Half-width kana with separate voiced marks become single full-width letters, for example
        ' ｶﾞ becomes ガ. Spaces and ASCII are unchanged.
        Assert.Equal("ガイド パン ABC", New App().KanaNarrowToKanaWide("ｶﾞｲﾄﾞ ﾊﾟﾝ ABC"))
    End Sub

End Class
