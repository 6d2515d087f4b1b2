' Imports a forwarder definition file into the air cargo label software's install folder through a
' small dialog. Load takes the file path from the first command-line argument, and takes the
' folder from either the caller's App object or the saved settings, depending on StartMode. The OK
' handler checks both paths and deserializes the file as XML into a Forwarder. It then passes that
' object and the App object to ForwarderSetupLibrary.SetForwarderName and acts on the returned
' code, which callers read back through Result. The mblnOK flag links the button handlers to
' FormClosing and decides whether a close goes through.
Imports System
Imports System.IO  
Imports CALPSLibrary
Imports System.Xml.Serialization

Public Class frmForwarderSetup
    ''' <summary>
    ''' Replaced on OK with the deserialized object, or with Nothing if reading the file throws.
    ''' </summary>
    Private mobjForwarder As New Forwarder()
    Private mobjClApp As New App()
    Private mstrFileName As String
    ''' <summary>
    ''' When False, the next FormClosing is cancelled, and FormClosing then sets it back to True.
    ''' </summary>
    Private mblnOK As Boolean = False
    ''' <summary>
    ''' 1 is ImportMode and 0 is standalone; any other value leaves the folder box as designed at
    ''' load.
    ''' </summary>
    Private mintStartMode As Integer
    Private mintResult As Integer

    ' 起動モード（StartMode）: ImportMode は呼び出し元が ClApp を渡してから開く
    Public Enum EnumStartMode
        ImportMode = 1
    End Enum

    ' 取り込み結果（Result）: SetForwarderName の戻り値
    Public Enum EnumForwarderSetupResult
        Success = 1
        ErrConnect = 2
        Cancel = 3
    End Enum

    Private mintPrinter As Integer
    Private Sub ForwarderSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strFile As String

        ' Only the first argument is used because Exit For stops after it; with no arguments the
        ' file box is left as designed.
        For Each strFile In My.Application.CommandLineArgs
            txtFile.Text = strFile
            mstrFileName = strFile
            Me.cmdOK.Focus()
            Exit For
        Next

        ' In ImportMode the folder comes from the caller's App; in mode 0 it comes from the folder
        ' saved by a previous OK.
        If mintStartMode = EnumStartMode.ImportMode Then
            txtFolder.BackColor = System.Drawing.SystemColors.Control
            txtFolder.Text = mobjClApp.LBFolder
            Me.ShowIcon = False
        ElseIf mintStartMode = 0 Then
            txtFolder.BackColor = System.Drawing.SystemColors.Control
            txtFolder.Text = My.Settings.LBFolder
            Me.ShowIcon = True
        End If

        mblnOK = True
        mintPrinter = mobjClApp.Printer
    End Sub

    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        ' The chosen path only fills the text box; nothing is read until OK.
        With New OpenFileDialog()
            .Title = "フォワーダー設定のインポート"
            .DefaultExt = "cf5"
            .FileName = ""
            .Filter = "フォワーダー設定 ファイル (*.cf5)|*.cf5"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim clApp As New App()
        Dim fsInput As System.IO.FileStream
        Dim strFileName As String
        Dim strFolder As String
        Dim ex As Exception
        Dim objSetup As ForwarderSetupLibrary.ForwarderSetupLibrary
        Dim xsSerializer As XmlSerializer

        strFileName = txtFile.Text
        strFolder = txtFolder.Text

        ' Each failed check sets mblnOK False, so a close triggered by this click is cancelled and
        ' the dialog stays open for correction.
        If strFileName.Length = 0 Then
            MsgBox("フォワーダー定義ファイルを選択してください。", MsgBoxStyle.Exclamation, Application.ProductName)
            cmdFile.Focus()
            mblnOK = False
            Exit Sub
        End If

        If Not System.IO.File.Exists(strFileName) Then
            MsgBox("選択したファイルが見つかりません。", MsgBoxStyle.Exclamation, Application.ProductName)
            cmdFile.Focus()
            mblnOK = False
            Exit Sub
        End If

        If strFolder.Length = 0 Then
            MsgBox("航空貨物ラベル作成ソフトウェアのインストールフォルダを指定してください。", MsgBoxStyle.Exclamation, Application.ProductName)
            cmdFolder.Focus()
            mblnOK = False
            Exit Sub
        End If

        ' Either executable makes the folder valid here, so an LX760 install passes this check
        ' even though the folder browser only accepts D5500llb.exe.
        If Not (System.IO.File.Exists(strFolder + "\" + "D5500llb.exe") Or System.IO.File.Exists(strFolder + "\" + "LX760LB.exe")) Then
            MsgBox("航空貨物ラベル作成ソフトウェアのインストールフォルダが正しくありません。" + vbCrLf + vbCrLf _
                 + "通常は ""C:\D5500LB""　もしくは ""D:\D5500LB"" になります。" + vbCrLf _
                 + "（LX 760の場合は ""C:\LX760LB""　もしくは ""D:\LX760LB"" です）", _
                  MsgBoxStyle.Exclamation, Application.ProductName)
            cmdFolder.Focus()
            mblnOK = False
            Exit Sub
        End If

        ' Saved before the import runs, so the folder is remembered even if the import later
        ' fails.
        My.Settings.LBFolder = txtFolder.Text

        xsSerializer = New XmlSerializer(GetType(Forwarder))
        objSetup = New ForwarderSetupLibrary.ForwarderSetupLibrary()

        Try
            fsInput = New FileStream(strFileName, FileMode.Open, FileAccess.Read)
            mobjForwarder = CType(xsSerializer.Deserialize(fsInput), Forwarder)
            fsInput.Close()
            mstrFileName = txtFile.Text
        Catch ex
            mobjForwarder = Nothing
            If Not fsInput Is Nothing Then fsInput.Close()
        End Try

        ' In standalone mode the App object's folder is taken from the text box; in ImportMode the
        ' caller's folder is left unchanged.
        If mintStartMode = 0 Then
            mobjClApp.LBFolder = txtFolder.Text
        End If

        With objSetup
            .Forwarder = mobjForwarder
            ' Result codes: 1 and 2 close the dialog, 3 leaves it open silently, and 4 and 5
            ' report a wrong file and refocus the file button; any other value shows nothing.
            mintResult = .SetForwarderName(mobjClApp, strFileName)
            My.Application.DoEvents()

            Select Case mintResult
                Case EnumForwarderSetupResult.Success
                    mblnOK = True
                    If mintStartMode = 0 Then
                        ' The name is converted from narrow to wide kana only for display, and
                        ' messages appear only in standalone mode.
                        MsgBox(.Forwarder.Code + " : " + clApp.KanaNarrowToKanaWide(.Forwarder.Name) + " を追加しました。", MsgBoxStyle.Information, Application.ProductName)
                    End If
                    Me.Close()
                ' A connection error still closes the dialog with mblnOK True, so the caller finds
                ' code 2 in Result.
                Case EnumForwarderSetupResult.ErrConnect
                    mblnOK = True
                    If mintStartMode = 0 Then
                        MsgBox(.Forwarder.Code + " : " + clApp.KanaNarrowToKanaWide(.Forwarder.Name) + " の追加に失敗しました。", MsgBoxStyle.Information, Application.ProductName)
                    End If
                    Me.Close()
                Case EnumForwarderSetupResult.Cancel
                    mblnOK = False
                Case 4
                    MsgBox("選択したファイルはフォワーダー定義ファイルではありません。", MsgBoxStyle.Exclamation, Application.ProductName)
                    cmdFile.Focus()
                    mblnOK = False
                Case 5
                    MsgBox("選択したファイルは LX-D5500用 のフォワーダー定義ファイルではありません。", MsgBoxStyle.Exclamation, Application.ProductName)
                    cmdFile.Focus()
                    mblnOK = False
            End Select
        End With
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Set True so FormClosing never cancels this close.
        mblnOK = True
        Me.Close()
    End Sub

    Private Sub frmForwarderSetup_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        e.Cancel = Not mblnOK
        ' Reset so a close that was cancelled once does not block the next attempt, such as the
        ' window's close box.
        mblnOK = True
    End Sub

    Public Property Forwarder() As Forwarder
        Get
            Return mobjForwarder
        End Get
        Set(ByVal Value As Forwarder)
            mobjForwarder = Value
        End Set
    End Property

    Public Property ClApp() As App
        Get
            Return mobjClApp
        End Get
        Set(ByVal Value As CALPSLibrary.App)
            mobjClApp = Value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return mstrFileName
        End Get
        Set(ByVal Value As String)
            mstrFileName = Value
        End Set
    End Property

    Public Property StartMode() As Integer
        Get
            Return mintStartMode
        End Get
        Set(ByVal Value As Integer)
            mintStartMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Set only inside the class. After the dialog closes it holds the last SetForwarderName code,
    ''' or 0 if OK never reached the import.
    ''' </summary>
    Public Property Result() As Integer
        Get
            Return mintResult
        End Get
        Protected Set(ByVal Value As Integer)
            mintResult = Value
        End Set
    End Property

    Private Sub txtFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFile.TextChanged
        ' Keeps FileName in step with the typed text, so it can name a file that was never
        ' imported.
        mstrFileName = txtFile.Text
    End Sub

    Private Sub cmdFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFolder.Click
        With New FolderBrowserDialog()
            .Description = "航空貨物ラベル作成ソフトがインストールされているフォルダを指定してください。" + vbCrLf _
                         + "通常 C:\D5500LB フォルダ、もしくは D:\D5500LB フォルダです。"
            .ShowNewFolderButton = False
            .SelectedPath = txtFolder.Text

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Only a folder containing D5500llb.exe is accepted; otherwise the box keeps its
                ' previous value.
                If System.IO.File.Exists(.SelectedPath + "\" + "D5500llb.exe") Then
                    txtFolder.Text = .SelectedPath
                Else
                    MsgBox("航空貨物ラベル作成ソフトのコンポーネントである D5500llb.exe が見つかりません。", MsgBoxStyle.Exclamation, Application.ProductName)
                End If
            End If
        End With
    End Sub
End Class
