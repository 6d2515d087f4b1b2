' Imports a carrier definition from a chosen .cc5 XML file into the folder that holds
' D5500llb.exe, through the CarrierSetupLibrary. Load fills the file box from the first
' command-line argument and fills the folder box from either the caller's ClApp (ImportMode) or
' the saved settings (mode 0). cmdOK_Click validates both boxes, deserializes the file into a
' Carrier, and passes it with ClApp to SetCarrierName. The result is stored for the Result
' property. The shared flag mblnOK decides in FormClosing whether a close request goes through, so
' every path that should keep the form open sets it to False.
Imports CALPSLibrary.App
Imports System.IO
Imports System.Xml.Serialization
Imports System.Xml
Imports CarrierSetupLibrary.CarrierSetupLibrary
Public Class frmCarrierSetup

    ''' <summary>
    ''' Replaced by each OK attempt with the deserialized carrier, or Nothing when reading fails,
    ''' and exposed through the Carrier property.
    ''' </summary>
    Private mobjCarrier As New CALPSLibrary.Carrier
    ''' <summary>
    ''' In ImportMode the caller must assign ClApp before the form loads, because Load reads its
    ''' LBFolder; in mode 0 cmdOK_Click fills DriverFile and LBFolder itself.
    ''' </summary>
    Private mobjClApp As New CALPSLibrary.App
    Private mstrFileName As String
    ''' <summary>
    ''' Read once by FormClosing, where False cancels the close.
    ''' </summary>
    Private mblnOK As New Boolean
    Private mintStartMode As Integer
    ''' <summary>
    ''' Holds the last SetCarrierName return value, read by callers through Result.
    ''' </summary>
    Private mintResult As Integer

    ' 起動モード（StartMode）: ImportMode は呼び出し元が ClApp を渡してから開く
    Public Enum EnumStartMode
        ImportMode = 1
    End Enum

    ' 取り込み結果（Result）: SetCarrierName の戻り値
    Public Enum EnumCarrierSetupResult
        Success = 1
        ErrConnect = 2
        Cancel = 3
    End Enum


    Private Sub frmCarrierSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim cmdLine As String

        ' Only the first argument is used; Exit For stops after it. With no arguments the file box
        ' stays empty.
        For Each cmdLine In My.Application.CommandLineArgs
            txtFile.Text = cmdLine
            mstrFileName = cmdLine
            cmdOK.Focus()
            Exit For
        Next

        ' Start modes other than 1 and 0 leave the folder box untouched and the icon setting
        ' unchanged.
        If mintStartMode = EnumStartMode.ImportMode Then

            txtFolder.BackColor = System.Drawing.SystemColors.Control
            txtFolder.Text = mobjClApp.LBFolder
            Me.ShowIcon = False

        ElseIf mintStartMode = 0 Then

            txtFolder.BackColor = System.Drawing.SystemColors.Control
            txtFolder.Text = My.Settings.LBFolder
            Me.ShowIcon = True

        End If

        ' Allows the form to close unless a later OK attempt clears the flag.
        mblnOK = True

    End Sub


    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        Dim objFileOpenDialog As New System.Windows.Forms.OpenFileDialog

        ' On Cancel the box keeps its old text; a new choice also updates mstrFileName through
        ' txtFile_TextChanged.
        With objFileOpenDialog
            .Title = "キャリア設定のインポート"
            .DefaultExt = "cc5"
            .FileName = ""
            .Filter = "キャリア設定 ファイル (*.cc5)|*.cc5"
            'キャリア設定ファイルを選択し、OKならば
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                'ファイル名をテキストに表示する
                txtFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Dim objCarrierSetupLibrary As CarrierSetupLibrary.CarrierSetupLibrary
        Dim objFilestream As FileStream
        Dim objXmlSerializer As XmlSerializer
        Dim objClApp As New CALPSLibrary.App

        Dim strCC5File As String
        Dim strSelectedFolder As String

        ' Starts each attempt from "may close", so only a failing branch below blocks closing.
        mblnOK = True

        strCC5File = txtFile.Text
        strSelectedFolder = txtFolder.Text


        ' The checks run in order and stop at the first failure, which shows a message and moves
        ' focus to the button that fixes it.
        If strCC5File.Length = 0 Then

            MsgBox("キャリア定義ファイルを選択してください。", MsgBoxStyle.Exclamation, Application.ProductName)
            'カーソル移動
            cmdFile.Focus()
            mblnOK = False

        ElseIf Not (IO.File.Exists(strCC5File)) Then

            MsgBox("選択したファイルが見つかりません。", MsgBoxStyle.Exclamation, Application.ProductName)
            'カーソル移動
            cmdFile.Focus()
            mblnOK = False

        ElseIf strSelectedFolder.Length = 0 Then

            MsgBox(My.Resources.STR_MSG0001, MsgBoxStyle.Exclamation, Application.ProductName)
            'カーソル移動
            cmdFolder.Focus()
            mblnOK = False

        ElseIf Not (System.IO.File.Exists(strSelectedFolder & "\D5500llb.exe")) Then

            ' The folder is accepted only if it contains D5500llb.exe; for a folder C:\LB the code
            ' checks C:\LB\D5500llb.exe.
            MsgBox(My.Resources.STR_MSG0004 & vbNewLine & vbNewLine & My.Resources.STR_MSG0005, _
                     MsgBoxStyle.Exclamation, Application.ProductName)
            'カーソル移動
            cmdFolder.Focus()
            mblnOK = False

        Else

            ' The folder is saved once validation passes, even if the import below then fails.
            My.Settings.LBFolder = txtFolder.Text

            ' シリアル化クラスのインスタンスを保持する変数を宣言する
            objXmlSerializer = New XmlSerializer(GetType(CALPSLibrary.Carrier))
            objCarrierSetupLibrary = New CarrierSetupLibrary.CarrierSetupLibrary()

            Try

                ' ファイルストリームの作成
                objFilestream = New FileStream(strCC5File, FileMode.Open, FileAccess.Read)
                ' XMLへデシリアライズ
                Dim objXmlSettings As New XmlReaderSettings()
                ' A file containing a DTD raises an error here instead of being processed, and
                ' with no resolver no external resources are fetched.
                objXmlSettings.DtdProcessing = DtdProcessing.Prohibit
                objXmlSettings.XmlResolver = Nothing
                ' The reader closes the file stream, also when the file cannot be read.
                objXmlSettings.CloseInput = True
                Using objXmlReader As XmlReader = XmlReader.Create(objFilestream, objXmlSettings)
                    mobjCarrier = CType(objXmlSerializer.Deserialize(objXmlReader), CALPSLibrary.Carrier)
                End Using
                ' ファイルストリームを閉じる
                objFilestream.Close()

            Catch ex As Exception
                ' Any read or parse error is swallowed, and SetCarrierName then receives a Nothing
                ' carrier.
                mobjCarrier = Nothing

            End Try

            If mintStartMode = 0 Then
                ' When windir is C:\Windows this gives C:\Windows\D5500DRV.ini.
                mobjClApp.DriverFile = Environment.GetEnvironmentVariable("windir") & "\D5500DRV.ini"
                mobjClApp.LBFolder = txtFolder.Text
            End If

            With objCarrierSetupLibrary

                .Carrier = mobjCarrier

                ' The numeric result decides whether the form closes; only Success and ErrConnect
                ' call Close.
                mintResult = .SetCarrierName(mobjClApp, strCC5File)

                Select Case mintResult
                    Case EnumCarrierSetupResult.Success  '正常終了
                        mblnOK = True
                        ' Driverからの会社名設定はここでメッセージ表示
                        If mintStartMode = 0 Then
                            ' For TwoLetter "XX" and ThreeCode "123" this reads "XX-123 : name
                            ' を追加しました。", with the name converted from narrow to wide kana by the
                            ' local App instance.
                            MsgBox(.Carrier.TwoLetter & "-" & .Carrier.ThreeCode & " : " & _
                                    objClApp.KanaNarrowToKanaWide(.Carrier.Name) & " を追加しました。", _
                                    MsgBoxStyle.Information, Application.ProductName)
                        End If
                        Me.Close()

                    Case EnumCarrierSetupResult.ErrConnect
                        mblnOK = True
                        If mintStartMode = 0 Then
                            MsgBox(.Carrier.TwoLetter & "-" & .Carrier.ThreeCode & " : " & _
                                    objClApp.KanaNarrowToKanaWide(.Carrier.Name) & " の追加に失敗しました。", _
                                    MsgBoxStyle.Information, Application.ProductName)
                        End If
                        Me.Close()


                    ' No Close call and the flag set to False, so the form stays open for another
                    ' attempt.
                    Case EnumCarrierSetupResult.Cancel
                        mblnOK = False
                    ' Codes 4 and 5 have no enum member; the code only shows the file-type message
                    ' and keeps the form open.
                    Case 4
                        MsgBox("選択したファイルはキャリア定義ファイルではありません。", _
                                MsgBoxStyle.Exclamation, Application.ProductName)
                        'カーソル移動
                        cmdFile.Focus()
                        mblnOK = False

                    Case 5
                        MsgBox("選択したファイルは LX-D5500 用のキャリア定義ファイルではありません。", _
                               MsgBoxStyle.Exclamation, Application.ProductName)
                        'カーソル移動
                        cmdFile.Focus()
                        mblnOK = False

                End Select
            End With

        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel always closes and leaves Result at whatever the last OK attempt stored, zero if
        ' none.
        mblnOK = True
        Me.Close()
    End Sub

    Private Sub frmCarrierSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancels the close only when the last action cleared mblnOK.
        e.Cancel = IIf(mblnOK = True, False, True)
        ' Reset so that the blocking lasts for a single close request; the next one, such as the
        ' window's close box, goes through.
        mblnOK = True

    End Sub

