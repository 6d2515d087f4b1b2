Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' 003_CLP5500: open a label in a tab, enter freight rows with the checks the grid makes, print
''' them through the printer-library stand-in, the command viewer and the command console.
''' </summary>
Public Class EntryPrintTests

    Private Const Printer As String = "Canon_LX-D5500(NE)"

    <Fact>
    Public Sub OpenLabel_ShowsItsTabAndSettings_TheSameLabelSelectsItsTab_ClosingTheLastClearsTheLists()
        Dim root As String = NewRoot()
        Using main As CLP5500.frmMain = MainWindow.StartMain(root)
            Dim tabs As TabControl = CType(main.Controls.Find("tabMain", True)(0), TabControl)
            OpenLabel(main, "コンビ標準")
            ' With "fixed forwarder" on (the default) the form follows the request.
            Assert.Equal("ABC  エービーシー カーゴ", MainWindow.MainItem(Of ToolStripComboBox)(main, "tscForm").Text)
            Assert.Equal("ABC / ABC / コンビ標準", tabs.SelectedTab.Text)
            Assert.Equal({"PrintTarget1", "Printed1", "CarrierLogo1", "Airline1", "AirlineCode1", "MAWBNo1", "MDestination1", "MPieces1",
                          "HouseName1", "HAWBNo1", "HDestination1", "Color1", "HPieces1", "PrintValue1"}, VisibleColumns(main))

            MainWindow.MenuItem(main, "mnuViewInputSetting").PerformClick()
            Dim settings As Form = Application.OpenForms("frmInputSetting")
            Assert.Equal({"コンビ1", "ABCC1.frm", "ABC", "Airline(2Letter)", "する（1箇所）"},
                         {"txtInputType", "txtFile", "txtHouseName", "txtAirlineMethod", "txtEnabledColor"}.Select(Function(name) settings.Controls.Find(name, True)(0).Text))

            ' A house label of sub type 3: house columns only, a 16-character H/AWB No.
            OpenLabel(main, "ハウスULD16")
            Assert.Equal({"PrintTarget1", "Printed1", "HAWBNo1", "HDestination1", "HPieces1", "AddInfo1", "PrintValue1"}, VisibleColumns(main))
            Assert.Equal(16, CType(TheGrid(main).Columns("HAWBNo1"), DataGridViewTextBoxColumn).MaxInputLength)
            Assert.Equal("ハウス3", settings.Controls.Find("txtInputType", True)(0).Text)

            ' The same label again selects its tab, which keeps its one grid.
            OpenLabel(main, "コンビ標準")
            Assert.Equal({2, 0, 1}, {tabs.TabCount, tabs.SelectedIndex, tabs.SelectedTab.Controls.Count})
            tabs.SelectedIndex = 1
            Assert.Equal("ハウスULD16", MainWindow.MainItem(Of ToolStripComboBox)(main, "tscLabel").Text)
            Assert.Equal(1, tabs.SelectedTab.Controls.Count)

            ' Closing the selected last tab selects the one left, shows its grid and its label.
            Dim help As Control = main.Controls.Find("pctHowto", True)(0)
            MainWindow.MainItem(Of ToolStripItem)(main, "tsbCloseTab").PerformClick()
            Assert.Equal({1, 0}, {tabs.TabCount, tabs.SelectedIndex})
            Assert.True(TheGrid(main).Visible)
            Assert.Equal("コンビ標準", MainWindow.MainItem(Of ToolStripComboBox)(main, "tscLabel").Text)
            Assert.False(help.Visible)
            ' Closing the only tab clears the lists and shows the help picture.
            MainWindow.MainItem(Of ToolStripItem)(main, "tsbCloseTab").PerformClick()
            Assert.Equal(0, tabs.TabCount)
            Assert.Equal({-1, -1, -1}, {"tscRequest", "tscForm", "tscLabel"}.Select(Function(name) MainWindow.MainItem(Of ToolStripComboBox)(main, name).SelectedIndex))
            Assert.True(help.Visible)
            MainWindow.CloseMain(main)
        End Using
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub EnterRows_TheCarrierFillsItsCodeAndLogo_AndTheCellsRefuseWhatTheLabelDisallows()
        Dim root As String = NewRoot()
        Using main As CLP5500.frmMain = MainWindow.StartMain(root)
            ' A carrier whose driver file entries hold a code and no logo.
            Dim ini As String = Path.Combine(root, "windir", "D5500DRV.ini")
            File.WriteAllText(ini, File.ReadAllText(ini).Replace("[AIRLINE]" & vbLf, "[AIRLINE]" & vbLf & "SQ=618" & vbLf).Replace("[AIRLINECODE]" & vbLf, "[AIRLINECODE]" & vbLf & "618=SQ" & vbLf))
            OpenLabel(main, "コンビ標準")
            Application.DoEvents()
            Dim grid As DataGridView = TheGrid(main)
            ' Typed into the new row, the row keeps the label's House Name, the status images and,
            ' as its colour list, the driver file's [Distination] section; the next new row has them.
            Dim row As Integer = grid.NewRowIndex
            Assert.Empty(Enter(grid, row, "Airline1", "jl"))
            Assert.Equal("ABC", Cell(grid, row, "HouseName1"))
            Assert.True(TypeOf grid.Rows(row).Cells("Printed1").Value Is Bitmap)
            For Each index As Integer In {row, grid.NewRowIndex}
                Assert.Equal({"", "RED", "BLUE", "GREEN", "YELLOW", "PINK"},
                             CType(grid.Rows(index).Cells("Color1"), DataGridViewComboBoxCell).Items.Cast(Of String))
            Next

            Assert.Equal({"キャリアが見つかりません。"}, Enter(grid, row, "Airline1", "zz"))
            Assert.Equal({"JL", "131"}, {Cell(grid, row, "Airline1"), Cell(grid, row, "AirlineCode1")})
            Assert.Equal(New Size(64, 32), CType(grid.Rows(row).Cells("CarrierLogo1").Value, Image).Size)
            Enter(grid, row, "AirlineCode1", "205")
            Assert.Equal("NH", Cell(grid, row, "Airline1"))
            Assert.Empty(Enter(grid, row, "Airline1", "sq"))
            Assert.Equal("618", Cell(grid, row, "AirlineCode1"))
            Enter(grid, row, "AirlineCode1", "618")
            Assert.Equal("SQ", Cell(grid, row, "Airline1"))

            Assert.Equal({"Air Waybill Numberが正しくありません。"}, Enter(grid, row, "MAWBNo1", "12345670"))
            Assert.Empty(Enter(grid, row, "MAWBNo1", "12345675"))
            Enter(grid, row, "MDestination1", "hkg")
            Assert.Equal({"1以上の整数を指定してください。"}, Enter(grid, row, "MPieces1", "0"))
            Enter(grid, row, "MPieces1", "3")
            Assert.Equal({"HKG", "3"}, {Cell(grid, row, "MDestination1"), Cell(grid, row, "PrintValue1")})

            ' Options lets an unknown carrier through.
            SetUnknownCarrier(main, True)
            Assert.Empty(Enter(grid, row, "Airline1", "zz"))
            Assert.Equal({"ZZ", ""}, {Cell(grid, row, "Airline1"), Cell(grid, row, "AirlineCode1")})
            SetUnknownCarrier(main, False)
            MainWindow.CloseMain(main)
        End Using
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub Print_SendsEachRowToTheChosenPrinter_ShowsItInTheViewer_AndMarksItPrinted()
        Dim root As String = NewRoot()
        Using main As CLP5500.frmMain = MainWindow.StartMain(root)
            OpenLabel(main, "コンビ標準")
            Dim grid As DataGridView = TheGrid(main)
            Dim first As Integer = FillRow(grid, "JL", "12345675", "HKG", "3", "ABC", "12345675", "HKG", "BLUE", "2")
            ' A colour cleared with the list's blank entry.
            Dim second As Integer = FillRow(grid, "NH", "20000002", "SIN", "1", "ABC", "00000070", "SIN", "", "1")
            ' The menu shows only while Ctrl+Shift+Alt are held over the menu bar; its item opens the viewer.
            MainWindow.MenuItem(main, "mnuDevelopmentViewer").PerformClick()
            Dim viewer As Form = Application.OpenForms("frmViewer")

            Dim sent As String = Appended(Sub() Assert.Empty(Answering(AddressOf MainWindow.MainItem(Of ToolStripItem)(main, "tsbPrint").PerformClick)))
            Dim label As String = "|FABCC1.frm" & vbCrLf & "|G021C002" & vbCrLf & "|I020JL131" & vbCrLf & "|C022161311234567500003C0" & vbCrLf &
                "|B026161311234567500003" & vbCrLf & "|C02313131-1234 5675C0" & vbCrLf & "|C02403HKG" & vbCrLf & "|C02502 3" & vbCrLf &
                "|C03013ABC-1234 5675C0" & vbCrLf & "|C03103HKGC1" & vbCrLf & "|C03202 2C0" & vbCrLf & "|B03517ABC12345675-P0002" & vbCrLf &
                "|C03717ABC12345675-P0002C0" & vbCrLf & "|P0002A1" & vbCrLf & "|E"
            Dim jobs As String() = sent.Split({"|E" & vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(job) job & "|E").ToArray()
            Assert.Equal(2, jobs.Length)
            Assert.Equal(label, jobs(0))
            Assert.StartsWith("|FABCC1.frm" & vbCrLf & "|I020NH205" & vbCrLf, jobs(1))
            Assert.Equal(String.Concat(jobs.Select(Function(job) job & vbCrLf & vbCrLf)), viewer.Controls.Find("txtCommand", True)(0).Text)
            Assert.True({first, second}.All(Function(r) TypeOf grid.Rows(r).Cells("Printed1").Value Is Bitmap))

            CType(viewer.Controls.Find("cmdClear", True)(0), Button).PerformClick()
            Assert.Equal("", viewer.Controls.Find("txtCommand", True)(0).Text)
            MainWindow.CloseMain(main)
        End Using
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub Console_SendsATypedCommandToThePrinter_OrAsTextToItsQueue()
        Dim root As String = NewRoot()
        Using main As CLP5500.frmMain = MainWindow.StartMain(root)
            MainWindow.MenuItem(main, "mnuDevelopmentConsole").PerformClick()
            Dim console As Form = Application.OpenForms("frmConsole")
            CType(console.Controls.Find("cmbPrinter", True)(0), ComboBox).SelectedItem = Printer
            console.Controls.Find("txtCommand", True)(0).Text = "|FCONSOLE.frm"
            Dim send As Button = CType(console.Controls.Find("OK_Button", True)(0), Button)
            Assert.Equal("|FCONSOLE.frm" & vbLf, Appended(AddressOf send.PerformClick))

            CType(console.Controls.Find("cmbObject", True)(0), ComboBox).SelectedIndex = 1
            Dim queued As Integer = QueueJobs()
            Assert.Equal("", Appended(AddressOf send.PerformClick))
            Assert.Equal(queued + 1, QueueJobs())
            MainWindow.CloseMain(main)
        End Using
        Directory.Delete(root, True)
    End Sub

    ' ---- The rules the jobs rest on ----

    <Fact>
    Public Sub RowCheck_MarksBlankRequiredCells_AndARowInErrorStopsThePrint()
        Dim root As String = NewRoot()
        Using main As CLP5500.frmMain = MainWindow.StartMain(root)
            OpenLabel(main, "コンビ標準")
            Dim grid As DataGridView = TheGrid(main)
            Dim row As Integer = FillRow(grid, "JL", "12345675", "", "3", "ABC", "12345675", "HKG", "", "")
            Assert.Equal({"MDestination1", "HPieces1"},
                         grid.Rows(row).Cells.Cast(Of DataGridViewCell).Where(Function(c) c.Style.BackColor = Color.FromArgb(255, 224, 224)).Select(Function(c) c.OwningColumn.Name))
            Assert.Equal("0", grid.Rows(row).Cells("PrintTarget1").Tag)
            Assert.Equal({"エラーデータがあります。" & vbCrLf & "セルの内容を確認してください。"},
                         Answering(AddressOf MainWindow.MainItem(Of ToolStripItem)(main, "tsbPrint").PerformClick))

            Enter(grid, row, "MDestination1", "HKG")
            Enter(grid, row, "HPieces1", "2")
            Leave(grid, row)
            Assert.Empty(grid.Rows(row).Cells.Cast(Of DataGridViewCell).Where(Function(c) c.Style.BackColor <> Color.Empty))
            Assert.Equal("1", grid.Rows(row).Cells("PrintTarget1").Tag)
            MainWindow.CloseMain(main)
        End Using
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub HouseChecks_HAWBNoBySubType_DividedPiecesNoMoreThanPieces_AndTheCheckDigits()
        Dim module1 As Type = GetType(CLP5500.frmMain).Assembly.GetType("CLP5500.mdlMain")
        Dim seven = Function(number As String) CBool(module1.GetMethod("CheckSeven").Invoke(Nothing, {number}))
        Dim quararia = Function(number As String) CBool(module1.GetMethod("CheckSevenQUARARIA").Invoke(Nothing, {number, "ABCH"}))
        ' CheckSeven: the first seven digits mod 7 against the eighth (1234567 mod 7 = 5); a shorter
        ' number fails.
        Assert.Equal({True, False, False, True, False}, {"12345675", "12345670", "1234567A", "00000000", "1234567"}.Select(seven))
        ' CheckSevenQUARARIA: blank passes; 7 characters check the first six (123456 mod 7 = 4), 8
        ' characters skip the first; other lengths, and letters among the checked digits, fail.
        Assert.Equal({True, True, False, True, False, False, False, False, False},
                     {"", "1234564", "1234565", "91234564", "12345645", "123456", "123456400", "1234A64", "91234A64"}.Select(quararia))

        Dim root As String = NewRoot()
        Using main As CLP5500.frmMain = MainWindow.StartMain(root)
            OpenLabel(main, "ハウス標準")
            Dim grid As DataGridView = TheGrid(main)
            Dim row As Integer = grid.Rows.Add()
            ' Sub type 1 checks an 8-character H/AWB No only.
            Assert.Equal({"House Air Waybill Numberが正しくありません。"}, Enter(grid, row, "HAWBNo1", "12345670"))
            Assert.Empty(Enter(grid, row, "HAWBNo1", "1234560"))
            Enter(grid, row, "HPieces1", "5")
            Assert.Equal({"分割搬入個数は、H/個数以下の値を入力して下さい。"}, Enter(grid, row, "HDevPieces1", "6"))
            Assert.Empty(Enter(grid, row, "HDevPieces1", "5"))
            Assert.Equal({"分割搬入個数は、H/個数以下の値を入力して下さい。"}, Enter(grid, row, "HPieces1", "4"))
            Assert.Equal({"1以上の整数を指定してください。"}, Enter(grid, row, "HPieces1", "1.5"))

            ' Sub type 4 checks any H/AWB No with CheckSevenQUARARIA.
            OpenLabel(main, "ハウス呼出名")
            grid = TheGrid(main)
            row = grid.Rows.Add()
            Assert.Equal({"House Air Waybill Numberが正しくありません。"}, Enter(grid, row, "HAWBNo1", "123456"))
            Assert.Empty(Enter(grid, row, "HAWBNo1", "1234564"))
            MainWindow.CloseMain(main)
        End Using
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub PieceNo_SetsThePrintCount_AndPrintLabelSendsOneCommandPerPieceWithTheEndOnTheLast()
        Dim countup = Function(expression As String) CType(GetType(CLP5500.frmMain).Assembly.GetType("CLP5500.Casemark").GetMethod("IsCountup").Invoke(Nothing, {expression, "-", ","}), Long())
        Assert.Equal({1L, 2L, 3L, 8L}, countup("1-3,8"))
        Assert.Equal({2L, 2L}, countup("2,2"))
        Assert.True({"5-3", "1-a", "a", ""}.All(Function(expression) countup(expression) Is Nothing))

        Dim root As String = NewRoot()
        Using main As CLP5500.frmMain = MainWindow.StartMain(root)
            ' The seventh barcode part (Piece No, added by the database update) on ABC's combi label.
            Sqlite(Path.Combine(root, "D5500LB", "LabelP.mdb"),
                   "ALTER TABLE MST_コンビラベル ADD COLUMN bar前付加7 TEXT; ALTER TABLE MST_コンビラベル ADD COLUMN bar後付加7 TEXT; " &
                   "ALTER TABLE MST_コンビラベル ADD COLUMN bar付加順7 INTEGER; UPDATE MST_コンビラベル SET bar前付加7 = '/', bar付加順7 = 4 WHERE フォワーダコード = 'ABC' AND 登録番号 = 1;")
            OpenLabel(main, "コンビ標準")
            Dim grid As DataGridView = TheGrid(main)
            Assert.True(grid.Columns("HPieceNo1").Visible And grid.Columns("PrintValue1").ReadOnly)
            Dim row As Integer = grid.Rows.Add()
            Enter(grid, row, "HAWBNo1", "12345675")
            Enter(grid, row, "HPieces1", "8")
            Assert.Equal("1-8", Cell(grid, row, "HPieceNo1"))
            Assert.Equal({"H/Piece Noは、数値、ハイフン、カンマで指定してください。。"}, Enter(grid, row, "HPieceNo1", "1-a"))
            Enter(grid, row, "HPieceNo1", "1-3,8")
            Assert.Equal("4", Cell(grid, row, "PrintValue1"))

            Dim text As String = CStr(GetType(CLP5500.FreightDataGridView).GetMethod("PrintLabel", BindingFlags.NonPublic Or BindingFlags.Instance) _
                .Invoke(grid.Parent, {row, True}))
            Dim barcodes As String() = text.Split({vbCrLf}, StringSplitOptions.None).Where(Function(line) line.StartsWith("|B035")).ToArray()
            Assert.Equal({"|B03522ABC12345675-P0008/0001", "|B03522ABC12345675-P0008/0002", "|B03522ABC12345675-P0008/0003", "|B03522ABC12345675-P0008/0008"}, barcodes)
            Assert.Equal(4, text.Split({"|P0001A1"}, StringSplitOptions.None).Length - 1)
            Assert.True(text.EndsWith("|P0001A1" & vbCrLf & "|E") And text.IndexOf("|E") = text.Length - 2)
            MainWindow.CloseMain(main)
        End Using
        Directory.Delete(root, True)
    End Sub

    ' ---- Helpers ----

    Private Shared Function NewRoot() As String
        Return Path.Combine(Path.GetTempPath(), "EntryPrint" & Guid.NewGuid().ToString("N"))
    End Function

    ''' <summary>
    ''' Chooses the request ABC (the form follows it) and the label by its Label menu entry.
    ''' </summary>
    Private Shared Sub OpenLabel(main As CLP5500.frmMain, label As String)
        MainWindow.MainItem(Of ToolStripComboBox)(main, "tscRequest").SelectedIndex = 0
        MainWindow.MenuItem(main, "mnuLabelLabel").DropDownItems.Cast(Of ToolStripItem).First(Function(item) item.Text = label).PerformClick()
    End Sub

    Private Shared Function TheGrid(main As CLP5500.frmMain) As DataGridView
        Dim tabs As TabControl = CType(main.Controls.Find("tabMain", True)(0), TabControl)
        Return CType(tabs.SelectedTab.Controls("FreightDataGridView"), CLP5500.FreightDataGridView).dgeDataGridViewEx
    End Function

    Private Shared Function VisibleColumns(main As CLP5500.frmMain) As IEnumerable(Of String)
        Return TheGrid(main).Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name)
    End Function

    Private Shared Function Cell(grid As DataGridView, row As Integer, column As String) As String
        Return CStr(grid.Rows(row).Cells(column).Value)
    End Function

    ''' <summary>
    ''' Types text into a cell as a person does: the grid checks it (CellValidating) and the program
    ''' takes it (CellEndEdit); a refused value is given up. Returns the messages shown.
    ''' </summary>
    Private Shared Function Enter(grid As DataGridView, row As Integer, column As String, text As String) As List(Of String)
        Return Answering(
            Sub()
                grid.CurrentCell = grid.Rows(row).Cells(column)
                grid.BeginEdit(True)
                grid.EditingControl.Text = text
                grid.NotifyCurrentCellDirty(True)
                If Not grid.EndEdit() Then grid.CancelEdit()
                Application.DoEvents()
            End Sub)
    End Function

    ''' <summary>
    ''' Adds a row (as the import does: Mono shows a new row's cells blank and hands its first edit
    ''' to the program before the row exists), fills carrier, M/AWB No, M/仕向地, M/個数, House Name,
    ''' H/AWB No, H/仕向地, colour and H/個数, and leaves it.
    ''' </summary>
    Private Shared Function FillRow(grid As DataGridView, ParamArray values As String()) As Integer
        Dim row As Integer = grid.Rows.Add()
        Dim columns As String() = {"Airline1", "MAWBNo1", "MDestination1", "MPieces1", "HouseName1", "HAWBNo1", "HDestination1", "Color1", "HPieces1"}
        For index As Integer = 0 To columns.Length - 1
            If columns(index) = "Color1" Then
                grid.Rows(row).Cells("Color1").Value = values(index)
            ElseIf values(index) <> "" Then
                Assert.Empty(Enter(grid, row, columns(index), values(index)))
            End If
        Next
        Leave(grid, row)
        Return row
    End Function

    ''' <summary>
    ''' Goes from the row to the new row and back, as a person does when the row is done; the
    ''' grid checks the row it leaves (RowValidated). (Mono's grid fails when a row is added while
    ''' the current cell is in the new row, hence the way back.)
    ''' </summary>
    Private Shared Sub Leave(grid As DataGridView, row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells("PrintValue1")
        grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("PrintValue1")
        grid.CurrentCell = grid.Rows(row).Cells("PrintValue1")
    End Sub

    ''' <summary>
    ''' Tools > Options with "allow unknown carriers" set as given.
    ''' </summary>
    Private Shared Sub SetUnknownCarrier(main As CLP5500.frmMain, allowed As Boolean)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim options As Form = Application.OpenForms("frmOptions")
                    If options Is Nothing OrElse Not options.Visible Then Return
                    timer.Stop()
                    CType(options.Controls.Find("chkEnabledUnknownCarrier", True)(0), CheckBox).Checked = allowed
                    CType(options.Controls.Find("OK_Button", True)(0), Button).PerformClick()
                End Sub
            timer.Start()
            MainWindow.MenuItem(main, "mnuToolOptions").PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' Runs action and returns what it appended to the printer's file of the printer-library
    ''' stand-in.
    ''' </summary>
    Private Shared Function Appended(action As Action) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "PrintNECommand", Printer & ".txt")
        Dim before As Long = If(IO.File.Exists(file), New FileInfo(file).Length, 0)
        action()
        If Not IO.File.Exists(file) Then Return ""
        Using stream As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            stream.Position = before
            Return New StreamReader(stream, System.Text.Encoding.Default).ReadToEnd()
        End Using
    End Function

    ''' <summary>
    ''' The number of jobs the CUPS queue of the printer has taken.
    ''' </summary>
    Private Shared Function QueueJobs() As Integer
        Dim info As New ProcessStartInfo("lpstat", $"-W all -o ""{Printer}""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("LC_ALL") = "C"
        Using p As Process = Process.Start(info)
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        End Using
    End Function

    Private Shared Sub Sqlite(db As String, sql As String)
        Using p As Process = Process.Start(New ProcessStartInfo("sqlite3", $"""{db}"" ""{sql}""") With {.UseShellExecute = False})
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

End Class
