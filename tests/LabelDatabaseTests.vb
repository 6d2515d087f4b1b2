Imports System.Windows.Forms
Imports CALPSLibrary

' The label database as App reads it and ForwarderSetupLibrary writes it, on a fresh sample
' folder made by stubs/LabelSoftware/make-sample.sh.
Public Class LabelDatabaseTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets its own uniquely
    ''' named root under the temp folder, and Dispose deletes it afterwards.
    ''' </summary>
    Private ReadOnly mstrRoot As String = Path.Combine(Path.GetTempPath(), "LabelDb" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Initialisers run in declaration order, so mstrRoot is set before MakeSampleFolder builds the
    ''' sample under it; the returned label folder is what every test puts in LBFolder.
    ''' </summary>
    Private ReadOnly mstrLB As String = MakeSampleFolder(mstrRoot)

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(mstrRoot, True)
    End Sub

    <Fact>
    Public Sub GetForwardersAndGetLabelItems_ListTheForwardersAndTheLabelsThatHaveAForm()
        ' Before the folder is set the database cannot be opened: no labels, and an error.
        Dim early As New App
        ' Without LBFolder, GetLabelItems answers Nothing while GetForwarders throws.
        Assert.Null(early.GetLabelItems("ABC"))
        Assert.ThrowsAny(Of Exception)(Function() early.GetForwarders())
        early.LBFolder = mstrLB
        ' The same App works once the folder is set; with True the names come back in full-width
        ' kana, whereas the calls without it in the later tests get the half-width form.
        Assert.Equal({"ABC:エービーシー カーゴ", "XYZ:XYZ LOGISTICS"}, Forwarders(early.GetForwarders(True)))

        Dim app As New App With {.LBFolder = mstrLB}
        Assert.Equal({"ABC:エービーシー カーゴ", "XYZ:XYZ LOGISTICS"}, Forwarders(app.GetForwarders(True)))
        ' Each label reads as name main/sub/reg; RegNumber restarts at 1 for each main type, e.g.
        ' the three combi labels are 1, 2, 3 and the two master labels 1, 2.
        Assert.Equal({"コンビ標準 1/1/1", "コンビULD 1/2/2", "コンビ呼出名 1/4/3", "マスタ標準 2/1/1", "マスタ付加情報 2/2/2",
                      "ハウス標準 3/1/1", "ハウスULD16 3/3/2", "ハウス呼出名 3/4/3"}, Labels(app.GetLabelItems("ABC", True)))
    End Sub

    <Fact>
    Public Sub GetPrintSetting_ReadsFormFlagsAndBarcodesOfEachLabelType()
        Dim app As New App With {.LBFolder = mstrLB}
        app.GetForwarders()     ' opens the database, as at start-up
        Dim items As LabelItems = app.GetLabelItems("ABC")

        ' LabelItems is indexed from 1 here: items(1) is コンビ標準, items(5) マスタ付加情報 and items(6)
        ' ハウス標準, in the order the first test lists.
        Dim combi As PrintSetting = app.GetPrintSetting(items(1))
        Assert.Equal("ABCC1.frm ABC 0 MAWB HAWB Pieces EnabledPieces Color", Flags(combi))
        ' Seven barcodes, each as No:Header:Body:Footer:Order, with empty parts left blank between
        ' the colons.
        Assert.Equal("0:A:BC::1 0::::0 0:::-:2 0::::0 0::::0 0:P:::3 0::::0", Codes(combi))

        Dim master As PrintSetting = app.GetPrintSetting(items(5))
        Assert.Equal("ABCM2.frm  1 MAWB AddInfo", Flags(master))
        ' A master label has no barcode list at all, not an empty one, so Codes, which would fail
        ' on Nothing, is not used on it.
        Assert.Null(master.Barcodes)

        Dim house As PrintSetting = app.GetPrintSetting(items(6))
        Assert.Equal("ABCH1.frm ABC 0 HAWB EnabledPieces Color Color2 DevPieces", Flags(house))
        Assert.Equal("0::::0 1::::1 1::::2 2::::1 0::::0 2:::P:2 0::::0", Codes(house))
    End Sub

    <Fact>
    Public Sub SetForwarderName_AddsANewForwarderToEveryTableAndCopiesItsForms()
        Dim app As New App With {.LBFolder = mstrLB}
        Dim file As String = ImportFile("NEWC1.frm", "ABCC1.frm")
        Dim setup As New ForwarderSetupLibrary.ForwarderSetupLibrary With {.Forwarder = NewForwarder("NEW", "ﾆｭｰ", 6)}

        ' Return values seen in these tests: 1 when written, 2 when a step fails and is rolled
        ' back, 3 when the overwrite question is cancelled, 4 with no forwarder and 5 with another
        ' printer.
        Assert.Equal(1, setup.SetForwarderName(app, file))
        ' OpenedAs lists this process's handles on the database file; an empty result shows the
        ' file is left closed after the write.
        Assert.Equal("", OpenedAs(Path.Combine(mstrLB, "LabelP.mdb")))
        Assert.Equal({"ABC:ｴｰﾋﾞｰｼｰ ｶｰｺﾞ", "NEW:ﾆｭｰ", "XYZ:XYZ LOGISTICS"}, Forwarders(app.GetForwarders()))
        Assert.Equal({"NEW COMBI 1/1/1", "NEW MASTER 2/1/1", "NEW HOUSE 3/4/1"}, Labels(app.GetLabelItems("NEW")))
        Assert.Equal("NEWC1.frm", IO.File.ReadAllText(Path.Combine(mstrLB, "Form", "NEWC1.frm")))
        ' The house label reuses ABCC1.frm, which the sample already had: the Form folder now
        ' holds the imported text, and the earlier file is kept under Form\Backup.
        Assert.Equal("ABCC1.frm", IO.File.ReadAllText(Path.Combine(mstrLB, "Form", "ABCC1.frm")))
        Assert.True(IO.File.Exists(Path.Combine(mstrLB, "Form", "Backup", "ABCC1.frm")))
    End Sub

    <Fact>
    Public Sub SetForwarderName_OverwritesAnExistingCodeOnlyAfterOK()
        Dim app As New App With {.LBFolder = mstrLB}
        Dim file As String = ImportFile("NEWC1.frm")
        Dim setup As New ForwarderSetupLibrary.ForwarderSetupLibrary With {.Forwarder = NewForwarder("XYZ", "XYZ NEW", 6)}

        Dim result As Integer
        Assert.Equal({"既に XYZ : XYZ NEW は登録されています。" & vbCrLf & vbCrLf & "上書きしてよろしいですか?"},
                     Answering(Sub() result = setup.SetForwarderName(app, file), DialogResult.Cancel))
        ' Cancel leaves XYZ as it was: its name and all five labels.
        Assert.Equal(3, result)
        Assert.Equal("XYZ LOGISTICS", app.GetForwarders()("XYZ").Name)
        Assert.Equal(5, app.GetLabelItems("XYZ").Count)

        Answering(Sub() result = setup.SetForwarderName(app, file), DialogResult.OK)
        Assert.Equal(1, result)
        Assert.Equal("XYZ NEW", app.GetForwarders()("XYZ").Name)
        ' OK replaces XYZ's five labels with the three new ones rather than adding to them.
        Assert.Equal({"NEW COMBI 1/1/1", "NEW MASTER 2/1/1", "NEW HOUSE 3/4/1"}, Labels(app.GetLabelItems("XYZ")))
    End Sub

    <Fact>
    Public Sub SetForwarderName_RefusesMissingForwarderOrOtherPrinter_AndRollsBackAFailedStep()
        Dim app As New App With {.LBFolder = mstrLB}
        Dim file As String = ImportFile("NEWC1.frm")
        Dim setup As New ForwarderSetupLibrary.ForwarderSetupLibrary With {.Forwarder = Nothing}
        Assert.Equal(4, setup.SetForwarderName(app, file))
        setup.Forwarder = NewForwarder("NEW", "NEW", 6)
        setup.Forwarder.PrinterType = "Canon LX 760"
        ' A printer type other than the Canon LX-D5500 that NewForwarder sets is refused with 5.
        Assert.Equal(5, setup.SetForwarderName(app, file))

        ' Seven barcodes need the columns that 004 adds: the combi step fails after the forwarder
        ' and form rows were rewritten, and all of it is rolled back.
        setup.Forwarder = NewForwarder("ABC", "BROKEN", 7)
        Dim result As Integer
        ' ABC exists, so the overwrite question comes first, and OK lets the write start.
        Answering(Sub() result = setup.SetForwarderName(app, file), DialogResult.OK)
        Assert.Equal(2, result)
        Assert.Equal("ｴｰﾋﾞｰｼｰ ｶｰｺﾞ", app.GetForwarders()("ABC").Name)
        Assert.Equal(8, app.GetLabelItems("ABC").Count)
        ' The form copy is undone too, or never made: NEWC1.frm is not in the Form folder.
        Assert.False(IO.File.Exists(Path.Combine(mstrLB, "Form", "NEWC1.frm")))
    End Sub

    ' A forwarder as 003's export writes it: a combi, a master and a house label.
    Private Shared Function NewForwarder(code As String, name As String, barcodes As Integer) As Forwarder
        ' Master labels (main type 2) get no barcodes; the others get the given count, with Order
        ' 1 only on the third, e.g. six barcodes give orders 0,0,1,0,0,0.
        Dim make = Function(main As Integer, subType As Integer, label As String, form As String) New PrintSetting With {
            .LabelMainType = main, .LabelSubType = subType, .Label = label, .File = form, .CheckHAWBNo = True,
            .Barcodes = If(main = 2, Nothing, Enumerable.Range(0, barcodes).Select(Function(i) New Barcode With {.Order = If(i = 2, 1, 0)}).ToArray())}
        Return New Forwarder With {.Code = code, .Name = name, .PrinterType = "Canon LX-D5500", .PrintSetting = {
            make(1, 1, "NEW COMBI", "NEWC1.frm"), make(2, 1, "NEW MASTER", "NEWM1.frm"), make(3, 4, "NEW HOUSE", "ABCC1.frm")}}
    End Function

    ' A forwarder file's path, with a Files folder beside it holding these forms.
    Private Function ImportFile(ParamArray forms As String()) As String
        Dim dir As String = Path.Combine(mstrRoot, "import")
        Directory.CreateDirectory(Path.Combine(dir, "Files"))
        For Each form As String In forms
            IO.File.WriteAllText(Path.Combine(dir, "Files", form), form)
        Next
        ' NEW.cf5 itself is never written; only the Files folder beside it is used. Calls within
        ' one test share that folder, so forms written earlier stay.
        Return Path.Combine(dir, "NEW.cf5")
    End Function

    ' The handles (under /proc) this process holds on file; empty when it holds none.
    Private Shared Function OpenedAs(file As String) As String
        ' find prints each descriptor link under /proc/<pid>/fd whose target matches the path, so
        ' this check depends on Linux's /proc.
        Dim info As New ProcessStartInfo("find", $"/proc/{Process.GetCurrentProcess().Id}/fd -lname ""{file}""") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            Return p.StandardOutput.ReadToEnd().Trim()
        End Using
    End Function

    Private Shared Function Forwarders(list As Forwarders) As String()
        Return list.Cast(Of Forwarder).Select(Function(f) f.Code & ":" & f.Name).ToArray()
    End Function

    Private Shared Function Labels(items As LabelItems) As String()
        Return items.Cast(Of LabelItem).Select(Function(i) $"{i.LabelName} {i.LabelMainType}/{i.LabelSubType}/{i.RegNumber}").ToArray()
    End Function

    Private Shared Function Flags(s As PrintSetting) As String
        Dim names = {"MAWB", "HAWB", "Pieces", "EnabledPieces", "Color", "Color2", "DevPieces", "AddInfo"}
        Dim values = {s.CheckMAWBNo, s.CheckHAWBNo, s.CheckPieces, s.EnabledPieces, s.EnabledColor, s.EnabledColor2, s.EnabledDevPieces, s.EnabledAddInfo}
        ' Where with an index pairs each name with its value; e.g. the master setting gives
        ' ABCM2.frm, an empty house name (hence a double space), 1, MAWB and AddInfo.
        Return String.Join(" ", {s.File, s.HouseName, CStr(s.AirlineMethod)}.Concat(names.Where(Function(n, i) values(i))))
    End Function

    Private Shared Function Codes(s As PrintSetting) As String
        Return String.Join(" ", s.Barcodes.Select(Function(b) $"{b.No}:{b.Header}:{b.Body}:{b.Footer}:{b.Order}"))
    End Function

End Class
