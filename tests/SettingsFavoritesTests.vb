Imports System.Configuration
Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq

''' <summary>
''' 003_CLP5500: favourites, Options, the Font and Colour dialogs, the printer choice, the About box,
''' and the window state kept at closing; each tried as a user does it, through the menus.
''' </summary>
Public Class SettingsFavoritesTests

    <Fact>
    Public Sub Favourites_AddedOrganisedAndMarked_OpenAtTheNextStart()
        ' Each test gets its own root; StartMain fills it with a fresh sample and resets the
        ' settings, and the test deletes it at the end.
        Dim root As String = NewRoot()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(root)
        ' The favourites dialog opened below reads My.Forms.frmMain, so that must be this window
        ' and not a default instance.
        AsMainWindow(main)
        ' Request 0 is ABC and request 1 is XYZ, in the order the start lists them.
        OpenLabel(main, 0, "コンビ標準")
        Click(main, "tsbAdd")
        OpenLabel(main, 1, "MASTER")
        Click(main, "tsbAdd")
        ' The file has been written by the time each tsbAdd returns, one element per favourite in
        ' the order added.
        Assert.Equal({"コンビ標準", "MASTER"}, FavoritesFile().Select(Function(f) f.Element("label").Value))
        ' The request element keeps the combo's text: code and name with two spaces between.
        Assert.Equal("XYZ  XYZ LOGISTICS", FavoritesFile()(1).Element("request").Value)

        ' The dialog moves MASTER up and marks it to open at start.
        Dialogs(Sub() Click(main, "mnuFavoritesForm"),
                Sub(dialog)
                    If dialog.Name <> "frmFavorites" Then Return
                    Dim list As ListView = Find(Of ListView)(dialog, "lvwFavorites")
                    ' Selecting the second row and pressing cmdUp moves MASTER to the top, so the
                    ' row checked next is MASTER.
                    list.Items(1).Selected = True
                    Find(Of Button)(dialog, "cmdUp").PerformClick()
                    list.Items(0).Checked = True
                    Find(Of Button)(dialog, "OK_Button").PerformClick()
                End Sub)
        ' The favourites combo shows request / form / label, with codes only, in the new order.
        Assert.Equal({"XYZ / XYZ / MASTER", "ABC / ABC / コンビ標準"}, Combo(main, "tscFavorites").Items.Cast(Of String)())
        ' The default element is 1 only for the checked favourite, written in the moved order.
        Assert.Equal({"1", "0"}, FavoritesFile().Select(Function(f) f.Element("default").Value))
        MainWindow.CloseMain(main)

        ' ShowMain starts without PrepareMain, so it reads the favourites file and settings the
        ' first start left, and opens only the favourite marked to open at start.
        main = ShowMain()
        Assert.Equal({"XYZ / XYZ / MASTER"}, TabTexts(main))
        MainWindow.CloseMain(main)
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub Favourites_ChosenOpenTheirTab_DeleteRemovesTheChosenOne_AddKeepsOneOfEach()
        Dim root As String = NewRoot()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(root)
        OpenLabel(main, 0, "コンビ標準")
        Click(main, "tsbAdd")
        ' The second add of the same label does not add an entry, hence two entries after three
        ' clicks.
        Click(main, "tsbAdd")
        OpenLabel(main, 1, "MASTER")
        Click(main, "tsbAdd")
        Assert.Equal(2, FavoritesFile().Count)

        ' Choosing the favourite of an open tab shows that tab, still with its one grid.
        Dim favourites As ToolStripComboBox = Combo(main, "tscFavorites")
        ' Index 0 is the ABC favourite; choosing it selects its open tab instead of opening
        ' another, so the count stays at two.
        favourites.SelectedIndex = 0
        Assert.Equal("ABC / ABC / コンビ標準", Tabs(main).SelectedTab.Text)
        Assert.Equal(2, Tabs(main).TabCount)
        Assert.All(Tabs(main).TabPages.Cast(Of TabPage), Sub(page) Assert.Single(page.Controls.OfType(Of CLP5500.FreightDataGridView)))

        ' Delete removes the favourite chosen in the combo, here the ABC one, from both the combo
        ' and the file.
        Click(main, "tsbDelete")
        Assert.Equal({"XYZ / XYZ / MASTER"}, favourites.Items.Cast(Of String)())
        Assert.Equal({"MASTER"}, FavoritesFile().Select(Function(f) f.Element("label").Value))
        MainWindow.CloseMain(main)
        Assert.True(main.IsDisposed)
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub FavouritesFiles_KeepWhatIsSaved_WhenAWriteOrANewPathFails_AndWhenRead()
        ' This test works on the list classes directly, so the root is created here rather than by
        ' StartMain.
        Dim root As String = Directory.CreateDirectory(NewRoot()).FullName
        Dim file As String = Path.Combine(root, "Favorites.xml")
        Dim list As New CLP5500.clsXmlArrayList
        ' Only favorite is given here, which the Unlisted element added below is not.
        list.SetClassType({GetType(CLP5500.favorite)})
        list.SetXmlPath(file)
        list.Add(New CLP5500.favorite With {.request = "ABC", .form = "ABC", .label = "MASTER", .defaultValue = "0"})
        ' Add has already written the file; this text is what the later checks compare with.
        Dim saved As String = IO.File.ReadAllText(file)
        ' An element of a type the list was not given cannot be written: the file keeps the list.
        list.Add(New Unlisted With {.request = "XYZ", .form = "XYZ", .label = "MASTER"})
        Assert.Equal(saved, IO.File.ReadAllText(file))
        ' A path that cannot be opened leaves the list without a file, so the earlier one stays.
        Assert.False(list.SetXmlPath(Path.Combine(root, "missing", "Favorites.xml")))
        ' This add has no file to go to, so the file from the first path is left as saved.
        list.Add(New CLP5500.favorite With {.request = "XYZ", .form = "XYZ", .label = "MASTER", .defaultValue = "0"})
        Assert.Equal(saved, IO.File.ReadAllText(file))

        ' GetFavorites reads the saved Favorites2.xml of the program's folder.
        Dim folder As FieldInfo = GetType(CLP5500.frmMain).Assembly.GetType("CLP5500.mdlMain").GetField("gstrLocalAppPath")
        Dim before As Object = folder.GetValue(Nothing)
        Dim entry As New CLP5500.favorite With {.request = "ABC", .form = "ABC", .label = "コンビ標準", .defaultValue = "1"}
        Using stream As FileStream = IO.File.Create(Path.Combine(root, "Favorites2.xml"))
            ' An array of favorite serialised this way is the form in which the file is read back.
            Call New Xml.Serialization.XmlSerializer(GetType(CLP5500.favorite())).Serialize(stream, {entry})
        End Using
        Dim favourites As New CLP5500.favorites
        Try
            ' The Finally puts the old folder back even if GetFavorites throws, so later tests in
            ' the run are not pointed at this root.
            folder.SetValue(Nothing, root)
            favourites.GetFavorites()
        Finally
            folder.SetValue(Nothing, before)
        End Try
        Assert.Equal({"コンビ標準"}, favourites.arrFavorites.Cast(Of CLP5500.favorite).Select(Function(f) f.label))
        ' Reading leaves the entry in the file.
        Assert.Contains("コンビ標準", IO.File.ReadAllText(Path.Combine(root, "Favorites2.xml")))
        Directory.Delete(root, True)
    End Sub

    ''' <summary>
    ''' Has the same public fields as favorite but is not a type the list was given, so writing it
    ''' fails.
    ''' </summary>
    Public Class Unlisted
        Public request, form, label As String
    End Class

    <Fact>
    Public Sub Options_AppliedToTheOpenTabsAndTheFormChoice()
        Dim root As String = NewRoot()
        For Each name As String In {"FixedForwader", "UpperItems", "DefaultPrintValue", "EnabledUnknownCarrier"}
            Settings()(name) = (name <> "EnabledUnknownCarrier")
        Next
        Dim main As CLP5500.frmMain = MainWindow.StartMain(root)
        OpenLabel(main, 0, "ハウス標準")
        ' With the forwarder fixed, the form choice is disabled; unchecking chkFixedForwarder in
        ' Options enables it without a restart.
        Assert.False(Combo(main, "tscForm").Enabled)

        Dialogs(Sub() Click(main, "mnuToolOptions"),
                Sub(dialog)
                    If dialog.Name <> "frmOptions" Then Return
                    Find(Of CheckBox)(dialog, "chkFixedForwarder").Checked = False
                    ' chkUpperDestination drives the UpperItems setting; DefaultPrintValue is not
                    ' touched and stays on.
                    Find(Of CheckBox)(dialog, "chkUpperDestination").Checked = False
                    Find(Of CheckBox)(dialog, "chkEnabledUnknownCarrier").Checked = True
                    Find(Of Button)(dialog, "OK_Button").PerformClick()
                End Sub)
        Assert.True(Combo(main, "tscForm").Enabled)
        ' GridOptions reads UpperItems, DefaultPrintValue and EnabledUnknownCarrier from the grid
        ' already shown, so the new options reach open tabs.
        Assert.Equal({False, True, True}, GridOptions(main))
        ' The settings hold them as well, under the names the settings class uses.
        Assert.Equal({False, False, True, True}, {"FixedForwader", "UpperItems", "DefaultPrintValue", "EnabledUnknownCarrier"}.Select(Function(name) CBool(Settings()(name))))
        MainWindow.CloseMain(main)
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub Options_TakeOnlyAFolderHoldingTheLabelSoftware()
        Dim root As String = NewRoot()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(root)
        Dim lb As String = Path.Combine(root, "D5500LB")
        Dim chosen As New List(Of String)
        ' The windir folder holds drivers but no label software and must be refused; the sample
        ' label folder must be taken.
        For Each folder As String In {Path.Combine(root, "windir"), lb}
            Dim messages As List(Of String) = Answering(
                Sub() Dialogs(Sub() Click(main, "mnuToolOptions"),
                              Sub(dialog)
                                  If dialog.Name = "frmOptions" Then
                                      ' Filling in ? shows whether browsing replaced the path.
                                      Find(Of TextBox)(dialog, "txtD5500lbPath").Text = "?"
                                      ' The folder browser this opens is answered by the same
                                      ' delegate on a later tick.
                                      Find(Of Button)(dialog, "cmdD5500Path").PerformClick()
                                      chosen.Add(Find(Of TextBox)(dialog, "txtD5500lbPath").Text)
                                      ' Options is cancelled each round, so only the text box read
                                      ' just before shows what was taken.
                                      Find(Of Button)(dialog, "Cancel_Button").PerformClick()
                                  ElseIf TypeOf Behind(dialog) Is FolderBrowserDialog Then
                                      CType(Behind(dialog), FolderBrowserDialog).SelectedPath = folder
                                      dialog.Controls.OfType(Of Button)().First(Function(button) button.Text = "OK").PerformClick()
                                  End If
                              End Sub))
            ' The refused folder brings one message and leaves ?; the label folder brings none.
            Assert.Equal(If(folder = lb, 0, 1), messages.Count)
        Next
        Assert.Equal({"?", lb}, chosen)
        MainWindow.CloseMain(main)
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub FontAndColour_ApplyToStripsTabsAndOpenGrids_AndAreKept()
        Dim root As String = NewRoot()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(root)
        OpenLabel(main, 0, "ハウス標準")
        ' Every font dialog answers 12 pt in blue; the colour dialog answers yellow.
        Dim answer As Action(Of Form) =
            Sub(dialog)
                If TypeOf Behind(dialog) Is FontDialog Then
                    Dim lists As ListBox() = dialog.Controls.OfType(Of ListBox)().ToArray()
                    lists(0).SelectedItem = "12"
                    ' The colour list is the first combo box inside a group box, and its entry is
                    ' found by Blue in its text.
                    Dim colours As ComboBox = dialog.Controls.OfType(Of GroupBox)().SelectMany(Function(box) box.Controls.OfType(Of ComboBox)()).First()
                    colours.SelectedIndex = colours.Items.Cast(Of Object).ToList().FindIndex(Function(item) item.ToString().Contains("Blue"))
                    dialog.Controls.OfType(Of Button)().First(Function(button) button.Text = "OK").PerformClick()
                ElseIf TypeOf Behind(dialog) Is ColorDialog Then
                    CType(Behind(dialog), ColorDialog).Color = Color.Yellow
                    dialog.Controls.OfType(Of Button)().First(Function(button) button.Text = "OK").PerformClick()
                ElseIf dialog.Name = "frmFont" OrElse dialog.Name = "frmColor" Then
                    ' frmFont and frmColor each have a button per target; Find fails on a missing
                    ' name, so only buttons present are clicked, each opening a common dialog
                    ' answered by this same delegate.
                    For Each name As String In {"cmdToolStrip", "cmdTab", "cmdFreightData", "cmdGrid"}
                        If dialog.Controls.Find(name, True).Length > 0 Then Find(Of Button)(dialog, name).PerformClick()
                    Next
                    Find(Of Button)(dialog, "OK_Button").PerformClick()
                End If
            End Sub
        ' Font and colour go through the same answer, one menu command after the other.
        Dialogs(Sub() Click(main, "mnuFormatFont"), answer)
        Dialogs(Sub() Click(main, "mnuFormatColor"), answer)

        Dim expect As Action(Of CLP5500.frmMain) =
            Sub(window)
                Assert.Equal(12.0F, Combo(window, "tscRequest").Font.Size)
                Assert.Equal(Color.Blue.ToArgb(), Combo(window, "tscRequest").ForeColor.ToArgb())
                Assert.Equal(12.0F, Tabs(window).Font.Size)
                ' InheritedStyle merges the grid's default styles, so it shows font and colours
                ' however the program applied them.
                Dim style As DataGridViewCellStyle = Grid(window).Rows(0).Cells("HDestination1").InheritedStyle
                Assert.Equal(12.0F, style.Font.Size)
                Assert.Equal(Color.Blue.ToArgb(), style.ForeColor.ToArgb())
                Assert.Equal(Color.Yellow.ToArgb(), style.BackColor.ToArgb())
            End Sub
        expect(main)
        MainWindow.CloseMain(main)

        ' Saved and read back as at the next start, they reach the strips and new grids.
        Try
            ' Save writes the changed settings out and Reload reads them back, as the next start
            ' would.
            Settings().Save()
            Settings().Reload()
            main = ShowMain()
            ' The label is opened again, so the grid checked now is a new one.
            OpenLabel(main, 0, "ハウス標準")
            expect(main)
            MainWindow.CloseMain(main)
        Finally
            ' Reset puts the defaults back even if an assertion failed, since Save kept the
            ' changes beyond this test.
            Settings().Reset()
        End Try
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub Printer_ChangesThePrinterUsedForPrinting()
        Dim root As String = NewRoot()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(root)
        ' Cancel is tried first, so the setting still holds the start's printer before OK changes
        ' it.
        For Each confirm As DialogResult In {DialogResult.Cancel, DialogResult.OK}
            Dim messages As List(Of String) = Answering(
                Sub() Dialogs(Sub() Click(main, "mnuFilePrinter"),
                              Sub(dialog)
                                  If dialog.Name <> "frmPrinter" Then Return
                                  Dim printers As ComboBox = Find(Of ComboBox)(dialog, "cmbPrinter")
                                  ' Canon_LX-D5500 is not the (NE) printer chosen at start, and
                                  ' choosing it brings a question.
                                  printers.SelectedIndex = printers.Items.IndexOf("Canon_LX-D5500")
                                  Find(Of Button)(dialog, "OK_Button").PerformClick()
                                  ' Cancel in the question leaves the dialog open, and it is then cancelled.
                                  If dialog.DialogResult = DialogResult.None Then Find(Of Button)(dialog, "Cancel_Button").PerformClick()
                              End Sub), confirm)
            ' Each round shows exactly one message.
            Assert.Single(messages)
            ' Cancel keeps the printer chosen at start; OK stores the new one.
            Assert.Equal(If(confirm = DialogResult.OK, "Canon_LX-D5500", "Canon_LX-D5500(NE)"), CStr(Settings()("UsePrinterName")))
        Next
        Assert.Equal(2, CInt(Settings()("UsePrinterType")))
        MainWindow.CloseMain(main)
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub HelpVersion_ShowsTheAboutBox()
        Dim root As String = NewRoot()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(root)
        Dim shown As New List(Of String)
        Dialogs(Sub() Click(main, "mnuHelpVersion"),
                Sub(dialog)
                    If dialog.Name <> "frmAbout" Then Return
                    shown.Add(dialog.Text)
                    shown.Add(Find(Of Label)(dialog, "lblVersion").Text)
                    Find(Of Button)(dialog, "OK_Button").PerformClick()
                End Sub)
        Dim version As String = GetType(CLP5500.frmMain).Assembly.GetName().Version.ToString()
        ' Title and version label are checked against the assembly's own version.
        Assert.Equal({"CLP5500 のバージョン情報", "バージョン " & version}, shown)
        MainWindow.CloseMain(main)
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub Closing_SavesStateAndBounds_RestoredAtTheNextStart()
        Dim root As String = NewRoot()
        Dim main As CLP5500.frmMain = MainWindow.StartMain(root)
        OpenLabel(main, 0, "コンビ標準")
        ' Position 40,30 and size 1000x650 are what the next start must restore exactly.
        main.Bounds = New Rectangle(40, 30, 1000, 650)
        ' The window system moves the window before closing reads its bounds.
        Application.DoEvents()
        MainWindow.CloseMain(main)
        main = ShowMain()
        Assert.Equal(New Rectangle(40, 30, 1000, 650), main.Bounds)
        MainWindow.CloseMain(main)
        Directory.Delete(root, True)
    End Sub

    ' ---- helpers -------------------------------------------------------------------------

    Private Shared Function NewRoot() As String
        ' A fresh name per call; nothing is created until StartMain or CreateDirectory makes it.
        Return Path.Combine(Path.GetTempPath(), "SettingsFavorites" & Guid.NewGuid().ToString("N"))
    End Function

    ''' <summary>
    ''' Makes main the program's main window (My.Forms.frmMain), which the favourites dialog reads.
    ''' </summary>
    Private Shared Sub AsMainWindow(main As CLP5500.frmMain)
        Dim forms As Object = GetType(CLP5500.frmMain).Assembly.GetType("CLP5500.My.MyProject") _
            .GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' m_frmMain is the field behind My.Forms.frmMain; setting it makes this window the default
        ' instance instead of letting My.Forms create one.
        forms.GetType().GetField("m_frmMain").SetValue(forms, main)
    End Sub

    ''' <summary>
    ''' Starts the main window again with what the last start kept (no dialogs are asked).
    ''' </summary>
    Private Shared Function ShowMain() As CLP5500.frmMain
        ' No PrepareMain here: settings, XDG_DATA_HOME, windir and the favourites file stay as the
        ' last start left them.
        Dim main As New CLP5500.frmMain
        main.Show()
        Return main
    End Function

    Private Shared Function FavoritesFile() As List(Of XElement)
        ' XDG_DATA_HOME is the folder PrepareMain set for this run, and the favourites file sits
        ' in its CLP5500 folder.
        Dim file As String = Path.Combine(Environment.GetEnvironmentVariable("XDG_DATA_HOME"), "CLP5500", "Favorites.xml")
        Return XDocument.Load(file).Root.Elements().ToList()
    End Function

    ''' <summary>
    ''' Chooses the request (by index; the form follows) and then the label by name, which opens its tab.
    ''' </summary>
    Private Shared Sub OpenLabel(main As CLP5500.frmMain, request As Integer, label As String)
        Combo(main, "tscRequest").SelectedIndex = request
        ' The label list is read only after the request is set; a name not in it gives index -1.
        Dim labels As ToolStripComboBox = Combo(main, "tscLabel")
        labels.SelectedIndex = labels.Items.IndexOf(label)
    End Sub

    Private Shared Function Combo(main As CLP5500.frmMain, name As String) As ToolStripComboBox
        Return MainWindow.MainItem(Of ToolStripComboBox)(main, name)
    End Function

    ''' <summary>
    ''' Clicks the tool strip button or menu command of the main window with that name.
    ''' </summary>
    Private Shared Sub Click(main As CLP5500.frmMain, name As String)
        ' A breadth-first walk of the control tree first collects every ToolStrip, menu strips
        ' included since MenuStrip derives from ToolStrip.
        Dim strips As New List(Of ToolStrip)
        Dim pending As New Queue(Of Control)({main})
        Do While pending.Count > 0
            Dim control As Control = pending.Dequeue()
            If TypeOf control Is ToolStrip Then strips.Add(CType(control, ToolStrip))
            For Each child As Control In control.Controls
                pending.Enqueue(child)
            Next
        Loop
        ' Then a breadth-first walk over their items and drop-down items, so a menu command is
        ' found and clicked without opening its menu.
        Dim items As New Queue(Of ToolStripItem)(strips.SelectMany(Function(strip) strip.Items.Cast(Of ToolStripItem)()))
        Do While items.Count > 0
            Dim item As ToolStripItem = items.Dequeue()
            If item.Name = name Then
                item.PerformClick()
                Return
            End If
            If TypeOf item Is ToolStripDropDownItem Then
                For Each child As ToolStripItem In CType(item, ToolStripDropDownItem).DropDownItems
                    items.Enqueue(child)
                Next
            End If
        Loop
        ' No item has that name: the test fails here instead of silently doing nothing.
        Throw New ArgumentException(name)
    End Sub

    Private Shared Function Tabs(main As CLP5500.frmMain) As TabControl
        Return Find(Of TabControl)(main, "tabMain")
    End Function

    Private Shared Function TabTexts(main As CLP5500.frmMain) As IEnumerable(Of String)
        Return Tabs(main).TabPages.Cast(Of TabPage).Select(Function(page) page.Text)
    End Function

    Private Shared Function Grid(main As CLP5500.frmMain) As DataGridView
        ' Single fails unless the shown tab holds exactly one FreightDataGridView; its
        ' dgeDataGridViewEx is the grid inside.
        Return Tabs(main).SelectedTab.Controls.OfType(Of CLP5500.FreightDataGridView)().Single().dgeDataGridViewEx
    End Function

    ''' <summary>
    ''' The options (upper-casing, count copied into the print count, unknown carriers) the shown grid works with.
    ''' </summary>
    Private Shared Function GridOptions(main As CLP5500.frmMain) As Boolean()
        Dim view As CLP5500.FreightDataGridView = Tabs(main).SelectedTab.Controls.OfType(Of CLP5500.FreightDataGridView)().Single()
        ' The properties are not public, so they are read by reflection, in this fixed order.
        Return {"UpperItems", "DefaultPrintValue", "EnabledUnknownCarrier"}.Select(
            Function(name) CBool(GetType(CLP5500.FreightDataGridView).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(view))).ToArray()
    End Function

    Private Shared Function Find(Of T As Control)(parent As Control, name As String) As T
        ' Searches all descendants; a missing name fails on the (0) index.
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' The common dialog (folder, font, colour) behind one of Mono's dialog forms, or Nothing.
    ''' </summary>
    Private Shared Function Behind(dialog As Form) As CommonDialog
        ' A common dialog is shown through a form of the nested DialogForm type, whose owner field
        ' points back to the dialog.
        Dim owner As FieldInfo = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic) _
            .GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Any other form gives Nothing, which is why callers test the result with TypeOf.
        Return If(owner.DeclaringType.IsInstanceOfType(dialog), CType(owner.GetValue(dialog), CommonDialog), Nothing)
    End Function

    ''' <summary>
    ''' Runs action while a timer hands each dialog it opens (once, when shown) to answer. Answer runs
    ''' after the timer's tick, so a dialog it opens in turn is answered too (Mono's timer does not tick
    ''' inside its own handler).
    ''' </summary>
    Private Shared Sub Dialogs(action As Action, answer As Action(Of Form))
        ' seen.Add returns False for a dialog already handled, so each dialog is answered once
        ' however many ticks see it.
        Dim seen As New HashSet(Of Form)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                        ' Modal leaves out the main window; BeginInvoke queues answer so the tick
                        ' handler returns first.
                        If dialog.Visible AndAlso dialog.Modal AndAlso seen.Add(dialog) Then dialog.BeginInvoke(answer, dialog)
                    Next
                End Sub
            timer.Start()
            ' action blocks while its modal dialogs run their own message loop, during which the
            ' timer keeps ticking; the timer is disposed once it returns.
            action()
        End Using
    End Sub

End Class
