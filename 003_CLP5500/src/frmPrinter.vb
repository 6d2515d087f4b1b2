''' <summary>
''' A dialog for choosing a printer from cmbPrinter, whose result the caller reads back through
''' PrinterName and PrinterType. The caller sets PrinterName (and usually PrinterType) before
''' showing the form. A selection change in the combo box looks the chosen name up in
''' gobjPrinterInfo, overwrites both stored values and shows the printer type on lblPrinterType. OK
''' needs a selected item and, for any stored type other than App.LabelPrinters.D5500NE, a
''' confirmation before closing with DialogResult.OK. Cancel closes with DialogResult.Cancel and
''' leaves the stored values as they are.
''' </summary>
Public Class frmPrinter

    ' ******************************************************************************************
    '   プライベート定数／変数
    ' ******************************************************************************************


    Private mstrPrinterName As String
    ''' <summary>
    ''' Holds the caller's value until a combo selection matches an entry in gobjPrinterInfo, then
    ''' that entry's type; the selection handler labels values 1 to 4.
    ''' </summary>
    Private mintPrinterType As Integer


    ' *************************************************************************************
    '   機能　: フォームロード処理
    '   注意　:
    ' *************************************************************************************
    Private Sub frmPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


    ' *************************************************************************************
    '   機能　: OKボタン クリックイベント処理
    '   備考　:
    ' *************************************************************************************
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Dim intRet As Integer
        Dim strMsg As String

        ' SelectedIndex is -1 when no list item is selected, so typed or cleared text fails this
        ' check.
        If Me.cmbPrinter.SelectedIndex >= 0 Then
            ' Uses the type from the last matched selection, or the caller's value if no selection
            ' has matched since.
            If mintPrinterType <> App.LabelPrinters.D5500NE Then
                strMsg = "使用するプリンターを変更してよろしいですか?。" & vbCrLf & _
                            "変更するとラベルが正しく発行されなくなる可能性があります。"
                intRet = MsgBox(strMsg, vbQuestion + vbOKCancel + vbDefaultButton2, _
                                        Application.ProductName)
                ' Cancelling keeps the dialog open with the current choice, so the user can pick
                ' another printer.
                If intRet = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("使用するプリンターをリストから選択してください。", _
                   MsgBoxStyle.Exclamation, Application.ProductName)
            Me.cmbPrinter.Focus()
        End If

    End Sub


    ' *************************************************************************************
    '   機能　: キャンセルボタン クリックイベント処理
    '   備考　:
    ' *************************************************************************************
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub


    ' *********************************************************************************
    '   機能   : プリンター名プロパティ
    '   備考   :
    ' *********************************************************************************
    Public Property PrinterName() As String
        Get
            Return mstrPrinterName
        End Get
        Set(ByVal Value As String)
            mstrPrinterName = Value
            ' Only the combo text is reset on failure; mstrPrinterName keeps the assigned value.
            Try
                Me.cmbPrinter.Text = mstrPrinterName
            Catch ex As Exception
                Me.cmbPrinter.Text = ""
                Err.Clear()
            End Try
        End Set
    End Property

    ' *********************************************************************************
    '   機能   : プリンタタイププロパティ
    '   備考   :
    ' *********************************************************************************
    Public Property PrinterType() As Integer
        Get
            Return mintPrinterType
        End Get
        Set(ByVal Value As Integer)
            mintPrinterType = Value
        End Set
    End Property


    ' *************************************************************************************
    '   機能　: プリンタ名コンボボックス選択変更時処理
    '   備考　:
    ' *************************************************************************************
    Private Sub cmbPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrinter.SelectedIndexChanged
        Dim i As Integer
        ' Cleared first, so a name with no matching entry, or a type outside 1 to 4, leaves the
        ' label blank.
        Me.lblPrinterType.Text = ""
        For i = 0 To gobjPrinterInfo.Length - 1
            ' The first entry whose name equals the combo text wins. For example, an entry with
            ' PrinterType 3 sets mintPrinterType to 3 and shows STR_PRINTER_LX760NE.
            If gobjPrinterInfo(i).PrinterName = Me.cmbPrinter.Text Then
                mstrPrinterName = gobjPrinterInfo(i).PrinterName
                mintPrinterType = CInt(gobjPrinterInfo(i).PrinterType)
                Select Case gobjPrinterInfo(i).PrinterType 'プリンタタイプ表示
                    Case 1
                        Me.lblPrinterType.Text = My.Resources.STR_PRINTER_LXD5500NE
                    Case 2
                        Me.lblPrinterType.Text = My.Resources.STR_PRINTER_LXD5500
                    Case 3
                        Me.lblPrinterType.Text = My.Resources.STR_PRINTER_LX760NE
                    Case 4
                        Me.lblPrinterType.Text = My.Resources.STR_PRINTER_LX760
                End Select
                ' Stops at the first match, so later entries with the same name are ignored.
                Exit Sub
            End If
        Next
    End Sub
End Class
