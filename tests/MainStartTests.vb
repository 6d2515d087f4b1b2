Imports System.Configuration
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' 003_CLP5500 starts: the first start asks for the printer, then for the label folder, then lists
''' the forwarders; Cancel in the printer dialog ends the start.
''' </summary>
Public Class MainStartTests

    <Fact>
    Public Sub FirstStart_AsksThePrinterThenTheLabelFolder_AndListsTheForwarders()
        Dim root As String = Path.Combine(Path.GetTempPath(), "MainStart" & Guid.NewGuid().ToString("N"))
        Dim asked As New List(Of String)
        Using main As CLP5500.frmMain = MainWindow.StartMain(root, asked)
            Assert.Equal(2, asked.Count)
            Assert.Equal("プリンターの選択", asked(0))
            Assert.Contains("(C:\D5500LB)", asked(1))

            Dim forwarders As String() = {"ABC  エービーシー カーゴ", "XYZ  XYZ LOGISTICS"}
            Assert.Equal(forwarders, MainWindow.MainItem(Of ToolStripComboBox)(main, "tscRequest").Items.Cast(Of String)())
            Assert.Equal(forwarders, MainWindow.MainItem(Of ToolStripComboBox)(main, "tscForm").Items.Cast(Of String)())
            Assert.Equal("LX-D5500(NE) モード", MainWindow.MainItem(Of ToolStripItem)(main, "stlPrinterMode").Text)
            MainWindow.CloseMain(main)
        End Using
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub CancelInThePrinterDialog_EndsTheStart()
        Dim root As String = Path.Combine(Path.GetTempPath(), "MainStart" & Guid.NewGuid().ToString("N"))
        MainWindow.PrepareMain(root)
        Dim main As New CLP5500.frmMain
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                        If dialog.Name = "frmPrinter" AndAlso dialog.Visible Then CType(dialog.Controls.Find("Cancel_Button", True)(0), Button).PerformClick()
                    Next
                End Sub
            timer.Start()
            main.Show()
        End Using
        ' Load closed the window, and its FormClosed ended the application (whose quit message is
        ' taken here, as in CloseMain).
        Application.DoEvents()
        Assert.True(main.IsDisposed)
        Directory.Delete(root, True)
    End Sub

End Class

