''' <summary>
''' Shows a confirmation dialog that compares a form's default House Name with the House Name in one
''' row of import data, and returns the user's answer as OK or Cancel through DialogResult. The
''' caller sets Form, DefaultHouseName, ImportHouseName and RowNumber, then must call SetMessageText
''' before showing the dialog, because the label text is built only there. SameAction follows the
''' checkbox, so the caller can read the checkbox state after the dialog closes.
''' </summary>
Public Class frmCheckHouseName
    Private mstrForm As String
    Private mstrDefaultHouseName As String
    Private mstrImportHouseName As String
    Private mintRowNumber As Integer
    Private mblnSameAction As Boolean

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult gives a ShowDialog call its return value; Close then dismisses the
        ' form.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both name fields must be set before this call, because a Nothing value would throw on
    ''' Length. An empty name is shown as a blank marker instead of empty quotes.
    ''' </summary>
    Public Sub SetMessageText()
        Dim strMessageText As String

        strMessageText = mstrForm & " の House Name の初期値は "
        If mstrDefaultHouseName.Length > 0 = True Then
            strMessageText = strMessageText & "'" & mstrDefaultHouseName & "' ですが、"
        Else
            strMessageText = strMessageText & "(空白) ですが、"
        End If
        ' RowNumber is printed as given. For example, a value of 3 produces "3行目" with no offset
        ' added.
        strMessageText = strMessageText & vbCrLf & "インポートデータの" & " " & mintRowNumber.ToString & "行目の " & _
                         " House Name は "
        If mstrImportHouseName.Length > 0 = True Then
            strMessageText = strMessageText & "'" & mstrImportHouseName & "' です。"
        Else
            strMessageText = strMessageText & "(空白) です。"
        End If
        strMessageText = strMessageText & vbCrLf & vbCrLf & "インポートしてよろしいですか?"
        lblMessageText.Text = strMessageText
    End Sub

    Public Property Form() As String
        Get
            Return mstrForm
        End Get
        Set(value As String)
            mstrForm = value
        End Set
    End Property

    Public Property DefaultHouseName() As String
        Get
            Return mstrDefaultHouseName
        End Get
        Set(value As String)
            mstrDefaultHouseName = value
        End Set
    End Property

    Public Property ImportHouseName() As String
        Get
            Return mstrImportHouseName
        End Get
        Set(value As String)
            mstrImportHouseName = value
        End Set
    End Property

    Public Property RowNumber() As Integer
        Get
            Return mintRowNumber
        End Get
        Set(value As Integer)
            mintRowNumber = value
        End Set
    End Property

    Public Property SameAction() As Boolean
        Get
            Return mblnSameAction
        End Get
        Set(value As Boolean)
            mblnSameAction = value
        End Set
    End Property

    Private Sub chkSameAction_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSameAction.CheckedChanged
        ' The value is stored on every change, so it can still be read after the form closes.
        ' Setting the property does not change the checkbox.
        mblnSameAction = chkSameAction.Checked
    End Sub
End Class
