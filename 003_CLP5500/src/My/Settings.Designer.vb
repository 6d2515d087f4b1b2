Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("C:\LX760LB")> _
        Public Property LX760lbPath() As String
            Get
                Return CType(Me("LX760lbPath"), String)
            End Get
            Set(ByVal value As String)
                Me("LX760lbPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("メイリオ, 9pt")> _
        Public Property ToolStripFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("ToolStripFont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("ToolStripFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("メイリオ, 9pt")> _
        Public Property FreightDataFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("FreightDataFont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("FreightDataFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property MainWindowState() As Integer
            Get
                Return CType(Me("MainWindowState"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MainWindowState") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property MainWindowLeft() As Integer
            Get
                Return CType(Me("MainWindowLeft"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MainWindowLeft") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property MainWindowTop() As Integer
            Get
                Return CType(Me("MainWindowTop"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MainWindowTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("900")> _
        Public Property MainWindowWidth() As Integer
            Get
                Return CType(Me("MainWindowWidth"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MainWindowWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("600")> _
        Public Property MainWindowHeight() As Integer
            Get
                Return CType(Me("MainWindowHeight"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MainWindowHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("150")> _
        Public Property InputSettingLeft() As Integer
            Get
                Return CType(Me("InputSettingLeft"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("InputSettingLeft") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property InputSettingTop() As Integer
            Get
                Return CType(Me("InputSettingTop"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("InputSettingTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property FixedForwader() As Boolean
            Get
                Return CType(Me("FixedForwader"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FixedForwader") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ColorBody() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorBody"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ColorBody") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property UpperItems() As Boolean
            Get
                Return CType(Me("UpperItems"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("UpperItems") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property DefaultPrintValue() As Boolean
            Get
                Return CType(Me("DefaultPrintValue"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DefaultPrintValue") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property ViewerWindowLeft() As Integer
            Get
                Return CType(Me("ViewerWindowLeft"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ViewerWindowLeft") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property ViewerWindowTop() As Integer
            Get
                Return CType(Me("ViewerWindowTop"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ViewerWindowTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("400")> _
        Public Property ViewerWindowWidth() As Integer
            Get
                Return CType(Me("ViewerWindowWidth"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ViewerWindowWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("200")> _
        Public Property ViewerWindowHeight() As Integer
            Get
                Return CType(Me("ViewerWindowHeight"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ViewerWindowHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("200")> _
        Public Property ConsoleWindowLeft() As Integer
            Get
                Return CType(Me("ConsoleWindowLeft"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ConsoleWindowLeft") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("200")> _
        Public Property ConsoleWindowTop() As Integer
            Get
                Return CType(Me("ConsoleWindowTop"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ConsoleWindowTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("600")> _
        Public Property ConsoleWindowWidth() As Integer
            Get
                Return CType(Me("ConsoleWindowWidth"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ConsoleWindowWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("250")> _
        Public Property ConsoleWindowHeight() As Integer
            Get
                Return CType(Me("ConsoleWindowHeight"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ConsoleWindowHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Airline")> _
        Public Property FileHeader0() As String
            Get
                Return CType(Me("FileHeader0"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader0") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Airline Code")> _
        Public Property FileHeader1() As String
            Get
                Return CType(Me("FileHeader1"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("M/AWB No")> _
        Public Property FileHeader2() As String
            Get
                Return CType(Me("FileHeader2"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("M/仕向地")> _
        Public Property FileHeader3() As String
            Get
                Return CType(Me("FileHeader3"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("M/個数")> _
        Public Property FileHeader4() As String
            Get
                Return CType(Me("FileHeader4"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("House Name")> _
        Public Property FileHeader5() As String
            Get
                Return CType(Me("FileHeader5"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("H/AWB No")> _
        Public Property FileHeader6() As String
            Get
                Return CType(Me("FileHeader6"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("H/仕向地")> _
        Public Property FileHeader7() As String
            Get
                Return CType(Me("FileHeader7"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("色分け")> _
        Public Property FileHeader8() As String
            Get
                Return CType(Me("FileHeader8"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("H/個数")> _
        Public Property FileHeader9() As String
            Get
                Return CType(Me("FileHeader9"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("H/分割搬入個数")> _
        Public Property FileHeader10() As String
            Get
                Return CType(Me("FileHeader10"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("H/Piece No.")> _
        Public Property FileHeader11() As String
            Get
                Return CType(Me("FileHeader11"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("付加情報")> _
        Public Property FileHeader12() As String
            Get
                Return CType(Me("FileHeader12"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property UseFileHeader() As Boolean
            Get
                Return CType(Me("UseFileHeader"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("UseFileHeader") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property ToolStripForeColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("ToolStripForeColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ToolStripForeColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property FreightDataForeColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("FreightDataForeColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("FreightDataForeColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property TabForeColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("TabForeColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("TabForeColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("メイリオ, 9pt")> _
        Public Property TabFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("TabFont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("TabFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("255, 224, 224")> _
        Public Property ColorErrorCell() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorErrorCell"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ColorErrorCell") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("C:\P640LLB")> _
        Public Property P640llbPath() As String
            Get
                Return CType(Me("P640llbPath"), String)
            End Get
            Set(ByVal value As String)
                Me("P640llbPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property EnabledUnknownCarrier() As Boolean
            Get
                Return CType(Me("EnabledUnknownCarrier"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("EnabledUnknownCarrier") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property UsePrinterType() As Integer
            Get
                Return CType(Me("UsePrinterType"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("UsePrinterType") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("C:\D5500LB")> _
        Public Property D5500lbPath() As String
            Get
                Return CType(Me("D5500lbPath"), String)
            End Get
            Set(ByVal value As String)
                Me("D5500lbPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property UsePrinterName() As String
            Get
                Return CType(Me("UsePrinterName"), String)
            End Get
            Set(ByVal value As String)
                Me("UsePrinterName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("印刷枚数")> _
        Public Property FileHeader13() As String
            Get
                Return CType(Me("FileHeader13"), String)
            End Get
            Set(ByVal value As String)
                Me("FileHeader13") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.CLP5500.My.MySettings
            Get
                Return Global.CLP5500.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