''' <summary>
''' Starts 003's main window as a new user does, for the tests of 003.
''' </summary>
Public Module MainWindow

    Private ReadOnly LocalData As String = Path.Combine(Path.GetTempPath(), "CLP5500Tests" & Process.GetCurrentProcess().Id)

    ''' <summary>
    ''' Makes a fresh sample under root (label folder root\D5500LB, driver folder root\windir),
    ''' points windir at it, starts the CUPS stand-in printers and
    ''' puts every setting back to its default, as on a first start.
    ''' </summary>
    Public Function PrepareMain(root As String) As String
        Dim lb As String = MakeSampleFolder(root)
        Environment.SetEnvironmentVariable("windir", Path.Combine(root, "windir"))
        ' The program keeps its own files (Favorites.xml, the grid layout) under the local
        ' application data folder: one for this test run, emptied for each start.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", LocalData)
        If Directory.Exists(Path.Combine(LocalData, "CLP5500")) Then Directory.Delete(Path.Combine(LocalData, "CLP5500"), True)
        Dim info As New ProcessStartInfo("sh", $"""{Path.Combine(ProjectFolder(), "stubs", "printers.sh")}""") With {.UseShellExecute = False}
        ' The script reads lpstat's English output.
        info.EnvironmentVariables("LC_ALL") = "C"
        Using p As Process = Process.Start(info)
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
        Settings().Reset()
        Return lb
    End Function

    ''' <summary>
    ''' The program's settings (My.Settings), as the next start reads them.
    ''' </summary>
    Public Function Settings() As ApplicationSettingsBase
        Return CType(GetType(CLP5500.frmMain).Assembly.GetType("CLP5500.My.MySettings") _
            .GetProperty("Default", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), ApplicationSettingsBase)
    End Function

    ''' <summary>
    ''' Prepares root and shows the main window, choosing the "(NE)" printer and the label folder
    ''' when the start asks; asked gets the printer dialog's title and the folder prompt's text.
    ''' </summary>
    Public Function StartMain(root As String, Optional asked As List(Of String) = Nothing) As CLP5500.frmMain
        Dim lb As String = PrepareMain(root)
        Dim main As New CLP5500.frmMain
        Dim seen As New HashSet(Of Form)
        Dim ownerField As FieldInfo = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic) _
            .GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                        If Not dialog.Visible OrElse seen.Contains(dialog) Then Continue For
                        If dialog.Name = "frmPrinter" Then
                            seen.Add(dialog)
                            asked?.Add(dialog.Text)
                            Dim printers As ComboBox = CType(dialog.Controls.Find("cmbPrinter", True)(0), ComboBox)
                            printers.SelectedIndex = printers.Items.Cast(Of String).ToList().FindIndex(Function(name) name Like "*LX-D5500(NE)*")
                            ' Without that printer the start is cancelled (and the test fails) rather than left waiting.
                            CType(dialog.Controls.Find(If(printers.SelectedIndex < 0, "Cancel_Button", "OK_Button"), True)(0), Button).PerformClick()
                        ElseIf dialog.GetType() Is ownerField.DeclaringType Then
                            seen.Add(dialog)
                            Dim folders As FolderBrowserDialog = CType(ownerField.GetValue(dialog), FolderBrowserDialog)
                            asked?.Add(folders.Description)
                            folders.SelectedPath = lb
                            dialog.Controls.OfType(Of Button)().First(Function(button) button.Text = "OK").PerformClick()
                        ElseIf dialog.GetType().Name = "MessageBoxForm" Then
                            ' Any message on the way (a missing database) is answered with Cancel.
                            seen.Add(dialog)
                            asked?.Add(dialog.Text)
                            dialog.DialogResult = DialogResult.Cancel
                        End If
                    Next
                End Sub
            timer.Start()
            main.Show()
        End Using
        Return main
    End Function

    ''' <summary>
    ''' Closes the main window as File > Exit does; its FormClosed ends the application, whose quit
    ''' message is taken here so that the next dialog of the test run still waits for an answer.
    ''' </summary>
    Public Sub CloseMain(main As CLP5500.frmMain)
        main.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The tool strip item (combo, button, status label) of the main window with that name.
    ''' </summary>
    Public Function MainItem(Of T As ToolStripItem)(main As Form, name As String) As T
        Dim pending As New Queue(Of Control)({main})
        Do While pending.Count > 0
            Dim control As Control = pending.Dequeue()
            If TypeOf control Is ToolStrip Then
                Dim found As ToolStripItem() = CType(control, ToolStrip).Items.Find(name, True)
                If found.Length > 0 Then Return CType(found(0), T)
            End If
            For Each child As Control In control.Controls
                pending.Enqueue(child)
            Next
        Loop
        Throw New ArgumentException(name)
    End Function

    ''' <summary>
    ''' The menu item of the main window with that name.
    ''' </summary>
    Public Function MenuItem(main As Form, name As String) As ToolStripMenuItem
        Dim pending As New Queue(Of ToolStripItem)(CType(main.Controls.Find("mspMain", True)(0), MenuStrip).Items.Cast(Of ToolStripItem))
        Do While pending.Count > 0
            Dim item As ToolStripMenuItem = TryCast(pending.Dequeue(), ToolStripMenuItem)
            If item Is Nothing Then Continue Do
            If item.Name = name Then Return item
            For Each child As ToolStripItem In item.DropDownItems
                pending.Enqueue(child)
            Next
        Loop
        Throw New ArgumentException(name)
    End Function

End Module
