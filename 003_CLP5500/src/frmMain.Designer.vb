<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tscMain = New System.Windows.Forms.ToolStripContainer
        Me.stsBottom = New System.Windows.Forms.StatusStrip
        Me.stlLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stlPrinterMode = New System.Windows.Forms.ToolStripStatusLabel
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pctHowto = New System.Windows.Forms.PictureBox
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.mspMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileImport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileExport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileCoseTab = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrinter = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditAllClear = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewInputSetting = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewFixedForwarder = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLabel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLabelRequest = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLabelForm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLabelLabel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFavoritesAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFavoritesDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFavoritesForm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFavoritesSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatFont = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatColor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTool = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolCarrier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolForwarder = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuToolOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDevelopment = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDevelopmentConsole = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDevelopmentViewer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDevelopmentSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDevelopmentExport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.tspCommand = New System.Windows.Forms.ToolStrip
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton
        Me.tssCommand1 = New System.Windows.Forms.ToolStripSeparator
        Me.tslFavorites = New System.Windows.Forms.ToolStripLabel
        Me.tscFavorites = New System.Windows.Forms.ToolStripComboBox
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tssCommand2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbImport = New System.Windows.Forms.ToolStripButton
        Me.tsbExport = New System.Windows.Forms.ToolStripButton
        Me.tssCommand3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbCloseTab = New System.Windows.Forms.ToolStripButton
        Me.tsbAllClear = New System.Windows.Forms.ToolStripButton
        Me.tspMain = New System.Windows.Forms.ToolStrip
        Me.tslRequest = New System.Windows.Forms.ToolStripLabel
        Me.tscRequest = New System.Windows.Forms.ToolStripComboBox
        Me.tslForm = New System.Windows.Forms.ToolStripLabel
        Me.tscForm = New System.Windows.Forms.ToolStripComboBox
        Me.tslLabel = New System.Windows.Forms.ToolStripLabel
        Me.tscLabel = New System.Windows.Forms.ToolStripComboBox
        Me.tscMain.BottomToolStripPanel.SuspendLayout()
        Me.tscMain.ContentPanel.SuspendLayout()
        Me.tscMain.TopToolStripPanel.SuspendLayout()
        Me.tscMain.SuspendLayout()
        Me.stsBottom.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.pctHowto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mspMain.SuspendLayout()
        Me.tspCommand.SuspendLayout()
        Me.tspMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tscMain
        '
        '
        'tscMain.BottomToolStripPanel
        '
        Me.tscMain.BottomToolStripPanel.Controls.Add(Me.stsBottom)
        Me.tscMain.BottomToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tscMain.ContentPanel
        '
        Me.tscMain.ContentPanel.AutoScroll = True
        Me.tscMain.ContentPanel.Controls.Add(Me.pnlMain)
        Me.tscMain.ContentPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tscMain.ContentPanel.Size = New System.Drawing.Size(1185, 646)
        Me.tscMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tscMain.LeftToolStripPanelVisible = False
        Me.tscMain.Location = New System.Drawing.Point(0, 0)
        Me.tscMain.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tscMain.Name = "tscMain"
        Me.tscMain.RightToolStripPanelVisible = False
        Me.tscMain.Size = New System.Drawing.Size(1185, 742)
        Me.tscMain.TabIndex = 5
        Me.tscMain.Text = "ToolStripContainer1"
        '
        'tscMain.TopToolStripPanel
        '
        Me.tscMain.TopToolStripPanel.Controls.Add(Me.mspMain)
        Me.tscMain.TopToolStripPanel.Controls.Add(Me.tspCommand)
        Me.tscMain.TopToolStripPanel.Controls.Add(Me.tspMain)
        Me.tscMain.TopToolStripPanel.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tscMain.TopToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'stsBottom
        '
        Me.stsBottom.Dock = System.Windows.Forms.DockStyle.None
        Me.stsBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stlLabel1, Me.stlPrinterMode})
        Me.stsBottom.Location = New System.Drawing.Point(0, 0)
        Me.stsBottom.Name = "stsBottom"
        Me.stsBottom.Size = New System.Drawing.Size(1185, 22)
        Me.stsBottom.TabIndex = 0
        '
        'stlLabel1
        '
        Me.stlLabel1.Image = Global.CLP5500.My.Resources.Resources.eventlogInfo
        Me.stlLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stlLabel1.Name = "stlLabel1"
        Me.stlLabel1.Size = New System.Drawing.Size(1166, 17)
        Me.stlLabel1.Spring = True
        Me.stlLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stlPrinterMode
        '
        Me.stlPrinterMode.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stlPrinterMode.Name = "stlPrinterMode"
        Me.stlPrinterMode.Size = New System.Drawing.Size(4, 17)
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMain.Controls.Add(Me.pctHowto)
        Me.pnlMain.Controls.Add(Me.tabMain)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1185, 646)
        Me.pnlMain.TabIndex = 7
        '
        'pctHowto
        '
        Me.pctHowto.Image = Global.CLP5500.My.Resources.Resources.Howto
        Me.pctHowto.Location = New System.Drawing.Point(0, 0)
        Me.pctHowto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pctHowto.Name = "pctHowto"
        Me.pctHowto.Size = New System.Drawing.Size(454, 114)
        Me.pctHowto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctHowto.TabIndex = 3
        Me.pctHowto.TabStop = False
        Me.pctHowto.Visible = False
        '
        'tabMain
        '
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabMain.Multiline = True
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(1185, 646)
        Me.tabMain.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tabMain.TabIndex = 2
        '
        'mspMain
        '
        Me.mspMain.Dock = System.Windows.Forms.DockStyle.None
        Me.mspMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuLabel, Me.mnuFavorites, Me.mnuFormat, Me.mnuTool, Me.mnuDevelopment, Me.mnuHelp})
        Me.mspMain.Location = New System.Drawing.Point(0, 0)
        Me.mspMain.Name = "mspMain"
        Me.mspMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.mspMain.Size = New System.Drawing.Size(1185, 24)
        Me.mspMain.TabIndex = 0
        Me.mspMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileImport, Me.mnuFileExport, Me.mnuFileSeparator1, Me.mnuFileCoseTab, Me.mnuFileSeparator2, Me.mnuFilePrinter, Me.mnuFilePrint, Me.mnuFileSeparator3, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(66, 20)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileImport
        '
        Me.mnuFileImport.Image = CType(resources.GetObject("mnuFileImport.Image"), System.Drawing.Image)
        Me.mnuFileImport.Name = "mnuFileImport"
        Me.mnuFileImport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuFileImport.Size = New System.Drawing.Size(189, 22)
        Me.mnuFileImport.Text = "インポート(&I)..."
        '
        'mnuFileExport
        '
        Me.mnuFileExport.Name = "mnuFileExport"
        Me.mnuFileExport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnuFileExport.Size = New System.Drawing.Size(189, 22)
        Me.mnuFileExport.Text = "エクスポート(&E)..."
        '
        'mnuFileSeparator1
        '
        Me.mnuFileSeparator1.Name = "mnuFileSeparator1"
        Me.mnuFileSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'mnuFileCoseTab
        '
        Me.mnuFileCoseTab.Image = CType(resources.GetObject("mnuFileCoseTab.Image"), System.Drawing.Image)
        Me.mnuFileCoseTab.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.mnuFileCoseTab.Name = "mnuFileCoseTab"
        Me.mnuFileCoseTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuFileCoseTab.Size = New System.Drawing.Size(189, 22)
        Me.mnuFileCoseTab.Text = "タブを閉じる(&D)"
        '
        'mnuFileSeparator2
        '
        Me.mnuFileSeparator2.Name = "mnuFileSeparator2"
        Me.mnuFileSeparator2.Size = New System.Drawing.Size(186, 6)
        '
        'mnuFilePrinter
        '
        Me.mnuFilePrinter.Name = "mnuFilePrinter"
        Me.mnuFilePrinter.Size = New System.Drawing.Size(189, 22)
        Me.mnuFilePrinter.Text = "プリンターの選択(&O)..."
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Image = CType(resources.GetObject("mnuFilePrint.Image"), System.Drawing.Image)
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeyDisplayString = ""
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(189, 22)
        Me.mnuFilePrint.Text = "ラベル発行(&P)"
        '
        'mnuFileSeparator3
        '
        Me.mnuFileSeparator3.Name = "mnuFileSeparator3"
        Me.mnuFileSeparator3.Size = New System.Drawing.Size(186, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(189, 22)
        Me.mnuFileExit.Text = "終了(&X)"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditSeparator1, Me.mnuEditAllClear})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(57, 20)
        Me.mnuEdit.Text = "編集(&E)"
        Me.mnuEdit.Visible = False
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Image = CType(resources.GetObject("mnuEditCut.Image"), System.Drawing.Image)
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(170, 22)
        Me.mnuEditCut.Text = "切り取り(&T)"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Image = CType(resources.GetObject("mnuEditCopy.Image"), System.Drawing.Image)
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(170, 22)
        Me.mnuEditCopy.Text = "コピー(&C)"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Image = CType(resources.GetObject("mnuEditPaste.Image"), System.Drawing.Image)
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(170, 22)
        Me.mnuEditPaste.Text = "貼り付け(&P)"
        '
        'mnuEditSeparator1
        '
        Me.mnuEditSeparator1.Name = "mnuEditSeparator1"
        Me.mnuEditSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'mnuEditAllClear
        '
        Me.mnuEditAllClear.Name = "mnuEditAllClear"
        Me.mnuEditAllClear.Size = New System.Drawing.Size(170, 22)
        Me.mnuEditAllClear.Text = "全データクリア(&A)..."
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewInputSetting, Me.mnuViewSeparator1, Me.mnuViewFixedForwarder})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(58, 20)
        Me.mnuView.Text = "表示(&V)"
        '
        'mnuViewInputSetting
        '
        Me.mnuViewInputSetting.Name = "mnuViewInputSetting"
        Me.mnuViewInputSetting.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuViewInputSetting.Size = New System.Drawing.Size(197, 22)
        Me.mnuViewInputSetting.Text = "入力設定参照(&I)"
        '
        'mnuViewSeparator1
        '
        Me.mnuViewSeparator1.Name = "mnuViewSeparator1"
        Me.mnuViewSeparator1.Size = New System.Drawing.Size(194, 6)
        '
        'mnuViewFixedForwarder
        '
        Me.mnuViewFixedForwarder.Name = "mnuViewFixedForwarder"
        Me.mnuViewFixedForwarder.Size = New System.Drawing.Size(197, 22)
        Me.mnuViewFixedForwarder.Text = "フォワーダーを固定(&F)"
        '
        'mnuLabel
        '
        Me.mnuLabel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLabelRequest, Me.mnuLabelForm, Me.mnuLabelLabel})
        Me.mnuLabel.Name = "mnuLabel"
        Me.mnuLabel.Size = New System.Drawing.Size(61, 20)
        Me.mnuLabel.Text = "ラベル(&L)"
        '
        'mnuLabelRequest
        '
        Me.mnuLabelRequest.Name = "mnuLabelRequest"
        Me.mnuLabelRequest.Size = New System.Drawing.Size(141, 22)
        Me.mnuLabelRequest.Text = "依頼元(&R)"
        '
        'mnuLabelForm
        '
        Me.mnuLabelForm.Name = "mnuLabelForm"
        Me.mnuLabelForm.Size = New System.Drawing.Size(141, 22)
        Me.mnuLabelForm.Text = "フォーム(&F)"
        '
        'mnuLabelLabel
        '
        Me.mnuLabelLabel.Name = "mnuLabelLabel"
        Me.mnuLabelLabel.Size = New System.Drawing.Size(141, 22)
        Me.mnuLabelLabel.Text = "ラベル種類(&K)"
        '
        'mnuFavorites
        '
        Me.mnuFavorites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFavoritesAdd, Me.mnuFavoritesDelete, Me.mnuFavoritesForm, Me.mnuFavoritesSeparator1})
        Me.mnuFavorites.Name = "mnuFavorites"
        Me.mnuFavorites.Size = New System.Drawing.Size(95, 20)
        Me.mnuFavorites.Text = "よく使う項目(&A)"
        '
        'mnuFavoritesAdd
        '
        Me.mnuFavoritesAdd.Enabled = False
        Me.mnuFavoritesAdd.Image = CType(resources.GetObject("mnuFavoritesAdd.Image"), System.Drawing.Image)
        Me.mnuFavoritesAdd.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.mnuFavoritesAdd.Name = "mnuFavoritesAdd"
        Me.mnuFavoritesAdd.Size = New System.Drawing.Size(194, 22)
        Me.mnuFavoritesAdd.Text = "よく使う項目に追加(&A)"
        '
        'mnuFavoritesDelete
        '
        Me.mnuFavoritesDelete.Enabled = False
        Me.mnuFavoritesDelete.Image = CType(resources.GetObject("mnuFavoritesDelete.Image"), System.Drawing.Image)
        Me.mnuFavoritesDelete.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.mnuFavoritesDelete.Name = "mnuFavoritesDelete"
        Me.mnuFavoritesDelete.Size = New System.Drawing.Size(194, 22)
        Me.mnuFavoritesDelete.Text = "よく使う項目から削除(&D)"
        '
        'mnuFavoritesForm
        '
        Me.mnuFavoritesForm.Name = "mnuFavoritesForm"
        Me.mnuFavoritesForm.Size = New System.Drawing.Size(194, 22)
        Me.mnuFavoritesForm.Text = "よく使う項目の整理(&O)..."
        '
        'mnuFavoritesSeparator1
        '
        Me.mnuFavoritesSeparator1.Name = "mnuFavoritesSeparator1"
        Me.mnuFavoritesSeparator1.Size = New System.Drawing.Size(191, 6)
        '
        'mnuFormat
        '
        Me.mnuFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormatFont, Me.mnuFormatColor})
        Me.mnuFormat.Name = "mnuFormat"
        Me.mnuFormat.Size = New System.Drawing.Size(60, 20)
        Me.mnuFormat.Text = "書式(&O)"
        '
        'mnuFormatFont
        '
        Me.mnuFormatFont.Name = "mnuFormatFont"
        Me.mnuFormatFont.Size = New System.Drawing.Size(130, 22)
        Me.mnuFormatFont.Text = "フォント(&F)..."
        '
        'mnuFormatColor
        '
        Me.mnuFormatColor.Name = "mnuFormatColor"
        Me.mnuFormatColor.Size = New System.Drawing.Size(130, 22)
        Me.mnuFormatColor.Text = "色(&C)..."
        '
        'mnuTool
        '
        Me.mnuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolCarrier, Me.mnuToolForwarder, Me.mnuToolSeparator1, Me.mnuToolOptions})
        Me.mnuTool.Name = "mnuTool"
        Me.mnuTool.Size = New System.Drawing.Size(60, 20)
        Me.mnuTool.Text = "ツール(&T)"
        '
        'mnuToolCarrier
        '
        Me.mnuToolCarrier.Name = "mnuToolCarrier"
        Me.mnuToolCarrier.Size = New System.Drawing.Size(223, 22)
        Me.mnuToolCarrier.Text = "キャリア設定の取り込み(&C)..."
        '
        'mnuToolForwarder
        '
        Me.mnuToolForwarder.Name = "mnuToolForwarder"
        Me.mnuToolForwarder.Size = New System.Drawing.Size(223, 22)
        Me.mnuToolForwarder.Text = "フォワーダー設定の取り込み(&F)..."
        '
        'mnuToolSeparator1
        '
        Me.mnuToolSeparator1.Name = "mnuToolSeparator1"
        Me.mnuToolSeparator1.Size = New System.Drawing.Size(220, 6)
        '
        'mnuToolOptions
        '
        Me.mnuToolOptions.Name = "mnuToolOptions"
        Me.mnuToolOptions.Size = New System.Drawing.Size(223, 22)
        Me.mnuToolOptions.Text = "オプション(&O)..."
        '
        'mnuDevelopment
        '
        Me.mnuDevelopment.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDevelopmentConsole, Me.mnuDevelopmentViewer, Me.mnuDevelopmentSeparator1, Me.mnuDevelopmentExport})
        Me.mnuDevelopment.Name = "mnuDevelopment"
        Me.mnuDevelopment.Size = New System.Drawing.Size(59, 20)
        Me.mnuDevelopment.Text = "開発(&D)"
        Me.mnuDevelopment.Visible = False
        '
        'mnuDevelopmentConsole
        '
        Me.mnuDevelopmentConsole.Name = "mnuDevelopmentConsole"
        Me.mnuDevelopmentConsole.Size = New System.Drawing.Size(233, 22)
        Me.mnuDevelopmentConsole.Text = "コマンドコンソール(&C)"
        '
        'mnuDevelopmentViewer
        '
        Me.mnuDevelopmentViewer.Name = "mnuDevelopmentViewer"
        Me.mnuDevelopmentViewer.Size = New System.Drawing.Size(233, 22)
        Me.mnuDevelopmentViewer.Text = "コマンドビューアー(&V)"
        '
        'mnuDevelopmentSeparator1
        '
        Me.mnuDevelopmentSeparator1.Name = "mnuDevelopmentSeparator1"
        Me.mnuDevelopmentSeparator1.Size = New System.Drawing.Size(230, 6)
        '
        'mnuDevelopmentExport
        '
        Me.mnuDevelopmentExport.Name = "mnuDevelopmentExport"
        Me.mnuDevelopmentExport.Size = New System.Drawing.Size(233, 22)
        Me.mnuDevelopmentExport.Text = "フォワーダー定義のエクスポート(&E)..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpVersion})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(65, 20)
        Me.mnuHelp.Text = "ヘルプ(&H)"
        '
        'mnuHelpVersion
        '
        Me.mnuHelpVersion.Name = "mnuHelpVersion"
        Me.mnuHelpVersion.Size = New System.Drawing.Size(158, 22)
        Me.mnuHelpVersion.Text = "バージョン情報(&A)"
        '
        'tspCommand
        '
        Me.tspCommand.Dock = System.Windows.Forms.DockStyle.None
        Me.tspCommand.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspCommand.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrint, Me.tssCommand1, Me.tslFavorites, Me.tscFavorites, Me.tsbAdd, Me.tsbDelete, Me.tssCommand2, Me.tsbImport, Me.tsbExport, Me.tssCommand3, Me.tsbCloseTab, Me.tsbAllClear})
        Me.tspCommand.Location = New System.Drawing.Point(3, 24)
        Me.tspCommand.Name = "tspCommand"
        Me.tspCommand.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tspCommand.Size = New System.Drawing.Size(709, 25)
        Me.tspCommand.TabIndex = 2
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(79, 22)
        Me.tsbPrint.Text = "ラベル発行"
        '
        'tssCommand1
        '
        Me.tssCommand1.Name = "tssCommand1"
        Me.tssCommand1.Size = New System.Drawing.Size(6, 25)
        '
        'tslFavorites
        '
        Me.tslFavorites.Name = "tslFavorites"
        Me.tslFavorites.Size = New System.Drawing.Size(86, 22)
        Me.tslFavorites.Text = "よく使う項目(&A):"
        '
        'tscFavorites
        '
        Me.tscFavorites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscFavorites.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tscFavorites.MaxDropDownItems = 20
        Me.tscFavorites.Name = "tscFavorites"
        Me.tscFavorites.Size = New System.Drawing.Size(300, 25)
        Me.tscFavorites.ToolTipText = "よく使用するラベル種類の一覧を表示します"
        '
        'tsbAdd
        '
        Me.tsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAdd.Image = CType(resources.GetObject("tsbAdd.Image"), System.Drawing.Image)
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(23, 22)
        Me.tsbAdd.ToolTipText = "表示されている入力形式をよく使う項目に追加します"
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(23, 22)
        Me.tsbDelete.ToolTipText = "この入力形式をよく使う項目から削除します"
        '
        'tssCommand2
        '
        Me.tssCommand2.Name = "tssCommand2"
        Me.tssCommand2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbImport
        '
        Me.tsbImport.Image = CType(resources.GetObject("tsbImport.Image"), System.Drawing.Image)
        Me.tsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Size = New System.Drawing.Size(91, 22)
        Me.tsbImport.Text = "インポート(&I)..."
        '
        'tsbExport
        '
        Me.tsbExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbExport.Image = CType(resources.GetObject("tsbExport.Image"), System.Drawing.Image)
        Me.tsbExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExport.Name = "tsbExport"
        Me.tsbExport.Size = New System.Drawing.Size(88, 22)
        Me.tsbExport.Text = "エクスポート(&P)..."
        Me.tsbExport.Visible = False
        '
        'tssCommand3
        '
        Me.tssCommand3.Name = "tssCommand3"
        Me.tssCommand3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCloseTab
        '
        Me.tsbCloseTab.Image = CType(resources.GetObject("tsbCloseTab.Image"), System.Drawing.Image)
        Me.tsbCloseTab.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCloseTab.Name = "tsbCloseTab"
        Me.tsbCloseTab.Size = New System.Drawing.Size(84, 22)
        Me.tsbCloseTab.Text = "タブを閉じる"
        '
        'tsbAllClear
        '
        Me.tsbAllClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAllClear.Image = CType(resources.GetObject("tsbAllClear.Image"), System.Drawing.Image)
        Me.tsbAllClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAllClear.Name = "tsbAllClear"
        Me.tsbAllClear.Size = New System.Drawing.Size(99, 22)
        Me.tsbAllClear.Text = "全データクリア(&C)..."
        Me.tsbAllClear.Visible = False
        '
        'tspMain
        '
        Me.tspMain.Dock = System.Windows.Forms.DockStyle.None
        Me.tspMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslRequest, Me.tscRequest, Me.tslForm, Me.tscForm, Me.tslLabel, Me.tscLabel})
        Me.tspMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tspMain.Location = New System.Drawing.Point(3, 49)
        Me.tspMain.Name = "tspMain"
        Me.tspMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tspMain.Size = New System.Drawing.Size(1054, 25)
        Me.tspMain.TabIndex = 1
        '
        'tslRequest
        '
        Me.tslRequest.Name = "tslRequest"
        Me.tslRequest.Size = New System.Drawing.Size(61, 22)
        Me.tslRequest.Text = "依頼元(&R):"
        '
        'tscRequest
        '
        Me.tscRequest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscRequest.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tscRequest.MaxDropDownItems = 20
        Me.tscRequest.Name = "tscRequest"
        Me.tscRequest.Size = New System.Drawing.Size(300, 25)
        Me.tscRequest.Sorted = True
        '
        'tslForm
        '
        Me.tslForm.Name = "tslForm"
        Me.tslForm.Size = New System.Drawing.Size(64, 22)
        Me.tslForm.Text = " フォーム(&M):"
        '
        'tscForm
        '
        Me.tscForm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscForm.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tscForm.MaxDropDownItems = 20
        Me.tscForm.Name = "tscForm"
        Me.tscForm.Size = New System.Drawing.Size(300, 25)
        Me.tscForm.Sorted = True
        '
        'tslLabel
        '
        Me.tslLabel.Name = "tslLabel"
        Me.tslLabel.Size = New System.Drawing.Size(80, 22)
        Me.tslLabel.Text = " ラベル種類(&K):"
        '
        'tscLabel
        '
        Me.tscLabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscLabel.Name = "tscLabel"
        Me.tscLabel.Size = New System.Drawing.Size(240, 25)
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1185, 742)
        Me.Controls.Add(Me.tscMain)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cargo Label Plus for LX-D5500"
        Me.tscMain.BottomToolStripPanel.ResumeLayout(False)
        Me.tscMain.BottomToolStripPanel.PerformLayout()
        Me.tscMain.ContentPanel.ResumeLayout(False)
        Me.tscMain.TopToolStripPanel.ResumeLayout(False)
        Me.tscMain.TopToolStripPanel.PerformLayout()
        Me.tscMain.ResumeLayout(False)
        Me.tscMain.PerformLayout()
        Me.stsBottom.ResumeLayout(False)
        Me.stsBottom.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.pctHowto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mspMain.ResumeLayout(False)
        Me.mspMain.PerformLayout()
        Me.tspCommand.ResumeLayout(False)
        Me.tspCommand.PerformLayout()
        Me.tspMain.ResumeLayout(False)
        Me.tspMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mspMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscMain As System.Windows.Forms.ToolStripContainer
    Friend WithEvents tslRequest As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscRequest As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tslForm As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscForm As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents tslLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscLabel As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tspCommand As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLabel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLabelRequest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLabelForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLabelLabel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssCommand1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssCommand2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrinter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMain As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tslFavorites As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscFavorites As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewInputSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewFixedForwarder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stsBottom As System.Windows.Forms.StatusStrip
    Friend WithEvents stlLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbAllClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFavoritesAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFavoritesDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFavoritesForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFavoritesSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditAllClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatColor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tssCommand3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCloseTab As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileCoseTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolCarrier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolForwarder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDevelopment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDevelopmentConsole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDevelopmentViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDevelopmentSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDevelopmentExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stlPrinterMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pctHowto As System.Windows.Forms.PictureBox

End Class
