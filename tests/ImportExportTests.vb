Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports System.Xml.Serialization

''' <summary>
''' 003_CLP5500: CSV import (File menu, a file dropped on the grid) and export, the input-setting
''' window's button that starts the label software, Tools > carrier and forwarder import, and the
''' development menu's forwarder export; each on a label opened through the request and label combos.
''' </summary>
Public Class ImportExportTests
    Implements IDisposable

    ' A folder name with a space, as in the usual program folders.
    Private ReadOnly mstrRoot As String = Path.Combine(Path.GetTempPath(), "Import Export" & Guid.NewGuid().ToString("N"))
    Private Shared ReadOnly Sjis As Encoding = Encoding.GetEncoding(932)
    Private Const HEADER As String = "Airline,Airline Code,M/AWB No,M/仕向地,M/個数,House Name,H/AWB No,H/仕向地,色分け,H/個数,印刷枚数"
    Private Const MISSING As String = "選択したファイルには、次の列見出しが見つかりません。"
    Private Const NO_DATA As String = "インポートするデータがありません。"
    Private Const DONE As String = "インポートが完了しました。"

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(mstrRoot) Then Directory.Delete(mstrRoot, True)
    End Sub

    <Fact>
    Public Sub FileMenuImport_MapsTheHeaders_WarnsOfMissingOnes_AndAsksOnceAboutOtherHouseNames()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(mstrRoot)
        Dim grid As DataGridView = OpenLabel(main, 0, "コンビ標準")
        ' No 色分け column, the print count under another name; the label's House Name is ABC; a field
        ' past the headers is left out.
        Dim csv As String = WriteCsv("in.csv", "Airline,Airline Code,M/AWB No,M/仕向地,M/個数,House Name,H/AWB No,H/仕向地,H/個数,H/Piece No.,枚数",
                                     "JL,131,12345675,東京,2,ABC,11111111,NRT,2,1-2,2",
                                     "NH,205,12345675,大阪,3,ZZZ,22222222,KIX,3,1-3,3",
                                     "CX,160,12345675,HKG,1,YYY,33333333,HKG,1,1,1,extra")
        Dim asked As New List(Of String)
        Dim shown As List(Of String) = Nothing
        Dim texts As List(Of String) = Answering(
            Sub() shown = Handling(Sub() MainWindow.MenuItem(main, "mnuFileImport").PerformClick(),
                Sub(dialog)
                    If ChooseFile(dialog, csv) Then Return
                    If dialog.Name = "frmImportFreightData" Then
                        ' M/仕向地 is no longer imported, and 印刷枚数 takes the file's 枚数.
                        Dim headers As DataGridView = CType(dialog.Controls.Find("dgvMain", True)(0), DataGridView)
                        headers.Rows(3).Cells(2).Value = ""
                        headers.Rows(13).Cells(2).Value = "枚数"
                        OkWithHeader(dialog, True)
                    End If
                    If dialog.Name = "frmCheckHouseName" Then
                        asked.Add(dialog.Controls.Find("lblMessageText", True)(0).Text)
                        ' "他の同様のデータも、同じように処理する": no further questions.
                        CType(dialog.Controls.Find("chkSameAction", True)(0), CheckBox).Checked = True
                        Click(dialog, "OK_Button")
                    End If
                End Sub))

        Assert.Equal({MISSING & vbCrLf & vbCrLf & " ・色分け" & vbCrLf & " ・印刷枚数", DONE}, texts)
        Assert.Contains("frmProgress", shown)
        Assert.Single(asked)
        Assert.Equal("コンビ標準 の House Name の初期値は 'ABC' ですが、" & vbCrLf & "インポートデータの 3行目の  House Name は 'ZZZ' です。" &
                     vbCrLf & vbCrLf & "インポートしてよろしいですか?", asked(0))
        ' Each row has one cell per column (the colour combo took its own cell's place).
        Assert.All(grid.Rows.Cast(Of DataGridViewRow), Sub(row) Assert.Equal(grid.ColumnCount, row.Cells.Count))
        Assert.Equal({"JL|131|12345675||2|ABC|11111111|NRT||2|2", "NH|205|12345675||3|ZZZ|22222222|KIX||3|3",
                      "CX|160|12345675||1|YYY|33333333|HKG||1|1"}, Values(grid))
        Assert.Equal({"", "枚数"}, {"FileHeader3", "FileHeader13"}.Select(Function(name) CStr(Settings()(name))))
        ' The next import warns of the missing 色分け only, not of the header left out on purpose.
        Assert.Equal(MISSING & vbCrLf & vbCrLf & " ・色分け", ImportByMenu(main, csv, True)(0))
        MainWindow.CloseMain(main)
    End Sub

    <Fact>
    Public Sub DroppedFiles_OnlyTheCsvIsImported_AndCancelInTheHouseNameQuestionStopsTheImport()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(mstrRoot)
        Dim grid As DataGridView = OpenLabel(main, 0, "コンビ標準")
        Dim csv As String = WriteCsv("drop.csv", HEADER & ",H/Piece No.",
                                     "JL,131,12345675,東京,2,ABC,11111111,NRT,RED,2,2,1-2",
                                     "NH,205,12345675,大阪,3,ZZZ,22222222,KIX,,3,3,1-3",
                                     "CX,160,12345675,HKG,1,ABC,33333333,HKG,BLUE,1,1,1")
        Dim txt As String = WriteCsv("drop.txt", "not a CSV")
        Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {txt, csv}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Dim shown As List(Of String) = Nothing
        Dim texts As List(Of String) = Answering(
            Sub() shown = Handling(Sub() GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {drop}),
                Sub(dialog)
                    If dialog.Name = "frmImportFreightData" Then OkWithHeader(dialog, True)
                    If dialog.Name = "frmCheckHouseName" Then Click(dialog, "Cancel_Button")
                End Sub))

        Assert.Empty(texts)
        Assert.Equal(1, shown.Where(Function(name) name = "frmImportFreightData").Count())
        Assert.Equal({"JL|131|12345675|東京|2|ABC|11111111|NRT|RED|2|2"}, Values(grid))
        MainWindow.CloseMain(main)
    End Sub

    <Fact>
    Public Sub FileRules_HeaderOnlyEmptyAndUnreadableFilesImportNothing_AndWithoutAHeaderFieldsFillTheVisibleColumns()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(mstrRoot)
        Dim grid As DataGridView = OpenLabel(main, 0, "コンビ標準")

        Assert.Equal({NO_DATA}, ImportByMenu(main, WriteCsv("head.csv", HEADER & ",H/Piece No."), True))
        Dim texts As List(Of String) = ImportByMenu(main, WriteCsv("empty.csv"), True)
        Assert.Equal(2, texts.Count)
        Assert.StartsWith(MISSING, texts(0))
        Assert.Equal(NO_DATA, texts(1))
        ' An unclosed quote: the dialog reports the read failure and stops the import, and the program goes on.
        texts = ImportByMenu(main, WriteCsv("broken.csv", "Airline,""Air"), True)
        Assert.Equal({"ファイルの読み込みに失敗しました。" & vbCrLf & "処理を中止します。"}, texts)
        Assert.Empty(Values(grid))

        ' Without a header the first line is data, and the fields fill the visible columns in order;
        ' with the header box already off, no header is missing.
        Dim plain As String = WriteCsv("plain.csv", "JL,131,12345675,東京,2,ABC,11111111,NRT,RED,2,2")
        Assert.Equal(DONE, ImportByMenu(main, plain, False).Last())
        Assert.Equal({DONE}, ImportByMenu(main, plain, False))
        Assert.Equal(Enumerable.Repeat("JL|131|12345675|東京|2|ABC|11111111|NRT|RED|2|2", 2), Values(grid))
        MainWindow.CloseMain(main)
    End Sub

    <Fact>
    Public Sub Export_WritesQuotedShiftJisCsv_ThatImportsBackIntoTheSameRows()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(mstrRoot)
        Dim grid As DataGridView = OpenLabel(main, 0, "コンビ標準")
        ImportByMenu(main, WriteCsv("in.csv", HEADER, "JL,131,12345675,""大阪, 関西"",2,ABC,11111111,NRT,RED,2,2",
                                    "NH,205,12345675,""NY """"JFK"""""",3,ZZZ,22222222,KIX,,3,3"), True)
        Dim before As String() = Values(grid)
        Assert.Equal(2, before.Length)

        Dim out As String = Path.Combine(mstrRoot, "out.csv")
        Dim texts As List(Of String) = Answering(
            Sub() Handling(Sub() MainWindow.MenuItem(main, "mnuFileExport").PerformClick(),
                Sub(dialog)
                    If ChooseFile(dialog, out) Then Return
                    If dialog.Name = "frmExportFreightData" Then OkWithHeader(dialog, True)
                End Sub))
        Assert.Equal({"エクスポートが完了しました。"}, texts)
        Assert.Equal(Sjis.GetBytes(HEADER & vbCrLf & "JL,131,12345675,""大阪, 関西"",2,ABC,11111111,NRT,RED,2,2" & vbCrLf &
                                   "NH,205,12345675,""NY """"JFK"""""",3,ZZZ,22222222,KIX,,3,3" & vbCrLf), File.ReadAllBytes(out))

        ImportByMenu(main, out, True)
        Assert.Equal(before.Concat(before), Values(grid))
        MainWindow.CloseMain(main)
    End Sub

    <Fact>
    Public Sub InputSettingButton_StartsTheLabelSoftwareOfThePrinterType()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(mstrRoot)
        OpenLabel(main, 0, "コンビ標準")
        MainWindow.MenuItem(main, "mnuViewInputSetting").PerformClick()
        Dim setting As Form = Application.OpenForms.Cast(Of Form).First(Function(f) f.Name = "frmInputSetting")
        Click(setting, "cmdShell")

        ' The stand-in D5500llb.exe (printer type 1, LX-D5500(NE)) writes a line to its log and
        ' keeps its window open; the test ends it.
        Dim log As String = Path.Combine(mstrRoot, "D5500LB", "D5500llb.log")
        Dim wait As Stopwatch = Stopwatch.StartNew()
        Do Until File.Exists(log) OrElse wait.Elapsed.TotalSeconds > 30
            Threading.Thread.Sleep(200)
        Loop
        For Each pid As String In Directory.GetDirectories("/proc").Select(AddressOf Path.GetFileName).Where(Function(name) name.All(AddressOf Char.IsDigit))
            Dim command As String = ""
            Try
                command = File.ReadAllText("/proc/" & pid & "/cmdline")
            Catch ex As IOException
            End Try
            If command.Contains(Path.Combine(mstrRoot, "D5500LB")) AndAlso command.Contains("D5500llb.exe") Then Process.GetProcessById(CInt(pid)).Kill()
        Next
        Assert.StartsWith("D5500llb.exe (stand-in) started", File.ReadAllText(log))
        MainWindow.CloseMain(main)
    End Sub

    <Fact>
    Public Sub ToolsImports_OpenTheDialogsWithTheProgramsFolder_AndShowTheResults()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(mstrRoot)
        Dim samples As String = Path.Combine(ProjectFolder(), "stubs", "samples")
        Dim files As New Queue(Of String)({"", Path.Combine(samples, "carrier", "OZ988.cc5"), Path.Combine(samples, "forwarder", "OCN", "OCN.cf5")})
        Dim folders As New List(Of String)
        Dim answer As Action(Of Form) =
            Sub(dialog)
                folders.Add(dialog.Controls("txtFolder").Text)
                dialog.Controls("txtFile").Text = files.Dequeue()
                Click(dialog, "cmdOK")
            End Sub

        ' No file: the dialog's own message (under Mono its OK button closes it all the same).
        Assert.Equal({"キャリア定義ファイルを選択してください。"},
                     Answering(Sub() Handling(Sub() MainWindow.MenuItem(main, "mnuToolCarrier").PerformClick(), answer)))
        Assert.Equal({"OZ-988 : アシアナ航空 を追加しました。"},
                     Answering(Sub() Handling(Sub() MainWindow.MenuItem(main, "mnuToolCarrier").PerformClick(), answer)))
        Assert.Equal({"OCN : オーシャン トランスポート を追加しました。",
                      "OCN : オーシャン トランスポート を使用するには CLP5500 を再起動してください。"},
                     Answering(Sub() Handling(Sub() MainWindow.MenuItem(main, "mnuToolForwarder").PerformClick(), answer)))
        Assert.Equal(Enumerable.Repeat(Path.Combine(mstrRoot, "D5500LB"), 3), folders)
        MainWindow.CloseMain(main)
    End Sub

    <Fact>
    Public Sub DevelopmentExport_WritesTheChosenForwarderWithItsLabels()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(mstrRoot)
        MainWindow.MainItem(Of ToolStripComboBox)(main, "tscRequest").SelectedIndex = 0
        ' The menu shows while Ctrl, Shift and Alt are held over the menu bar.
        Dim development As ToolStripMenuItem = MainWindow.MenuItem(main, "mnuDevelopment")
        development.Visible = True
        development.PerformClick()
        Dim cf5 As String = Path.Combine(mstrRoot, "ABC.cf5")
        Assert.Empty(Answering(Sub() Handling(Sub() MainWindow.MenuItem(main, "mnuDevelopmentExport").PerformClick(),
                                              Sub(dialog) ChooseFile(dialog, cf5))))

        Dim forwarder As CALPSLibrary.Forwarder
        Using stream As FileStream = File.OpenRead(cf5)
            forwarder = CType(New XmlSerializer(GetType(CALPSLibrary.Forwarder)).Deserialize(stream), CALPSLibrary.Forwarder)
        End Using
        Assert.Equal("ABC", forwarder.Code)
        Assert.Equal(MainWindow.MainItem(Of ToolStripComboBox)(main, "tscLabel").Items.Cast(Of String)(), forwarder.PrintSetting.Select(Function(s) s.Label))
        Assert.Equal("ABCC2.frm", forwarder.PrintSetting(1).File)
        ' The second colour flag (fSelCol2) of コンビ呼出名 and ハウス標準 only.
        Assert.Equal({"コンビ呼出名", "ハウス標準"}, forwarder.PrintSetting.Where(Function(s) s.EnabledColor2).Select(Function(s) s.Label))
        MainWindow.CloseMain(main)
    End Sub

    ''' <summary>
    ''' Chooses the request (its form follows, the forwarder being fixed) and the label, as a user
    ''' does; returns the grid of the tab that opens.
    ''' </summary>
    Private Shared Function OpenLabel(main As Form, request As Integer, label As String) As DataGridView
        MainWindow.MainItem(Of ToolStripComboBox)(main, "tscRequest").SelectedIndex = request
        Dim labels As ToolStripComboBox = MainWindow.MainItem(Of ToolStripComboBox)(main, "tscLabel")
        labels.SelectedIndex = labels.Items.IndexOf(label)
        Return CType(CType(main.Controls.Find("tabMain", True)(0), TabControl).SelectedTab.Controls.Find("dgeDataGridViewEx", True)(0), DataGridView)
    End Function

    ''' <summary>
    ''' File > Import of csv, the import dialog's header box set to header, every House Name
    ''' question answered OK for all; returns the message texts.
    ''' </summary>
    Private Shared Function ImportByMenu(main As Form, csv As String, header As Boolean) As List(Of String)
        Return Answering(
            Sub() Handling(Sub() MainWindow.MenuItem(main, "mnuFileImport").PerformClick(),
                Sub(dialog)
                    If ChooseFile(dialog, csv) Then Return
                    If dialog.Name = "frmImportFreightData" Then
                        OkWithHeader(dialog, header)
                    ElseIf dialog.Name = "frmCheckHouseName" Then
                        CType(dialog.Controls.Find("chkSameAction", True)(0), CheckBox).Checked = True
                        Click(dialog, "OK_Button")
                    End If
                End Sub))
    End Function

    ''' <summary>
    ''' Runs action while a timer hands each form that shows (but the main window and message
    ''' boxes) to handler, once each time it shows; returns their names in order.
    ''' </summary>
    Private Shared Function Handling(action As Action, handler As Action(Of Form)) As List(Of String)
        Dim names As New List(Of String)
        Dim handled As New HashSet(Of Form)
        ' Visible is already True while Load runs (and shows its messages): wait for Shown (Mono's flag).
        Dim shown As FieldInfo = GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                        If Not dialog.Visible Then
                            handled.Remove(dialog)
                        ElseIf Not TypeOf dialog Is CLP5500.frmMain AndAlso dialog.GetType().Name <> "MessageBoxForm" AndAlso
                               CBool(shown.GetValue(dialog)) AndAlso handled.Add(dialog) Then
                            names.Add(dialog.Name)
                            handler(dialog)
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return names
    End Function

    ''' <summary>
    ''' Answers an open or save file dialog (Mono's form for it) with file; False for other forms.
    ''' </summary>
    Private Shared Function ChooseFile(dialog As Form, file As String) As Boolean
        Dim owner As FieldInfo = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic).GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
        If dialog.GetType() IsNot owner.DeclaringType OrElse Not TypeOf owner.GetValue(dialog) Is FileDialog Then Return False
        Dim fileDialog As Object = owner.GetValue(dialog)
        CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fileDialog), ComboBox).Text = file
        CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fileDialog), Button).PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' Sets the import or export dialog's header box ("先頭行をデータの見出しとして使用する") and clicks OK.
    ''' </summary>
    Private Shared Sub OkWithHeader(dialog As Form, header As Boolean)
        CType(dialog.Controls.Find("chkHeader", True)(0), CheckBox).Checked = header
        Click(dialog, "OK_Button")
    End Sub

    Private Shared Sub Click(dialog As Form, button As String)
        CType(dialog.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' The rows of the grid (not the new-row line): the visible entry columns joined by "|".
    ''' </summary>
    Private Shared Function Values(grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(row) Not row.IsNewRow) _
            .Select(Function(row) String.Join("|", grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Index >= 3 AndAlso c.Visible) _
                .Select(Function(c) CStr(row.Cells(c.Index).Value)))).ToArray()
    End Function

    Private Function WriteCsv(name As String, ParamArray lines As String()) As String
        Dim file As String = Path.Combine(mstrRoot, name)
        IO.File.WriteAllBytes(file, Sjis.GetBytes(String.Concat(lines.Select(Function(line) line & vbCrLf))))
        Return file
    End Function

End Class