#Region "プロパティ"

    Property Carrier() As CALPSLibrary.Carrier
        Get
            Return mobjCarrier
        End Get
        Set(ByVal value As CALPSLibrary.Carrier)
            mobjCarrier = value
        End Set
    End Property

    Property ClApp() As CALPSLibrary.App
        Get
            Return mobjClApp
        End Get
        Set(ByVal value As CALPSLibrary.App)
            mobjClApp = value
        End Set
    End Property

    Property FileName() As String
        Get
            Return mstrFileName
        End Get
        Set(ByVal value As String)
            mstrFileName = value
        End Set
    End Property

    Property StartMode() As Integer
        Get
            Return mintStartMode
        End Get
        Set(ByVal value As Integer)
            mintStartMode = value
        End Set
    End Property

    Property Result() As Integer
        Get
            Return mintResult
        End Get
        Protected Set(ByVal value As Integer)
            mintResult = value
        End Set
    End Property

    Private Sub txtFile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFile.TextChanged
        ' Keeps FileName in step with whatever is typed, picked or passed on the command line.
        mstrFileName = txtFile.Text
    End Sub
#End Region


    Private Sub cmdFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFolder.Click

        Dim objFolderDialog As New FolderBrowserDialog

        With objFolderDialog
            .Description = My.Resources.STR_MSG0001 & vbNewLine & _
                           My.Resources.STR_MSG0002
            .ShowNewFolderButton = False
            .SelectedPath = txtFolder.Text
            'フォルダを選択し、OKならば
            If objFolderDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The same D5500llb.exe check as in cmdOK_Click. A folder without it is rejected
                ' here and the old text is kept.
                If System.IO.File.Exists(.SelectedPath & "\D5500llb.exe") Then
                    txtFolder.Text = .SelectedPath
                Else
                    MsgBox(My.Resources.STR_MSG0003, MsgBoxStyle.Exclamation, Application.ProductName)
                End If
            End If
        End With

    End Sub

End Class
