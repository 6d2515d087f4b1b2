' Main window of the label-printing program. At load it detects the installed label printers,
' checks the driver file and the label folder, fills the request, form and label pickers from
' gobjClApp, restores the window layout from My.Settings, and loads the favourites from
' Favorites.xml. Choosing a request, a form and a label opens or reuses a tab named "request /
' form / label" that holds one FreightDataGridView, found through the name in MSTR_FDGV. Import,
' export, print, font, colour and option commands all act on those grids. The shared state is the
' global gobjClApp with its 1-based LabelItems, mobjPrintSetting for the current label, and the
' EnabledFormObjects flag that enables the toolbar buttons, which their menu twins mirror. Tab
' text and favourite text use the same " / " layout, and both are parsed back into combo
' selections, so the two formats must stay in step.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Drawing.Printing
Imports CALPSLibrary
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports LdtToBmp

Public Class frmMain
    ''' <summary>
    ''' Within this form, the only code that touches this connection is frmMain_FormClosed, which
    ''' closes it on exit.
    ''' </summary>
    Dim mcnLabelP As New OleDb.OleDbConnection
    ''' <summary>
    ''' Print settings of the label that is currently selected. tscLabel_SelectedIndexChanged
    ''' replaces it, and SetInputSettingForm reads it, so it must be set before the input-setting
    ''' window is filled.
    ''' </summary>
    Dim mobjPrintSetting As New CALPSLibrary.PrintSetting
    Dim mobjLabelItems As CALPSLibrary.LabelItems

    ''' <summary>
    ''' Secondary windows are kept here so that a second menu click activates the window if it is
    ''' still visible, or shows the My.Forms default instance again if it is not.
    ''' </summary>
    Dim mfrmInputSetting As frmInputSetting
    Dim mfrmConsole As frmConsole
    Dim mfrmViewer As frmViewer

    ''' <summary>
    ''' Backing field for EnabledFormObjects. Only the setter combines it with the label selection
    ''' to decide whether the buttons are enabled.
    ''' </summary>
    Dim mblnEnabledLabelInput As Boolean
    ''' <summary>
    ''' CheckEnvironment sets these flags for the printer family that was accepted. They enable the
    ''' carrier and forwarder tool menus, and in mnuToolOptions_Click they choose which settings key
    ''' receives the label folder.
    ''' </summary>
    Dim mblnEnabledD5500 As Boolean
    Dim mblnEnabledLX760 As Boolean

    Dim mobjSplash As New frmSplashScreen
    ''' <summary>
    ''' Key used with Controls(...) on every tab page by the close, font, colour, option, import,
    ''' export and print code to reach that page's grid.
    ''' </summary>
    Private Const MSTR_FDGV = "FreightDataGridView"

    ''' <summary>
    ''' Separator joining request code, form code and label, e.g. "ABC / DEF / Label1".
    ''' tabMain_SelectedIndexChanged and DivideItemData split on "/" and trim, so a label must
    ''' contain no "/" for the three parts to come back intact.
    ''' </summary>
    Private Const MSTR_LABEL_SPLIT = " / "
    ''' <summary>
    ''' The attribute tells the XML serializer that items of this list are favorite elements.
    ''' SetXmlItemData rebuilds the favourites menu and combo from m_arList.List, and tsbAdd and
    ''' tsbDelete add to it and remove from it.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItem(GetType(favorite))> _
    Public m_arList As New clsXmlArrayList
    ''' <summary>
    ''' Field initializers run when the form is constructed, before frmMain_Load. CreateDirectory
    ''' also creates gstrLocalAppPath if it is missing, and returns the existing folder without
    ''' error if it is already there.
    ''' </summary>
    Public gstrSystemLogFolder As DirectoryInfo = System.IO.Directory.CreateDirectory(gstrLocalAppPath & "\SystemLog")

    ''' <summary>
    ''' One favourite as read directly from XML by GetXmlData. Seq comes from the "seq" attribute,
    ''' and the other fields come from the request, form, label and default child elements.
    ''' </summary>
    Public Structure TagXml
        Public Seq As String
        Public Request As String
        Public Form As String
        Public Label As String
        Public DefaultValue As String
    End Structure
    ''' <summary>
    ''' GetXmlData resizes this array to the number of child nodes under the favorites element, then
    ''' fills it in document order.
    ''' </summary>
    Public stXml() As TagXml

    ''' <summary>
    ''' Startup order matters. gobjClApp must exist before CheckEnvironment sets its printer and
    ''' folders. Forwarders must be loaded before favourites can select them. The form stays hidden
    ''' with its tab layout suspended while the splash screen reports progress.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim intCount As Integer = 0

        ' Load runs on the UI thread without pumping messages, so each progress text is followed
        ' by an explicit Refresh to repaint the splash.
        mobjSplash.Show()
        mobjSplash.lblProgress.Text = "初期化中..."
        mobjSplash.Refresh()

        tabMain.SuspendLayout()

        Me.Visible = False

        ' The local data folder must exist before Favorites.xml is looked up in it.
        If Not System.IO.Directory.Exists(gstrLocalAppPath) Then
            System.IO.Directory.CreateDirectory(gstrLocalAppPath)
        End If

        ' CheckEnvironment and SetForwarderList both go through this global instance, so it is
        ' created first.
        gobjClApp = New CALPSLibrary.App()

        mobjSplash.lblProgress.Text = "実行環境のチェック中..."
        mobjSplash.lblProgress.Refresh()

        ' CheckEnvironment returns False when the user cancels the printer choice, when the driver
        ' file is rejected, or when the user gives up choosing a label folder. Closing from Load
        ' then ends the program through frmMain_FormClosed.
        If Not CheckEnvironment() Then
            Me.Close()
            Exit Sub
        Else
            mobjSplash.Refresh()
        End If

        '-- フォワーダー設定の取得
        mobjSplash.lblProgress.Text = "フォワーダー情報の取得中..."
        mobjSplash.lblProgress.Refresh()
        ' Only an exception whose Err.Number is -2147220987 is caught. It offers continue or
        ' cancel, and on continue the pickers stay without forwarders. Any other exception from
        ' GetForwarders propagates out of Load.
        Try
            SetForwarderList(gobjClApp.GetForwarders(True))
        Catch ex As Exception When Err.Number = -2147220987

            If MsgBox("データベースファイル " & gobjClApp.LabelP & " が見つかりません。" & vbCrLf & vbCrLf & "処理を続けますか?", _
                      vbCritical + vbOKCancel, Application.ProductName) = vbCancel Then
                Me.Close()
                Exit Sub
            End If
            ' Err.Clear resets the VB error state that the When filter read, so later Err checks
            ' do not see this error.
            Err.Clear()
        End Try
        mobjSplash.Refresh()

        '-- フォームの初期化
        mobjSplash.lblProgress.Text = "コントロールの初期化中..."
        mobjSplash.lblProgress.Refresh()
        ' Restores window state, bounds, fonts and colours. Its loop over the grids does nothing
        ' here because no tab pages have been created yet.
        DrawFormItems()
        mobjSplash.Refresh()

        '-- メニュー・ハンドルの追加
        AddToolStripMenuHandles()
        ' Handlers are wired before EnabledFormObjects is set below, so the menu items take the
        ' buttons' disabled state from the start.
        mobjSplash.Refresh()

        ' No label is selected yet, so every label command starts disabled.
        EnabledFormObjects = False

        '-- よく使う項目の読込み
        Dim xmltypes() As Type = {GetType(favorite)}
        ' Favourites live in gstrLocalAppPath, unlike GetXmlData, which reads a file of the same
        ' name next to the executable.
        Dim xmlPath As String
        xmlPath = gstrLocalAppPath & "\Favorites.xml"

        ' The list is filled only when SetXmlPath returns True. The argument "1" makes
        ' SetXmlItemData auto-select favourites whose default is "1" and return the index to
        ' select.
        If Me.m_arList.SetXmlPath(xmlPath) Then
            Me.m_arList.SetClassType(xmltypes)
            Me.m_arList.ImportXMLFile()
            intCount = SetXmlItemData("1")
        End If

        ' The carrier and forwarder setup tools are offered only when CheckEnvironment accepted
        ' one of the two printer families.
        mnuToolCarrier.Enabled = mblnEnabledLX760 Or mblnEnabledD5500
        mnuToolForwarder.Enabled = mblnEnabledLX760 Or mblnEnabledD5500

        mobjSplash.Refresh()
        Me.Visible = True
        tabMain.ResumeLayout(True)
        mobjSplash.Close()
        mobjSplash.Dispose()
        mobjSplash = Nothing

        ' When a page exists, the favourite chosen by SetXmlItemData is selected. Otherwise the
        ' how-to picture is centred at one third of the height and half the width, e.g. a 600×800
        ' panel and a 150×200 picture give Top 150 and Left 300.
        If tabMain.TabCount >= 1 Then
            ' Setting this index raises tscFavorites_SelectedIndexChanged, which selects request,
            ' form and label in turn, and so opens or selects that tab.
            tscFavorites.SelectedIndex = intCount
            ' Controls(MSTR_FDGV) finds the grid by its Name, so the grid must carry that Name for
            ' this and every other lookup.
            tabMain.TabPages(0).Controls(MSTR_FDGV).Focus()
        Else
            With pctHowto
                ' Any exception while placing the picture is swallowed, and the picture keeps its
                ' previous position.
                Try
                    .Top = CInt((pnlMain.Height - pctHowto.Height) / 3)
                    .Left = CInt((pnlMain.Width - pctHowto.Width) / 2)
                    .Visible = True
                Catch ex As Exception
                End Try
            End With
        End If
    End Sub

    ''' <summary>
    ''' Disposes each grid and removes the pages before the settings are saved, so no grid outlives
    ''' the form.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim intCount As Integer

        ' Pages are removed from the last one backwards, so the indices of the pages still to be
        ' visited do not shift.
        For intCount = tabMain.TabPages.Count - 1 To 0 Step -1
            tabMain.TabPages(intCount).Controls(MSTR_FDGV).Dispose()
            tabMain.TabPages.Remove(tabMain.TabPages(intCount))
        Next

        '-- フォームの最終位置,状態を保存
        My.Settings.MainWindowState = CInt(Me.WindowState)

        ' Bounds are saved only in the normal state, so a maximized size never overwrites the
        ' restore size. DrawFormItems maps a saved minimized state back to normal.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.MainWindowLeft = Me.Left
            My.Settings.MainWindowTop = Me.Top
            My.Settings.MainWindowWidth = Me.Width
            My.Settings.MainWindowHeight = Me.Height
        End If
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Application.Exit after closing ends the message loop and closes any owned windows still
        ' open.
        If mcnLabelP IsNot Nothing Then
            mcnLabelP.Close()
        End If

        Application.Exit()
    End Sub

    ''' <summary>
    ''' Builds gobjPrinterInfo from the installed printers, asks for a printer when none is saved or
    ''' Ctrl is held, then points gobjClApp at that family's driver ini and label folder. It asks
    ''' for a folder until one is accepted, and finally stores the result in settings and the status
    ''' bar. It returns False only when the user cancels or the driver file is rejected.
    ''' </summary>
    Private Function CheckEnvironment() As Boolean
        Dim bolIsSuccess As Boolean = True
        Dim strDriverFile As String = ""
        Dim strLBFolder As String = ""
        Dim strFolderMsg As String = ""
        Dim strErrorMsg As String = ""
        Dim frmPrinter As New frmPrinter
        Dim intPrinter As Integer = 0

        ' Only printer names containing one of the two model strings are kept. ReDim Preserve
        ' grows the array by one for each match, so its length equals the number of matched
        ' printers.
        For Each strPrinterName As String In PrinterSettings.InstalledPrinters
            If InStr(strPrinterName, "LX-D5500") > 0 Or InStr(strPrinterName, "LX 760") > 0 Then

                ReDim Preserve gobjPrinterInfo(intPrinter)
                gobjPrinterInfo(intPrinter).PrinterName = strPrinterName

                ' The "(NE)" patterns are tested first because each plain pattern also matches the
                ' corresponding "(NE)" name. In Like, the parentheses are literal characters. The
                ' type codes 1 to 4 are later cast to App.LabelPrinters.
                Select Case True

                    Case strPrinterName Like "*LX-D5500(NE)*"
                        gobjPrinterInfo(intPrinter).PrinterType = 1
                    Case strPrinterName Like "*LX-D5500*"
                        gobjPrinterInfo(intPrinter).PrinterType = 2
                    Case strPrinterName Like "*LX 760(NE)*"
                        gobjPrinterInfo(intPrinter).PrinterType = 3
                    Case strPrinterName Like "*LX 760*"
                        gobjPrinterInfo(intPrinter).PrinterType = 4
                End Select
                intPrinter += 1
            End If
        Next

        ' The saved type is cast to the enum. Holding Ctrl during startup forces the printer
        ' dialog even when a printer is already saved.
        gobjClApp.Printer = CType(My.Settings.UsePrinterType, App.LabelPrinters)

        If gobjClApp.Printer = App.LabelPrinters.None Or My.Computer.Keyboard.CtrlKeyDown Then
            With frmPrinter
                .PrinterName = ""
                .PrinterType = App.LabelPrinters.None

                ' Only this startup dialog gets a blank first entry. mnuFilePrinter_Click fills
                ' the list without one.
                .cmbPrinter.Items.Add("")
                SetOutputPrinterList(frmPrinter)

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The chosen name and type are saved at once, so the next start skips this
                    ' dialog. tsbPrint_Click uses the saved name.
                    gobjClApp.Printer = CType(.PrinterType, App.LabelPrinters)
                    My.Settings.UsePrinterName = .PrinterName
                    My.Settings.UsePrinterType = .PrinterType
                Else
                    bolIsSuccess = False
                    Return bolIsSuccess
                End If
            End With
        End If

        ' Picks the driver ini under the Windows folder, the saved label folder and the message
        ' texts for the printer family. Any other printer type leaves all four strings empty.
        Select Case gobjClApp.Printer

            Case App.LabelPrinters.D5500NE, App.LabelPrinters.D5500
                strDriverFile = Environment.GetEnvironmentVariable("windir") & "\D5500DRV.ini"
                strLBFolder = My.Settings.D5500lbPath
                strFolderMsg = My.Resources.STR_MSG0021 & strLBFolder & My.Resources.STR_MSG0022
                strErrorMsg = My.Resources.STR_MSG0023 & vbCrLf & vbCrLf & _
                        "(" & strLBFolder & ")"

            Case App.LabelPrinters.LX760NE, App.LabelPrinters.LX760
                strDriverFile = Environment.GetEnvironmentVariable("windir") & "\LX760drv.ini"
                strLBFolder = My.Settings.LX760lbPath
                strFolderMsg = My.Resources.STR_MSG0003 & strLBFolder & My.Resources.STR_MSG0004
                strErrorMsg = My.Resources.STR_MSG0005 & vbCrLf & vbCrLf & _
                        "(" & strLBFolder & ")"

        End Select

        ' An exception from the DriverFile setter is reported as a missing driver file and stops
        ' startup.
        Try
            gobjClApp.DriverFile = strDriverFile
        Catch ex As Exception
            MsgBox(strDriverFile & My.Resources.STR_MSG0001, MsgBoxStyle.Critical, Application.ProductName)
            bolIsSuccess = False
            Return bolIsSuccess
        End Try

        ' If the saved folder is rejected, a folder browser loops while the LBFolder getter still
        ' returns Nothing. A selected path that does not exist simply reopens the browser.
        Try
            gobjClApp.LBFolder = strLBFolder
        Catch ex As Exception
            Do While gobjClApp.LBFolder Is Nothing
                Dim fbdLBFolder As New FolderBrowserDialog

                With fbdLBFolder
                    .Description = strFolderMsg
                    .ShowNewFolderButton = False

                    ' Cancelling the browser shows the error text. OK there aborts startup, and
                    ' Cancel goes round the loop to the browser again.
                    If .ShowDialog() = DialogResult.OK Then
                        If Directory.Exists(.SelectedPath) Then
                            gobjClApp.LBFolder = .SelectedPath
                        End If
                    Else
                        ' DefaultButton2 makes Cancel the default, so pressing Enter returns to
                        ' the folder browser instead of quitting.
                        If vbOK = MsgBox(strErrorMsg, _
                            MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2, Application.ProductName) Then
                            bolIsSuccess = False
                            Return bolIsSuccess
                        End If
                    End If
                End With
            Loop
        End Try

        ' Saves the accepted folder under the family's settings key and sets the status text and
        ' family flag. The Case Else branch leaves both family flags False, which also disables
        ' the setup tools.
        If bolIsSuccess Then
            Select Case gobjClApp.Printer

                Case App.LabelPrinters.D5500NE
                    My.Settings.D5500lbPath = gobjClApp.LBFolder
                    stlPrinterMode.Text = "LX-D5500(NE) モード"
                    mblnEnabledD5500 = True

                Case App.LabelPrinters.D5500
                    My.Settings.D5500lbPath = gobjClApp.LBFolder
                    stlPrinterMode.Text = "LX-D5500 モード"
                    mblnEnabledD5500 = True

                Case App.LabelPrinters.LX760NE
                    My.Settings.LX760lbPath = gobjClApp.LBFolder
                    stlPrinterMode.Text = "LX 760(NE) モード"
                    mblnEnabledLX760 = True

                Case App.LabelPrinters.LX760
                    My.Settings.LX760lbPath = gobjClApp.LBFolder
                    stlPrinterMode.Text = "LX 760 モード"
                    mblnEnabledLX760 = True

                Case Else
                    stlPrinterMode.Text = "出力モ－ド不明"

            End Select
        End If

        Return bolIsSuccess
    End Function

    ''' <summary>
    ''' Also runs for clicks on the request menu items, where sender is the clicked menu item.
    ''' sender.ToString gives the item's text, which is copied into the combo.
    ''' </summary>
    Private Sub tscRequest_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscRequest.SelectedIndexChanged

        tscRequest.Text = sender.ToString
        ' SetForwarderList fills the request and form lists in the same order, so the same index
        ' is the same forwarder. Setting it raises tscForm_SelectedIndexChanged, which reloads the
        ' labels.
        tscForm.SelectedIndex = Me.tscRequest.SelectedIndex

        EnabledFormObjects = False
        ClearInputSettingForm()

        ' Focus goes to the form picker unless fixed-forwarder mode has disabled it.
        If tscForm.Enabled Then
            tscForm.Focus()
        Else
            tscLabel.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Also runs for clicks on the form menu items. Clearing the input-setting window first keeps
    ''' it from showing the previous label's settings.
    ''' </summary>
    Private Sub tscForm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscForm.SelectedIndexChanged

        tscForm.Text = sender.ToString
        EnabledFormObjects = False
        ClearInputSettingForm()

        If tscForm.SelectedIndex >= 0 Then
            ' The first three characters of "Code  Name" are taken as the forwarder code, e.g.
            ' "ABC  Name" gives "ABC". This relies on three-character codes. Loading the labels
            ' replaces both the label combo and the label menu.
            SetLabelItems(gobjClApp.GetLabelItems(tscForm.Text.Substring(0, 3), True))
        Else
            Me.tscLabel.Items.Clear()
        End If

        tscLabel.Focus()

    End Sub

    ''' <summary>
    ''' Loads the print settings for the chosen label, opens or reuses its tab, attaches a
    ''' configured grid if the tab has none, enables the commands and refreshes the input-setting
    ''' window.
    ''' </summary>
    Private Sub tscLabel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscLabel.SelectedIndexChanged

        Dim intCount As Integer
        ' A new grid object is created on every call, but it is attached only when the target tab
        ' has no grid yet.
        Dim dgeFreightDataGridView As New FreightDataGridView
        Dim tbpFreightData As TabPage
        Dim strTabPageName As String
        Dim objLabelItem As CALPSLibrary.LabelItem

        tscLabel.Text = sender.ToString

        intCount = tscLabel.SelectedIndex

        ' A negative index, as set by tsbCloseTab when the last tab closes, changes nothing.
        If intCount >= 0 Then

            mobjPrintSetting = Nothing

            With gobjClApp
                ' gobjClApp.LabelItems is indexed from 1, so the combo index is shifted by one
                ' here and everywhere below.
                mobjPrintSetting = .GetPrintSetting(.LabelItems.Item(intCount + 1))
            End With

            '-- 表示を更新
            strTabPageName = tscRequest.Text.Substring(0, InStr(tscRequest.Text, " ") - 1) & _
                            MSTR_LABEL_SPLIT & tscForm.Text.Substring(0, InStr(tscForm.Text, " ") - 1) & _
                            MSTR_LABEL_SPLIT & tscLabel.Text

            ' The tab name keeps the text before the first space of the request and the form, e.g.
            ' "ABC  Name" gives "ABC", so the name becomes "ABC / DEF / Label1". Both texts must
            ' contain a space, otherwise InStr returns 0 and Substring receives -1. The tab is
            ' looked up by that name as its key.
            With tabMain
                If .TabPages.Item(strTabPageName) Is Nothing Then
                    ' Add takes a key and a text. The count becomes a temporary key, so Name is
                    ' reassigned next so that later lookups by tab name find this page.
                    .TabPages.Add(.TabPages.Count, strTabPageName)
                    tbpFreightData = .TabPages(.TabPages.Count - 1)
                    tbpFreightData.Name = strTabPageName
                Else
                    tbpFreightData = .TabPages.Item(strTabPageName)
                End If

                ' Selecting raises tabMain_SelectedIndexChanged, which re-syncs the combos from
                ' the tab text.
                .SelectTab(strTabPageName)
            End With

            ' 既にあるタブにはグリッドを重ねて作らない
            If tbpFreightData.Controls(MSTR_FDGV) Is Nothing Then
            ' The label item gets the driver file and label folder before it is handed to the
            ' grid, and the three setup calls run before the grid is parented. Setting Parent
            ' places the grid on the tab.
            With dgeFreightDataGridView
                objLabelItem = gobjClApp.LabelItems(intCount + 1)
                objLabelItem.DriverFile = gobjClApp.DriverFile
                objLabelItem.LBFolder = gobjClApp.LBFolder
                .LabelItem = gobjClApp.LabelItems(intCount + 1)

                .InitializeFreightData(0)
                .SetDataGridView()
                .GetFreightDataSetting()

                .Parent = tbpFreightData
                .Dock = DockStyle.Fill
                .UpperItems = My.Settings.UpperItems
                .DefaultPrintValue = My.Settings.DefaultPrintValue
                .EnabledUnknownCarrier = My.Settings.EnabledUnknownCarrier
                .Focus()
            End With
            End If
            ' A label index is selected at this point, so setting the flag enables every label
            ' command.
            EnabledFormObjects = True

            SetInputSettingForm(gobjClApp.LabelItems(intCount + 1))
        End If

    End Sub

    ''' <summary>
    ''' Fills the request and form combos with "Code  Name" (two spaces) in the same order. It also
    ''' adds one menu entry per forwarder to each menu, and clicking an entry runs the matching
    ''' combo handler.
    ''' </summary>
    Private Sub SetForwarderList(ByVal Forwarders As CALPSLibrary.Forwarders)

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        tscRequest.Items.Clear()
        tscForm.Items.Clear()

        For Each objForwarder As Forwarder In Forwarders
            With objForwarder
                ' Updating the splash is wrapped in Try, so failures there are ignored.
                Try
                    mobjSplash.lblProgress.Text = "フォワーダー情報の取得中..." & vbCrLf & "  " & .Name
                    mobjSplash.lblProgress.Refresh()
                Catch ex As Exception
                End Try

                Me.tscRequest.Items.Add(.Code & "  " & .Name)
                Me.tscForm.Items.Add(.Code & "  " & .Name)
                AddHandler mnuLabelRequest.DropDownItems.Add(.Code & "  " & .Name).Click, _
                    AddressOf tscRequest_SelectedIndexChanged
                AddHandler mnuLabelForm.DropDownItems.Add(.Code & "  " & .Name).Click, _
                    AddressOf tscForm_SelectedIndexChanged
            End With
        Next

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears and refills the label combo and the label menu together, so their positions match. A
    ''' menu click runs tscLabel_SelectedIndexChanged with the menu item as sender.
    ''' </summary>
    Private Sub SetLabelItems(ByVal LabelItems As CALPSLibrary.LabelItems)
        Dim intCount As Integer

        tscLabel.Items.Clear()

        mnuLabelLabel.DropDownItems.Clear()

        For Each objLabelItem As LabelItem In LabelItems

            Me.tscLabel.Items.Add(objLabelItem.LabelName)
            AddHandler mnuLabelLabel.DropDownItems.Add(objLabelItem.LabelName).Click, _
                AddressOf tscLabel_SelectedIndexChanged

        Next

    End Sub

    Private Sub DrawFormItems()
        ' A saved minimized state restores as normal, so the program never starts minimized. The
        ' saved bounds are applied only in the normal state.
        If My.Settings.MainWindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        Else
            Me.WindowState = CType(My.Settings.MainWindowState, FormWindowState)
        End If

        If Me.WindowState = FormWindowState.Normal Then
            Me.Left = My.Settings.MainWindowLeft
            Me.Top = My.Settings.MainWindowTop
            Me.Width = My.Settings.MainWindowWidth
            Me.Height = My.Settings.MainWindowHeight
        End If

        tspMain.Font = My.Settings.ToolStripFont
        tscRequest.Font = My.Settings.ToolStripFont
        tscForm.Font = My.Settings.ToolStripFont
        tscLabel.Font = My.Settings.ToolStripFont
        tspCommand.Font = My.Settings.ToolStripFont
        tscFavorites.Font = My.Settings.ToolStripFont

        tspMain.ForeColor = My.Settings.ToolStripForeColor
        tspCommand.ForeColor = My.Settings.ToolStripForeColor
        tscRequest.ForeColor = My.Settings.ToolStripForeColor
        tscForm.ForeColor = My.Settings.ToolStripForeColor
        tscLabel.ForeColor = My.Settings.ToolStripForeColor
        tscFavorites.ForeColor = My.Settings.ToolStripForeColor

        tabMain.Font = My.Settings.TabFont

        Dim intCount As Integer
        Dim dgeFreightDataGridView As FreightDataGridView

        ' Applies the saved grid font and colour to every open tab's grid, and relies on each page
        ' holding a grid under MSTR_FDGV.
        For intCount = 0 To tabMain.TabPages.Count - 1
            dgeFreightDataGridView = DirectCast(tabMain.TabPages.Item(intCount).Controls(MSTR_FDGV), FreightDataGridView)

            dgeFreightDataGridView.FreightDataFont = My.Settings.FreightDataFont
            dgeFreightDataGridView.ForeColor = My.Settings.FreightDataForeColor

            dgeFreightDataGridView.dgeFreightData.Refresh()
        Next

        ' Fixed-forwarder mode disables the form picker, so the form always follows the request
        ' index.
        mnuViewFixedForwarder.Checked = My.Settings.FixedForwader
        tslForm.Enabled = Not My.Settings.FixedForwader
        tscForm.Enabled = Not My.Settings.FixedForwader

    End Sub

    ''' <summary>
    ''' Does nothing while the input-setting window is missing or hidden. Otherwise it fills the
    ''' window from tscRequest, tscForm, tscLabel and mobjPrintSetting, enabling only the fields
    ''' that apply to the label's main type.
    ''' </summary>
    Private Sub SetInputSettingForm(ByVal LabelItem As CALPSLibrary.LabelItem)

        If mfrmInputSetting Is Nothing OrElse mfrmInputSetting.Visible = False Then
        Else
            With mfrmInputSetting
                .grpBasic.Enabled = True
                .grpDetail.Enabled = True

                .txtRequest.Text = tscRequest.Text
                .txtForm.Text = tscForm.Text
                .txtLabel.Text = tscLabel.Text
                .txtFile.Text = mobjPrintSetting.File

                ' The main type decides the prefix, followed by the sub type. Any other type
                ' leaves the previous text.
                Select Case LabelItem.LabelMainType
                    Case EnumLabelItemType.Combi
                        .txtInputType.Text = "コンビ" & LabelItem.LabelSubType
                    Case EnumLabelItemType.Mw
                        .txtInputType.Text = "マスタ" & LabelItem.LabelSubType
                    Case EnumLabelItemType.Hw
                        .txtInputType.Text = "ハウス" & LabelItem.LabelSubType
                End Select

                ' The airline and master-number checks apply to combined and master types. For
                ' house types these fields are disabled and blanked.
                If LabelItem.LabelMainType = EnumLabelItemType.Combi Or _
                    LabelItem.LabelMainType = EnumLabelItemType.Mw Then

                    .lblAirlineMethod.Enabled = True
                    .lblCheckMAWBNo.Enabled = True
                    .lblCheckPieces.Enabled = True

                    .txtAirlineMethod.Enabled = True
                    .txtCheckMAWBNo.Enabled = True
                    .txtCheckPieces.Enabled = True

                    ' AirlineMethod 0 and 1 are the only known codes. Any other value displays as
                    ' unknown.
                    If mobjPrintSetting.AirlineMethod = 0 Then
                        .txtAirlineMethod.Text = "Airline(2Letter)"
                    ElseIf mobjPrintSetting.AirlineMethod = 1 Then
                        .txtAirlineMethod.Text = "Airline(3Code)"
                    Else
                        .txtAirlineMethod.Text = "(不明)"
                    End If

                    If mobjPrintSetting.CheckMAWBNo Then
                        .txtCheckMAWBNo.Text = "する"
                    Else
                        .txtCheckMAWBNo.Text = "しない"
                    End If

                    If mobjPrintSetting.CheckPieces Then
                        .txtCheckPieces.Text = "する"
                    Else
                        .txtCheckPieces.Text = "しない"
                    End If
                Else
                    .lblAirlineMethod.Enabled = False
                    .lblCheckMAWBNo.Enabled = False
                    .lblCheckPieces.Enabled = False

                    .txtAirlineMethod.Enabled = False
                    .txtCheckMAWBNo.Enabled = False
                    .txtCheckPieces.Enabled = False

                    .txtAirlineMethod.Text = ""
                    .txtCheckMAWBNo.Text = ""
                    .txtCheckPieces.Text = ""

                End If

                ' House name, house-number check, colour and piece split apply to combined and
                ' house types.
                If LabelItem.LabelMainType = EnumLabelItemType.Combi Or _
                    LabelItem.LabelMainType = EnumLabelItemType.Hw Then

                    .lblHouseName.Enabled = True
                    .lblCheckHAWBNo.Enabled = True
                    .lblEnabledColor.Enabled = True
                    .lblEnabledDevPieces.Enabled = True

                    .txtHouseName.Enabled = True
                    .txtHouseName.Text = mobjPrintSetting.HouseName
                    .txtCheckHAWBNo.Enabled = True
                    .txtEnabledColor.Enabled = True
                    .txtEnabledDevPieces.Enabled = True

                    If mobjPrintSetting.CheckHAWBNo Then
                        .txtCheckHAWBNo.Text = "する"
                    Else
                        .txtCheckHAWBNo.Text = "しない"
                    End If

                    ' Both colour flags give "two places" and the first flag alone gives "one
                    ' place". The second flag alone falls to "none", because the first is False.
                    If mobjPrintSetting.EnabledColor And mobjPrintSetting.EnabledColor2 Then
                        .txtEnabledColor.Text = "する（2箇所）"
                    ElseIf mobjPrintSetting.EnabledColor And mobjPrintSetting.EnabledColor2 = False Then
                        .txtEnabledColor.Text = "する（1箇所）"
                    Else
                        .txtEnabledColor.Text = "しない"
                    End If

                    If mobjPrintSetting.EnabledDevPieces Then
                        .txtEnabledDevPieces.Text = "する"
                    Else
                        .txtEnabledDevPieces.Text = "しない"
                    End If
                Else
                    .lblHouseName.Enabled = False
                    .lblCheckHAWBNo.Enabled = False
                    .lblEnabledColor.Enabled = False
                    .lblEnabledDevPieces.Enabled = False

                    .txtHouseName.Enabled = False
                    .txtCheckHAWBNo.Enabled = False
                    .txtEnabledColor.Enabled = False
                    .txtEnabledDevPieces.Enabled = False

                    .txtHouseName.Text = ""
                    .txtCheckHAWBNo.Text = ""
                    .txtEnabledColor.Text = ""
                    .txtEnabledDevPieces.Text = ""
                End If

                ' Piece and additional-information settings are shown for every label type.
                If mobjPrintSetting.EnabledPieces Then
                    .txtEnabledPieces.Text = "する"
                Else
                    .txtEnabledPieces.Text = "しない"
                End If

                If mobjPrintSetting.EnabledAddInfo Then
                    .txtEnabledAddInfo.Text = "する"
                Else
                    .txtEnabledAddInfo.Text = "しない"
                End If

            End With
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while the window is missing or hidden. Otherwise it disables both groups and
    ''' empties the fields.
    ''' </summary>
    Private Sub ClearInputSettingForm()

        If mfrmInputSetting Is Nothing OrElse mfrmInputSetting.Visible = False Then
        Else
            With mfrmInputSetting
                .grpBasic.Enabled = False
                .grpDetail.Enabled = False

                .ClearItems()
            End With
        End If
    End Sub

    ''' <summary>
    ''' A hidden window is fetched again from My.Forms, which supplies a new default instance once
    ''' the previous one has been disposed. Owning it keeps it above the main form.
    ''' </summary>
    Private Sub mnuViewInputSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewInputSetting.Click

        If mfrmInputSetting Is Nothing Then
            mfrmInputSetting = My.Forms.frmInputSetting
            Me.AddOwnedForm(mfrmInputSetting)
            mfrmInputSetting.Show()

        Else
            If mfrmInputSetting.Visible Then
                mfrmInputSetting.Activate()
            Else
                mfrmInputSetting = My.Forms.frmInputSetting
                Me.AddOwnedForm(mfrmInputSetting)
                mfrmInputSetting.Show()
            End If
        End If

        ' Fills the new window right away from the current label, or clears it when no label is
        ' selected.
        If tscLabel.SelectedIndex >= 0 Then
            SetInputSettingForm(gobjClApp.LabelItems(tscLabel.SelectedIndex + 1))
        Else
            ClearInputSettingForm()
        End If
    End Sub

    ''' <summary>
    ''' Runs for both the menu click and the Checked assignment in DrawFormItems and
    ''' mnuToolOptions_Click.
    ''' </summary>
    Private Sub mnuViewFixedForwarder_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewFixedForwarder.CheckStateChanged
        Dim blnEnabled As Boolean

        blnEnabled = Not mnuViewFixedForwarder.Checked
        tslForm.Enabled = blnEnabled
        tscForm.Enabled = blnEnabled
        mnuLabelForm.Enabled = blnEnabled

        ' When the picker is being locked, the form is aligned to the request, which raises
        ' tscForm_SelectedIndexChanged if the index differs.
        If blnEnabled = False Then
            tscForm.SelectedIndex = Me.tscRequest.SelectedIndex
        End If

    End Sub

    Private Sub mnuViewFixedForwarder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewFixedForwarder.Click
        ' Toggling Checked raises CheckStateChanged, which updates the pickers. The new state is
        ' then saved.
        mnuViewFixedForwarder.Checked = Not mnuViewFixedForwarder.Checked
        My.Settings.FixedForwader = mnuViewFixedForwarder.Checked
    End Sub

    ''' <summary>
    ''' Picks a CSV file, lets frmImportFreightData collect the options, then loads the file into
    ''' the selected tab's grid. Completion is reported only when SetImportData returns True.
    ''' </summary>
    Private Sub tsbImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImport.Click
        Dim blnIsSuccess As Boolean

        Dim fldImportDataFileDialog As New OpenFileDialog

        With fldImportDataFileDialog
            .Title = "ファイルのインポート"
            .CheckFileExists = True
            .FileName = ""
            .Filter = "CSV ファイル (*.csv)|*.csv|すべてのファイル (*.*)|*.*"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim frmImportFreightData As New frmImportFreightData

                With frmImportFreightData
                    ' The label comes from tscLabel, which tabMain_SelectedIndexChanged keeps
                    ' matched to the selected tab.
                    .LabelItem = gobjClApp.LabelItems(tscLabel.SelectedIndex + 1)
                    .FileName = fldImportDataFileDialog.FileName

                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim arrImportData As ArrayList
                        Dim dgeFreightDataGridView As FreightDataGridView

                        ' The wait cursor is set and DoEvents runs so the cursor changes before
                        ' the potentially long read.
                        UseWaitCursor = True
                        Application.DoEvents()

                        dgeFreightDataGridView = DirectCast(tabMain.TabPages.Item(tabMain.SelectedIndex).Controls(MSTR_FDGV), FreightDataGridView)
                        arrImportData = dgeFreightDataGridView.ImportFreightData(fldImportDataFileDialog.FileName)

                        ' With a header row, one entry (or none) means the file held only the header;
                        ' without one, zero entries means it was empty. In either case nothing is
                        ' imported and blnIsSuccess stays False. Nothing: a read failure, already reported.
                        If arrImportData Is Nothing Then
                        ' E.g. with a header row, one entry is the header alone, so the empty-file
                        ' message is shown and nothing is imported.
                        ElseIf .EnabledHeader And arrImportData.Count <= 1 Then
                            System.Windows.Forms.MessageBox.Show(My.Resources.STR_MSG0026, My.Resources.STR_MSG0027, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            UseWaitCursor = False

                        ElseIf Not .EnabledHeader And arrImportData.Count = 0 Then

                            System.Windows.Forms.MessageBox.Show(My.Resources.STR_MSG0026, My.Resources.STR_MSG0027, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            UseWaitCursor = False
                        ElseIf Not arrImportData Is Nothing Then
                            ' Reaching this branch means the data is present and large enough for
                            ' the header setting.
                            blnIsSuccess = dgeFreightDataGridView.SetImportData(arrImportData, .EnabledHeader)
                        End If

                        UseWaitCursor = False
                        Application.DoEvents()

                        ' blnIsSuccess stays at its default False on every path except a
                        ' successful SetImportData, so the completion message appears only then.
                        If blnIsSuccess Then
                            MsgBox("インポートが完了しました。", MsgBoxStyle.Information, Application.ProductName)
                        End If

                    End If
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Asks for a target file, lets frmExportFreightData supply the header titles and the header
    ''' option, and writes the selected tab's grid to CSV.
    ''' </summary>
    Private Sub tsbExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExport.Click
        Dim fldExportDataFileDialog As New SaveFileDialog

        With fldExportDataFileDialog
            .Title = "ファイルのエクスポート"
            ' The default name joins the date and time parts without zero padding, so e.g. month 1
            ' day 12 and month 11 day 2 both give the digits "112".
            .FileName = Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & ".csv"
            .DefaultExt = "csv"
            .Filter = "CSV ファイル (*.csv)|*.csv"

            If .ShowDialog() = DialogResult.OK Then

                Dim strTitle() As String
                Dim frmExportFreightData As New frmExportFreightData

                With frmExportFreightData
                    .LabelItem = gobjClApp.LabelItems(tscLabel.SelectedIndex + 1)
                    .FileName = fldExportDataFileDialog.FileName

                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim dgeFreightDataGridView As FreightDataGridView

                        strTitle = .GetHeaderTitle()
                        UseWaitCursor = True
                        ' The grid is taken from the selected tab through MSTR_FDGV. chkHeader
                        ' decides whether the titles from GetHeaderTitle are written.
                        dgeFreightDataGridView = DirectCast(tabMain.TabPages.Item(tabMain.SelectedIndex).Controls(MSTR_FDGV), FreightDataGridView)
                        dgeFreightDataGridView.ExportFreightData(fldExportDataFileDialog.FileName, strTitle, .chkHeader.Checked)
                        UseWaitCursor = False

                        MsgBox("エクスポートが完了しました。", MsgBoxStyle.Information, Application.ProductName)

                    End If
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Disposing a page removes it from tabMain and raises ControlRemoved, which shows the how-to
    ''' picture when no page remains.
    ''' </summary>
    Private Sub tsbCloseTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCloseTab.Click
        If gblnMono Then
            ' Mono のタブコントロールは、選択中のページを外しても残るページを表示せず、フォーカスのある
            ' ページでは例外になり、ControlRemoved を外した後のページ数で呼ぶ。Windows と同じく先頭に
            ' 残るタブを先に選び、フォーカスをページの外に出してから外す。
            Dim tabClosing As TabPage = tabMain.SelectedTab
            ' Moving the active control to tabMain takes the focus out of the page before it is
            ' disposed.
            ActiveControl = tabMain
            If tabMain.TabCount > 1 Then tabMain.SelectedIndex = If(tabMain.SelectedIndex = 0, 1, 0)
            tabClosing.Dispose()
            ' On this path, ControlRemoved sees the count after removal and shows the picture when
            ' one page is left, so the picture is hidden again while pages remain.
            If tabMain.TabCount > 0 Then pctHowto.Visible = False
        Else
            tabMain.SelectedTab.Dispose()
        End If

        ' With no page left, the commands are disabled and all three pickers reset to -1, and
        ' their handlers then clear the input-setting window and the label list.
        If tabMain.TabPages.Count > 0 Then
            EnabledFormObjects = True
        Else
            EnabledFormObjects = False
            tscRequest.SelectedIndex = -1
            tscForm.SelectedIndex = -1
            tscLabel.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Refuses to print if any row is marked as an error. Otherwise it sends each row with a
    ''' positive print count to the printer, echoes the command to the viewer if it is open, ends
    ''' the job and marks the row as printed.
    ''' </summary>
    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        Dim intCount As Integer
        Dim dgeFreightDataGridView As FreightDataGridView

        Dim strText As String
        Dim strPrinter As String

        Select Case My.Settings.UsePrinterType
            Case App.LabelPrinters.None
                strPrinter = ""
            Case App.LabelPrinters.D5500NE
                strPrinter = "Canon LX-D5500(NE)"
            Case App.LabelPrinters.D5500
                strPrinter = "Canon LX-D5500"
            Case App.LabelPrinters.LX760NE
                strPrinter = "Canon LX 760(NE)"
            Case App.LabelPrinters.LX760
                strPrinter = "Canon LX 760"
            Case App.LabelPrinters.P640LNE
                strPrinter = "CANON P-640L(NE) PRINTER"
            Case App.LabelPrinters.P640L
                strPrinter = "CANON P-640L PRINTER"
            Case Else
                strPrinter = ""
        End Select


        ' The saved printer name is selected first, and nothing is printed when SetOutputPrinter
        ' returns False.
        If Not gobjClApp.SetOutputPrinter(My.Settings.UsePrinterName) Then
            Exit Sub
        End If

        dgeFreightDataGridView = DirectCast(tabMain.TabPages.Item(tabMain.SelectedIndex).Controls(MSTR_FDGV), FreightDataGridView)

        ' All rows are checked before any is printed, so one error row stops the whole batch.
        For intCount = 0 To dgeFreightDataGridView.dgeDataGridViewEx.Rows.Count - 1
            If dgeFreightDataGridView.dgeDataGridViewEx.Rows(intCount).Cells("PrintTarget1").Tag = "0" Then
                MsgBox("エラーデータがあります。" & vbCrLf & "セルの内容を確認してください。", MsgBoxStyle.Information, Application.ProductName)
                Exit Sub
            End If
        Next

        For intCount = 0 To dgeFreightDataGridView.dgeDataGridViewEx.Rows.Count - 1
            strText = ""

            ' Rows whose print value is zero or less are skipped and keep their printed mark.
            If dgeFreightDataGridView.dgeDataGridViewEx.Rows(intCount).Cells("PrintValue1").Value > 0 Then
                strText = dgeFreightDataGridView.PrintLabel(intCount, True)
                gobjClApp.PrintText(strText)

                ' The viewer gets a copy of each command only while it is open and visible.
                If Not mfrmViewer Is Nothing AndAlso mfrmViewer.Visible Then
                    With mfrmViewer.txtCommand
                        .AppendText(strText & vbCrLf & vbCrLf)
                    End With
                End If

                ' PrintEnd is called after each row, not once at the end of the batch.
                gobjClApp.PrintEnd()

                dgeFreightDataGridView.dgeDataGridViewEx.Rows(intCount).Cells("Printed1").Value = My.Resources.Target
            End If
        Next

    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    Private Sub mnuHelpVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpVersion.Click

        My.Forms.frmAbout.ShowDialog()

    End Sub

    ''' <summary>
    ''' Also runs when a favourites menu entry is clicked, through mnuFavorites_DropDownItemClicked.
    ''' </summary>
    Private Sub tscFavorites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscFavorites.SelectedIndexChanged

        Dim intCount As Integer
        ' "ABC / DEF / Label1" splits into the request code, the form code and the label. Each
        ' part is matched in turn against the freshly loaded lists.
        Dim strValue As String() = Split(tscFavorites.Text, MSTR_LABEL_SPLIT)

        ' Mono は選択中の項目を削除したときにも -1 でここを呼ぶ（Windows は呼ばない）。
        If tscFavorites.SelectedIndex < 0 Then Exit Sub

        ' The request item is matched by its leading code, e.g. "ABC" matches "ABC  Name".
        ' Selecting it also moves the form and reloads the labels through the combo handlers.
        For intCount = 0 To tscRequest.Items.Count - 1
            If tscRequest.Items(intCount).Substring(0, Len(strValue(0))) = strValue(0) Then
                tscRequest.SelectedIndex = intCount
                Exit For
            End If
        Next

        ' The form is matched the same way. This matters when the favourite's form differs from
        ' its request.
        For intCount = 0 To tscForm.Items.Count - 1
            If tscForm.Items(intCount).Substring(0, Len(strValue(1))) = strValue(1) Then
                tscForm.SelectedIndex = intCount
                Exit For
            End If
        Next

        ' Labels are compared whole. The list was just reloaded by the form change, and selecting
        ' one opens or selects its tab.
        For intCount = 0 To tscLabel.Items.Count - 1
            If tscLabel.Items(intCount).ToString = strValue(2) Then
                tscLabel.SelectedIndex = intCount
                Exit For
            End If
        Next

        ' This line is reached only with an index of 0 or more, so both assignments enable.
        EnabledFormObjects = (tscFavorites.SelectedIndex >= 0)
        tsbDelete.Enabled = (tscFavorites.SelectedIndex >= 0)
    End Sub

    Private Sub mnuFavoritesForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFavoritesForm.Click

        If Windows.Forms.DialogResult.OK = My.Forms.frmFavorites.ShowDialog() Then
            ' Rebuilds the favourites menu and combo from m_arList. With no argument, no default
            ' entry is auto-selected.
            SetXmlItemData()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the menu entry in step with the toolbar button, because the button is the one that
    ''' EnabledFormObjects sets.
    ''' </summary>
    Private Sub tsbAdd_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAdd.EnabledChanged
        mnuFavoritesAdd.Enabled = tsbAdd.Enabled
    End Sub

    Private Sub tsbDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDelete.EnabledChanged
        mnuFavoritesDelete.Enabled = tsbDelete.Enabled
    End Sub

    ''' <summary>
    ''' Menu items reuse the toolbar handlers. Each menu item's EnabledChanged runs the button's
    ''' handler, which copies the button state back, so a menu item cannot stay in a state different
    ''' from its button.
    ''' </summary>
    Private Sub AddToolStripMenuHandles()
        AddHandler mnuFileImport.Click, AddressOf tsbImport_Click
        AddHandler mnuFileExport.Click, AddressOf tsbExport_Click
        AddHandler mnuFileCoseTab.Click, AddressOf tsbCloseTab_Click
        AddHandler mnuFilePrint.Click, AddressOf tsbPrint_Click

        AddHandler mnuFileImport.EnabledChanged, AddressOf tsbImport_EnabledChanged
        AddHandler mnuFileExport.EnabledChanged, AddressOf tsbExport_EnabledChanged
        AddHandler mnuFileCoseTab.EnabledChanged, AddressOf tsbCloseTab_EnabledChanged
        AddHandler mnuFilePrint.EnabledChanged, AddressOf tsbPrint_EnabledChanged

        AddHandler mnuEditAllClear.Click, AddressOf tsbAllClear_Click
        AddHandler mnuEditAllClear.EnabledChanged, AddressOf tsbAllClear_EnabledChanged

        AddHandler mnuFavoritesAdd.Click, AddressOf tsbAdd_Click
        AddHandler mnuFavoritesDelete.Click, AddressOf tsbDelete_Click
        AddHandler mnuFavoritesAdd.EnabledChanged, AddressOf tsbAdd_EnabledChanged
        AddHandler mnuFavoritesDelete.EnabledChanged, AddressOf tsbDelete_EnabledChanged

    End Sub

    Private Sub tsbImport_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbImport.EnabledChanged
        mnuFileImport.Enabled = tsbImport.Enabled
    End Sub

    Private Sub tsbExport_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExport.EnabledChanged
        mnuFileExport.Enabled = tsbExport.Enabled
    End Sub

    Private Sub tsbCloseTab_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCloseTab.EnabledChanged
        mnuFileCoseTab.Enabled = tsbCloseTab.Enabled
    End Sub

    Private Sub tsbPrint_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrint.EnabledChanged
        mnuFilePrint.Enabled = tsbPrint.Enabled
    End Sub

    ''' <summary>
    ''' Stores the current request, form and label texts as a favourite with default "0". It adds
    ''' the entry to the menu and combo only when the list's Add result is greater than 0.
    ''' </summary>
    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdd.Click

        Dim itmFavorite As New favorite
        Dim intCount As Object
        Dim strTxtItem As String

        '新しくXML classを作る
        '-- アイテムに入れる値をset
        itmFavorite.request = Me.tscRequest.Text
        ' The full "Code  Name" texts are stored, and EditItemData shortens them to codes for
        ' display.
        itmFavorite.form = Me.tscForm.Text
        itmFavorite.label = Me.tscLabel.Text
        itmFavorite.defaultValue = "0"

        '-- itemの追加
        intCount = Me.m_arList.Add(itmFavorite)
        If intCount > 0 Then
            strTxtItem = EditItemData(itmFavorite)
            mnuFavorites.DropDownItems.Add(strTxtItem)
            ' The menu entry is named "FavoritesItem" plus its display text. tsbDelete_Click
            ' removes it by that key, and ClrDropDownItems removes it by that prefix.
            mnuFavorites.DropDownItems(mnuFavorites.DropDownItems.Count - 1).Name = "FavoritesItem" + strTxtItem
            Me.tscFavorites.Items.Add(strTxtItem)
        End If

    End Sub

    ''' <summary>
    ''' Removes the favourite whose display text is selected in the combo, from the list, the menu
    ''' and the combo.
    ''' </summary>
    Private Sub tsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelete.Click

        Dim wk As String
        Dim itmFavorite As favorite

        '選択されてるアイテムの削除
        wk = Me.tscFavorites.Text

        If wk.Trim <> "" Then
            ' DivideItemData gives only the codes for request and form, not the full texts stored
            ' by tsbAdd_Click. RemoveAt receives that rebuilt object.
            itmFavorite = DivideItemData(wk)

            ' delete item from list
            Me.m_arList.RemoveAt(itmFavorite)

            ' delete item from dropdown
            Me.mnuFavorites.DropDownItems.RemoveByKey("FavoritesItem" + wk)

            '区分のlistboxより切り離し
            Me.tscFavorites.Items.Remove(wk)
        End If
    End Sub

    Private Sub tsbAllClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAllClear.Click

    End Sub

    Private Sub tsbAllClear_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAllClear.EnabledChanged
        mnuEditAllClear.Enabled = tsbAllClear.Enabled
    End Sub

    ''' <summary>
    ''' The setter stores the flag, then enables the label commands only when the flag is True and a
    ''' label is selected. E.g. True with label index -1 still leaves every command disabled.
    ''' </summary>
    Friend Property EnabledFormObjects() As Boolean
        Get
            Return mblnEnabledLabelInput
        End Get
        Set(ByVal value As Boolean)
            mblnEnabledLabelInput = value

            Dim bolEnabledObjects As Boolean = mblnEnabledLabelInput And tscLabel.SelectedIndex > -1

            tsbAdd.Enabled = bolEnabledObjects
            tsbDelete.Enabled = bolEnabledObjects
            tsbPrint.Enabled = bolEnabledObjects
            ' The print menu item is also set directly. Its EnabledChanged handler copies the
            ' button state, which already matches.
            mnuFilePrint.Enabled = bolEnabledObjects

            tsbImport.Enabled = bolEnabledObjects
            tsbExport.Enabled = bolEnabledObjects
            tsbCloseTab.Enabled = bolEnabledObjects

            tsbAllClear.Enabled = bolEnabledObjects

        End Set
    End Property

    ''' <summary>
    ''' Shows the options seeded from settings and, on OK, saves them. It applies the folder to
    ''' gobjClApp and pushes the grid options to every open tab.
    ''' </summary>
    Private Sub mnuToolOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolOptions.Click

        Dim frmOptions As New frmOptions

        With frmOptions
            ' A single text box serves whichever printer family is active. The D5500 flag is
            ' checked first, and with neither flag set the folder is saved under the P640L key.
            .txtD5500lbPath.Text = gobjClApp.LBFolder
            .chkFixedForwarder.Checked = My.Settings.FixedForwader
            .chkUpperDestination.Checked = My.Settings.UpperItems
            .chkDefaultPrintValue.Checked = My.Settings.DefaultPrintValue
            .chkEnabledUnknownCarrier.Checked = My.Settings.EnabledUnknownCarrier

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim intCount As Integer
                Dim dgeFreightDataGridView As FreightDataGridView

                If mblnEnabledD5500 Then
                    My.Settings.D5500lbPath = .txtD5500lbPath.Text
                ElseIf mblnEnabledLX760 Then
                    My.Settings.LX760lbPath = .txtD5500lbPath.Text
                Else
                    My.Settings.P640llbPath = .txtD5500lbPath.Text
                End If

                ' Unlike startup, this assignment has no handler around it, so an exception from
                ' the setter leaves this method.
                gobjClApp.LBFolder = .txtD5500lbPath.Text
                My.Settings.FixedForwader = .chkFixedForwarder.Checked
                mnuViewFixedForwarder.Checked = My.Settings.FixedForwader

                My.Settings.UpperItems = .chkUpperDestination.Checked
                My.Settings.DefaultPrintValue = .chkDefaultPrintValue.Checked
                My.Settings.EnabledUnknownCarrier = .chkEnabledUnknownCarrier.Checked

                ' Open grids receive the new options at once, and grids created later read them
                ' from settings in tscLabel_SelectedIndexChanged.
                For intCount = 0 To tabMain.TabPages.Count - 1
                    dgeFreightDataGridView = DirectCast(tabMain.TabPages.Item(intCount).Controls(MSTR_FDGV), FreightDataGridView)
                    dgeFreightDataGridView.UpperItems = My.Settings.UpperItems
                    dgeFreightDataGridView.DefaultPrintValue = My.Settings.DefaultPrintValue
                    dgeFreightDataGridView.EnabledUnknownCarrier = My.Settings.EnabledUnknownCarrier

                Next
            End If
        End With
        ' 閉じたダイアログを破棄する（フォルダー選択とメッセージボックスの後始末、frmFS と同じ）
        frmOptions.Dispose()
    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click
    End Sub

    ''' <summary>
    ''' The development menu appears only while the pointer hovers the menu strip with Ctrl, Shift
    ''' and Alt all held, and it hides again on leave.
    ''' </summary>
    Private Sub mspMain_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mspMain.MouseHover
        With My.Computer.Keyboard
            If .CtrlKeyDown And .ShiftKeyDown And .AltKeyDown Then
                mnuDevelopment.Visible = True
            End If
        End With
    End Sub

    Private Sub mspMain_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mspMain.MouseLeave
        mnuDevelopment.Visible = False
    End Sub

    ''' <summary>
    ''' Reuses a visible console, otherwise shows the My.Forms instance as an owned window.
    ''' </summary>
    Private Sub mnuDevelopmentConsole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDevelopmentConsole.Click

        If mfrmConsole Is Nothing Then
            mfrmConsole = My.Forms.frmConsole
            Me.AddOwnedForm(mfrmConsole)

            mfrmConsole.Show()
        Else
            If mfrmConsole.Visible Then
                mfrmConsole.Activate()
            Else
                mfrmConsole = My.Forms.frmConsole
                Me.AddOwnedForm(mfrmConsole)

                mfrmConsole.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The viewer is the window that tsbPrint_Click echoes printer commands to while it is visible.
    ''' </summary>
    Private Sub mnuDevelopmentViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                            Handles mnuDevelopmentViewer.Click
        If mfrmViewer Is Nothing Then
            mfrmViewer = My.Forms.frmViewer
            Me.AddOwnedForm(mfrmViewer)

            mfrmViewer.Show()
        Else
            If mfrmViewer.Visible Then
                mfrmViewer.Activate()
            Else
                mfrmViewer = My.Forms.frmViewer
                Me.AddOwnedForm(mfrmViewer)

                mfrmViewer.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Serializes the selected form's forwarder, after GetForwarderSetting has filled it, to a .cf5
    ''' XML file named after its code.
    ''' </summary>
    Private Sub mnuDevelopmentExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDevelopmentExport.Click
        Dim objForwarder As CALPSLibrary.Forwarder
        Dim xsXmlSerializerForwarder As System.Xml.Serialization.XmlSerializer
        Dim fldExportData As New SaveFileDialog
        Dim fsFile As System.IO.FileStream

        xsXmlSerializerForwarder = _
            New System.Xml.Serialization.XmlSerializer(GetType(Forwarder))

        ' Forwarders are 1-based like LabelItems. mnuDevelopment_Click enables this item only when
        ' a form is selected.
        objForwarder = gobjClApp.Forwarders.Item(tscForm.SelectedIndex + 1)
        gobjClApp.GetForwarderSetting(objForwarder)

        With fldExportData
            .Title = "フォワーダー設定のエクスポート"
            .FileName = objForwarder.Code & ".cf5"
            .DefaultExt = "cf5"
            .Filter = "フォワーダー設定 ファイル (*.cf5)|*.cf5"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' FileMode.Create replaces an existing file, and the stream is closed only after
                ' Serialize returns.
                fsFile = New System.IO.FileStream(.FileName, System.IO.FileMode.Create)

                xsXmlSerializerForwarder.Serialize(fsFile, objForwarder)
                fsFile.Close()

            End If
        End With
    End Sub

    ''' <summary>
    ''' A page was just added, so TabCount is normally positive and the how-to picture is hidden.
    ''' </summary>
    Private Sub tabMain_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles tabMain.ControlAdded
        If tabMain.TabCount > 0 Then
            pctHowto.Visible = False
        Else
            With pctHowto
                Try
                    .Top = CInt((pnlMain.Height - pctHowto.Height) / 3)
                    .Left = CInt((pnlMain.Width - pctHowto.Width) / 2)
                    .Visible = True
                Catch ex As Exception
                End Try
            End With
        End If
    End Sub

    ''' <summary>
    ''' On Windows this event fires while the removed page is still counted, so more than one page
    ''' means pages remain. Otherwise the picture is shown centred.
    ''' </summary>
    Private Sub tabMain_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles tabMain.ControlRemoved
        If tabMain.TabCount > 1 Then
            pctHowto.Visible = False
        Else
            With pctHowto
                .Visible = True
                Try
                    .Top = CInt((pnlMain.Height - pctHowto.Height) / 3)
                    .Left = CInt((pnlMain.Width - pctHowto.Width) / 2)
                Catch ex As Exception
                End Try
            End With
        End If
    End Sub

    ''' <summary>
    ''' Parses the selected tab's "request / form / label" text and selects the matching combo
    ''' entries. This reloads the label list and the settings for that tab.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged

        Dim intCount As Integer
        Dim strSelectedTab As String()
        Dim strRequest As String
        Dim strForm As String
        Dim strLabel As String

        ' SelectedTab is Nothing while the last page is being removed.
        If tabMain.SelectedTab Is Nothing Then
            Exit Sub
        End If

        ' Tabs made by tscLabel_SelectedIndexChanged always have three parts. Text with fewer than
        ' two "/" would leave index 1 or 2 missing.
        strSelectedTab = tabMain.SelectedTab.Text.Split("/")
        strRequest = strSelectedTab(0).Trim
        strForm = strSelectedTab(1).Trim
        strLabel = strSelectedTab(2).Trim

        ' "ABC" & "*" matches "ABC  Name". The first match wins, and selecting it also aligns the
        ' form picker.
        For intCount = 0 To tscRequest.Items.Count - 1
            If tscRequest.Items(intCount).ToString Like strRequest & "*" Then
                tscRequest.SelectedIndex = intCount
                Exit For
            End If
        Next

        For intCount = 0 To tscForm.Items.Count - 1
            If tscForm.Items(intCount).ToString Like strForm & "*" Then
                tscForm.SelectedIndex = intCount
                Exit For
            End If
        Next

        ' Selecting the label reruns tscLabel_SelectedIndexChanged, which reselects this tab and
        ' reuses its existing grid.
        For intCount = 0 To tscLabel.Items.Count - 1
            If tscLabel.Items(intCount).ToString = strLabel Then
                tscLabel.SelectedIndex = intCount
                Exit For
            End If
        Next

        ' The first control on a page is the grid that was placed there.
        If tabMain.SelectedTab.Controls.Count > 0 Then
            tabMain.SelectedTab.Controls(0).Focus()
        End If
    End Sub

    Private Sub mnuFormatFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFormatFont.Click

        Dim frmFontDialog As New frmFont

        ' The dialog shown is the My.Forms default instance. It saves to settings, which are then
        ' applied to the tool strips, the tabs and every grid.
        If My.Forms.frmFont.ShowDialog() = DialogResult.OK Then

            tspMain.Font = My.Settings.ToolStripFont
            tspCommand.Font = My.Settings.ToolStripFont
            tscRequest.Font = My.Settings.ToolStripFont
            tscForm.Font = My.Settings.ToolStripFont
            tscLabel.Font = My.Settings.ToolStripFont
            tscFavorites.Font = My.Settings.ToolStripFont

            tspMain.ForeColor = My.Settings.ToolStripForeColor
            tspCommand.ForeColor = My.Settings.ToolStripForeColor
            tscRequest.ForeColor = My.Settings.ToolStripForeColor
            tscForm.ForeColor = My.Settings.ToolStripForeColor
            tscLabel.ForeColor = My.Settings.ToolStripForeColor
            tscFavorites.ForeColor = My.Settings.ToolStripForeColor

            tabMain.Font = My.Settings.TabFont

            Dim intCount As Integer
            Dim dgeFreightDataGridView As FreightDataGridView

            For intCount = 0 To tabMain.TabPages.Count - 1
                dgeFreightDataGridView = DirectCast(tabMain.TabPages.Item(intCount).Controls(MSTR_FDGV), FreightDataGridView)

                dgeFreightDataGridView.FreightDataFont = My.Settings.FreightDataFont
                dgeFreightDataGridView.ForeColor = My.Settings.FreightDataForeColor

                dgeFreightDataGridView.dgeDataGridViewEx.Refresh()
            Next

        End If

    End Sub

    Private Sub mnuFormatColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFormatColor.Click

        Dim frmColor As New frmColor

        If frmColor.ShowDialog() = DialogResult.OK Then
            Dim intCount As Integer
            Dim dgeFreightDataGridView As FreightDataGridView

            For intCount = 0 To tabMain.TabPages.Count - 1
                dgeFreightDataGridView = DirectCast(tabMain.TabPages.Item(intCount).Controls(MSTR_FDGV), FreightDataGridView)

                ' Only the body background colour from settings is pushed to each open grid.
                dgeFreightDataGridView.CellBackColor = My.Settings.ColorBody

                dgeFreightDataGridView.dgeDataGridViewEx.Refresh()
            Next

        End If
    End Sub

    ''' <summary>
    ''' Reselects the output printer from the detected list, with no blank entry. The choice is
    ''' saved for tsbPrint_Click and for the next start.
    ''' </summary>
    Private Sub mnuFilePrinter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePrinter.Click

        Dim frmPrinter As New frmPrinter

        With frmPrinter
            SetOutputPrinterList(frmPrinter)

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                gobjClApp.Printer = CType(.PrinterType, App.LabelPrinters)
                My.Settings.UsePrinterName = .PrinterName
                My.Settings.UsePrinterType = .PrinterType

            End If
        End With
    End Sub

    Private Sub mnuDevelopment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDevelopment.Click
        mnuDevelopmentExport.Enabled = (tscForm.SelectedIndex >= 0)
    End Sub

    ''' <summary>
    ''' Runs the forwarder import tool against the shared gobjClApp and reports the result. The
    ''' forwarder pickers are built only at load, so a restart is requested after success.
    ''' </summary>
    Private Sub mnuToolForwarder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolForwarder.Click
        Dim frmFS As New ForwarderSetup.frmForwarderSetup
        Dim objCalApp As New CALPSLibrary.App

        With frmFS
            .ClApp = gobjClApp
            .StartMode = ForwarderSetup.frmForwarderSetup.EnumStartMode.ImportMode

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Select Case .Result
                    Case ForwarderSetup.frmForwarderSetup.EnumForwarderSetupResult.Success
                        MsgBox(.Forwarder.Code & " : " & _
                               objCalApp.KanaNarrowToKanaWide(.Forwarder.Name) & " を追加しました。", MsgBoxStyle.Information, Application.ProductName)

                        ' A newly added forwarder needs a restart, because SetForwarderList runs
                        ' only during frmMain_Load.
                        MsgBox(.Forwarder.Code & " : " & _
                               objCalApp.KanaNarrowToKanaWide(.Forwarder.Name) & " を使用するには " & _
                               Application.ProductName & " を再起動してください。", MsgBoxStyle.Information, Application.ProductName)

                    Case ForwarderSetup.frmForwarderSetup.EnumForwarderSetupResult.ErrConnect
                        MsgBox(.Forwarder.Code & " : " & _
                               objCalApp.KanaNarrowToKanaWide(.Forwarder.Name) & " の追加に失敗しました。", MsgBoxStyle.Information, Application.ProductName)

                    Case ForwarderSetup.frmForwarderSetup.EnumForwarderSetupResult.Cancel
                        '-- 操作はありません。
                End Select
            End If
        End With
        ' 閉じたダイアログを破棄する（Mono では、ダイアログが出したメッセージボックスの後始末が
        ' 破棄されないダイアログのファイナライザーで例外になり、プログラムが落ちる）
        frmFS.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the carrier import tool the same way and reports it by two-letter and three-digit code.
    ''' No restart is requested here.
    ''' </summary>
    Private Sub mnuToolCarrier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolCarrier.Click
        Dim frmCS As New CarrierSetup.frmCarrierSetup
        Dim objCalApp As New CALPSLibrary.App

        With frmCS
            .ClApp = gobjClApp
            .StartMode = CarrierSetup.frmCarrierSetup.EnumStartMode.ImportMode

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Select Case .Result
                    Case CarrierSetup.frmCarrierSetup.EnumCarrierSetupResult.Success
                        MsgBox(.Carrier.TwoLetter & "-" & .Carrier.ThreeCode & " : " & _
                               objCalApp.KanaNarrowToKanaWide(.Carrier.Name) & " を追加しました。", MsgBoxStyle.Information, Application.ProductName)

                    Case CarrierSetup.frmCarrierSetup.EnumCarrierSetupResult.ErrConnect
                        MsgBox(.Carrier.TwoLetter & "-" & .Carrier.ThreeCode & " : " & _
                               objCalApp.KanaNarrowToKanaWide(.Carrier.Name) & " の追加に失敗しました。", MsgBoxStyle.Information, Application.ProductName)

                    Case CarrierSetup.frmCarrierSetup.EnumCarrierSetupResult.Cancel
                        '-- 操作はありません。
                End Select
            End If
        End With
        ' The closed dialog is disposed, as for the forwarder tool.
        frmCS.Dispose()
    End Sub

    Private Sub mnuFavorites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFavorites.Click
    End Sub

    ''' <summary>
    ''' The entry clicked is selected in the combo by its text, which raises
    ''' tscFavorites_SelectedIndexChanged. Menu entries without a matching combo text give -1 and do
    ''' nothing.
    ''' </summary>
    Private Sub mnuFavorites_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
                                                    Handles mnuFavorites.DropDownItemClicked
        Dim tsmItem As ToolStripItem
        Dim strText As String
        Dim intIndex As Integer

        tsmItem = e.ClickedItem

        strText = tsmItem.Text

        intIndex = tscFavorites.Items.IndexOf(strText)
        If intIndex > -1 Then
            tscFavorites.SelectedIndex = intIndex
        End If

    End Sub

    ''' <summary>
    ''' Reads Favorites.xml from the executable's folder into stXml, then adds each entry as "ABC /
    ''' DEF / Label1" to the menu and the combo.
    ''' </summary>
    Public Sub GetXmlData()
        Dim intCount As Integer
        Dim intStart As Integer
        Dim strParent As String = ""

        Dim xmldoc As New Xml.XmlDocument
        Dim nodChild As System.Xml.XmlNode

        Dim elmItem As System.Xml.XmlElement
        Dim strXmlPath As String
        Dim intIndex As Integer
        Dim strTitle As String

        strXmlPath = _
        Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)
        strXmlPath = strXmlPath & "\Favorites.xml"
        ' With no resolver, loading does not fetch external DTDs or entities.
        xmldoc.XmlResolver = Nothing
        Try
            xmldoc.Load(strXmlPath)
        Catch ex As Exception
            ' A missing or unreadable file adds no favourites.
            Exit Sub
        End Try

        intIndex = 0
        ' The array is sized to the child node count, then filled in document order.
        intStart = xmldoc.Item("favorites").ChildNodes.Count - 1
        ReDim stXml(0 To intStart)
        For Each elmItem In xmldoc.Item("favorites")

            stXml(intIndex).Seq = elmItem.GetAttribute("seq")
            strParent = elmItem.Name

            For intCount = 0 To elmItem.ChildNodes.Count - 1
                nodChild = elmItem.ChildNodes.Item(intCount)
                With nodChild
                    If .Name = "request" Then stXml(intIndex).Request = .InnerText
                    If .Name = "form" Then stXml(intIndex).Form = .InnerText
                    If .Name = "label" Then stXml(intIndex).Label = .InnerText
                    If .Name = "default" Then stXml(intIndex).DefaultValue = .InnerText
                End With
            Next
            intIndex = intIndex + 1
        Next

        ' Request and form are cut to their first three characters, so both must be at least three
        ' characters long.
        For intCount = 0 To stXml.Length - 1
            strTitle = stXml(intCount).Request.Substring(0, 3) & MSTR_LABEL_SPLIT
            strTitle = strTitle & stXml(intCount).Form.Substring(0, 3) & MSTR_LABEL_SPLIT
            strTitle = strTitle & stXml(intCount).Label
            Me.mnuFavorites.DropDownItems.Add(strTitle)
            ' These entries are named "ADD_ITEM" plus a three-digit number, e.g. "ADD_ITEM007".
            ' Such names do not start with "FavoritesItem", so ClrDropDownItems leaves them in
            ' place.
            Me.mnuFavorites.DropDownItems(Me.mnuFavorites.DropDownItems.Count - 1).Name = "ADD_ITEM" + intCount.ToString("000")
            Me.tscFavorites.Items.Add(strTitle)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the favourites menu and combo from m_arList. With opAuto set, it returns the index
    ''' of the first favourite whose default is "1", or 0 when none is.
    ''' </summary>
    Private Function SetXmlItemData(Optional ByVal opAuto As String = "") As Integer
        Dim strTxtItem As String
        Dim intSelect As Integer = -1

        ClrDropDownItems()
        Me.tscFavorites.Items.Clear()

        For Each itmFavorite As favorite In Me.m_arList.List

            strTxtItem = EditItemData(itmFavorite)
            Me.mnuFavorites.DropDownItems.Add(strTxtItem)
            Me.mnuFavorites.DropDownItems(Me.mnuFavorites.DropDownItems.Count - 1).Name = "FavoritesItem" + strTxtItem
            Me.tscFavorites.Items.Add(strTxtItem)

            ' Each default entry is selected as it is added, so the combo ends on the last one,
            ' while the return value keeps the first. E.g. defaults at 1 and 3 leave the combo at
            ' 3 and return 1.
            If opAuto <> "" Then
                If itmFavorite.defaultValue = "1" Then
                    Me.tscFavorites.SelectedIndex = Me.tscFavorites.Items.Count - 1
                    If intSelect = -1 Then
                        intSelect = Me.tscFavorites.Items.Count - 1
                    End If
                End If
            End If
        Next

        If intSelect = -1 Then
            Return 0
        Else
            Return intSelect
        End If
    End Function


    ''' <summary>
    ''' Builds the display text, e.g. "ABC  Name", "DEF  Name" and "Label1" give "ABC / DEF /
    ''' Label1". Request and form need at least three characters.
    ''' </summary>
    Private Function EditItemData(ByVal item As favorite) As String
        Dim strText As String = ""

        strText = strText & item.request.Substring(0, 3) & MSTR_LABEL_SPLIT
        strText = strText & item.form.Substring(0, 3) & MSTR_LABEL_SPLIT
        strText = strText & item.label

        Return strText
    End Function

    ''' <summary>
    ''' Reverses EditItemData by splitting on "/" and trimming, so request and form hold only their
    ''' three-character codes.
    ''' </summary>
    Private Function DivideItemData(ByVal item As String) As favorite
        Dim itmFavorite As New favorite
        Dim itmWork() As String

        itmWork = item.Split("/")
        itmFavorite.request = itmWork(0).Trim
        itmFavorite.form = itmWork(1).Trim
        itmFavorite.label = itmWork(2).Trim

        Return itmFavorite
    End Function

    Private Sub ClrDropDownItems()
        Dim intCounter As Integer

        intCounter = 0

        Do While True
            If Me.mnuFavorites.DropDownItems.Count <= intCounter Then
                Exit Do
            End If
            ' The length test keeps Substring(0, 13) in range.
            If Me.mnuFavorites.DropDownItems(intCounter).Name.Length > 12 Then
                If Me.mnuFavorites.DropDownItems(intCounter).Name.Substring(0, 13) = "FavoritesItem" Then
                    ' After a removal the next item moves into the same index, so the counter
                    ' advances only when nothing was removed.
                    Me.mnuFavorites.DropDownItems.RemoveAt(intCounter)
                Else
                    intCounter = intCounter + 1
                End If
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Re-centres the how-to picture on resize only while it is visible, using the same
    ''' one-third-down, half-across rule.
    ''' </summary>
    Private Sub pnlMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlMain.Resize
        With pctHowto
            Try
                If .Visible Then
                    .Top = CInt((pnlMain.Height - pctHowto.Height) / 3)
                    .Left = CInt((pnlMain.Width - pctHowto.Width) / 2)
                End If
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Adds every printer found by CheckEnvironment to the dialog and preselects the one whose name
    ''' matches the saved printer, with its type.
    ''' </summary>
    Private Sub SetOutputPrinterList(ByVal TargetForm As frmPrinter)
        Dim intCount As Integer

        With TargetForm
            For intCount = 0 To gobjPrinterInfo.Length - 1
                .cmbPrinter.Items.Add(gobjPrinterInfo(intCount).PrinterName)

                If gobjPrinterInfo(intCount).PrinterName = My.Settings.UsePrinterName Then
                    .PrinterName = gobjPrinterInfo(intCount).PrinterName
                    .PrinterType = CInt(gobjPrinterInfo(intCount).PrinterType)
                End If
            Next
        End With
    End Sub
End Class
