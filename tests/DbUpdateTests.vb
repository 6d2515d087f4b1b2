Imports System.Windows.Forms

Public Class DbUpdateTests

    <Fact>
    Public Sub Update_AddsTheSeventhBarcodeColumnsToBothFiles_AndASecondRunLeavesThemAlone()
        ' A fresh temporary root keeps test runs from sharing databases.
        Dim root As String = Path.Combine(Path.GetTempPath(), "DbUpdate" & Guid.NewGuid().ToString("N"))
        Dim lb As String = MakeSampleFolder(root)
        Using form As New AircargoLabelDbUpdate.frmMain
            form.Show()
            ' Find with True also searches nested containers, so the button is found wherever it
            ' sits.
            Dim commit As Button = CType(form.Controls.Find("cmdCommit", True)(0), Button)
            form.Controls.Find("txtFolder", True)(0).Text = lb

            ' The first run on the sample folder adds the columns and reports success once.
            Assert.Equal({"データベースの構成の変更が完了しました。"}, Answering(AddressOf commit.PerformClick))
            For Each db As String In {"LabelP.mdb", "lblSAVE.mdb"}
                ' Each database file must get all seven columns: three in the combi table, and
                ' four, including barNo7, in the house table.
                Assert.Equal(SEVENTH_COLUMNS, Sqlite(Path.Combine(lb, db), SEVENTH_COLUMNS_SQL))
            Next

            ' Now 005 writes a forwarder with seven barcodes, and 006 reads the seventh back.
            Dim sky As String = Path.Combine(ProjectFolder(), "stubs", "samples", "forwarder", "SKY", "SKY.cf5")
            Dim setup As New ForwarderSetupLibrary.ForwarderSetupLibrary
            Using reader As New StreamReader(sky)
                ' The forwarder file is CALPSLibrary.Forwarder written as XML, so XmlSerializer
                ' reads it straight into the setup.
                setup.Forwarder = CType(New Xml.Serialization.XmlSerializer(GetType(CALPSLibrary.Forwarder)).Deserialize(reader), CALPSLibrary.Forwarder)
            End Using
            Dim app As New CALPSLibrary.App With {.LBFolder = lb}
            Assert.Equal(1, setup.SetForwarderName(app, sky))
            app.GetForwarders()
            Dim combi As CALPSLibrary.PrintSetting = app.GetPrintSetting(app.GetLabelItems("SKY")(1))
            ' The seventh part, Piece No, comes back with Order 4, and that turns EnabledPieceNo
            ' on.
            Assert.Equal(4, combi.Barcodes(CALPSLibrary.Barcode.enmBarcodes.PieceCount).Order)
            Assert.True(combi.EnabledPieceNo)

            ' A second run finds the columns already there and only says so.
            Assert.Equal({"このPCのデータベースは既に構成が変更されています。"}, Answering(AddressOf commit.PerformClick))

            form.Controls.Find("txtFolder", True)(0).Text = Path.Combine(root, "windir")
            ' A folder without the database files and a folder that does not exist get different
            ' messages.
            Assert.Equal({"指定したフォルダーにデータベースファイルが見つかりません。"}, Answering(AddressOf commit.PerformClick))
            form.Controls.Find("txtFolder", True)(0).Text = Path.Combine(root, "none")
            Assert.Equal({"指定したフォルダーが見つかりません。"}, Answering(AddressOf commit.PerformClick))
        End Using
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub Update_FinishesWhatAnEarlierRunLeftHalfDone()
        Dim root As String = Path.Combine(Path.GetTempPath(), "DbUpdate" & Guid.NewGuid().ToString("N"))
        Dim lb As String = MakeSampleFolder(root)
        ' Only the combined-label table has its columns, as after a run that stopped half-way.
        For Each db As String In {"LabelP.mdb", "lblSAVE.mdb"}
            ' Only the combi table gets its three columns here. The run must then add the house
            ' columns without failing on the ones already there.
            Sqlite(Path.Combine(lb, db), "ALTER TABLE MST_コンビラベル ADD COLUMN bar前付加7 TEXT(1); " &
                   "ALTER TABLE MST_コンビラベル ADD COLUMN bar後付加7 TEXT(1); ALTER TABLE MST_コンビラベル ADD COLUMN bar付加順7 Integer")
        Next
        Using form As New AircargoLabelDbUpdate.frmMain
            form.Show()
            form.Controls.Find("txtFolder", True)(0).Text = lb
            Assert.Equal({"データベースの構成の変更が完了しました。"}, Answering(AddressOf CType(form.Controls.Find("cmdCommit", True)(0), Button).PerformClick))
        End Using
        For Each db As String In {"LabelP.mdb", "lblSAVE.mdb"}
            Assert.Equal(SEVENTH_COLUMNS, Sqlite(Path.Combine(lb, db), SEVENTH_COLUMNS_SQL))
        Next
        Directory.Delete(root, True)
    End Sub

    ''' <summary>
    ''' The names are listed in the order the query returns them: the combi table first, then the
    ''' house table, and only names ending in 7.
    ''' </summary>
    Private Const SEVENTH_COLUMNS As String = "bar前付加7,bar後付加7,bar付加順7,bar前付加7,bar後付加7,bar付加順7,barNo7"
    Private Const SEVENTH_COLUMNS_SQL As String =
        "SELECT group_concat(name) FROM (SELECT name FROM pragma_table_info('MST_コンビラベル') UNION ALL SELECT name FROM pragma_table_info('MST_ハウスラベル')) WHERE name LIKE '%7'"

    Private Shared Function Sqlite(db As String, sql As String) As String
        ' sqlite3 takes the database path and one SQL argument. Its output is read as UTF-8
        ' because the column names contain Japanese.
        Dim info As New ProcessStartInfo("sqlite3", $"""{db}"" ""{sql}""") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using p As Process = Process.Start(info)
            ' Trim drops the newline that sqlite3 prints after the result.
            Return p.StandardOutput.ReadToEnd().Trim()
        End Using
    End Function

End Class
