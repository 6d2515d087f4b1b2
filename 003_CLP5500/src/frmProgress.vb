''' <summary>
''' インポートの進行状況。SetImportData が Progress (0～100) と Caption を更新し、
''' DoEvents のたびに Cancel を見て中止を確認する。
''' </summary>
Public Class frmProgress

    Private mblnCancel As Boolean

    Public Property Progress() As Double
        Get
            Return pgbProgress.Value
        End Get
        Set(ByVal value As Double)
            ' The value is clamped to the bar's range before the Integer conversion. For example,
            ' 120.4 becomes Maximum and -3 becomes Minimum. CInt rounds halves to even, so 50.5
            ' gives 50.
            pgbProgress.Value = CInt(Math.Max(pgbProgress.Minimum, Math.Min(pgbProgress.Maximum, value)))
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return lblCaption.Text
        End Get
        Set(ByVal value As String)
            lblCaption.Text = value
            ' Refresh repaints the label at once, while the caller is still busy with the import.
            lblCaption.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' キャンセルボタンで True になる。呼び出し側が中止しないときは False に戻す。
    ''' </summary>
    Public Property Cancel() As Boolean
        Get
            Return mblnCancel
        End Get
        Set(ByVal value As Boolean)
            mblnCancel = value
        End Set
    End Property

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' This only sets the flag. The import must read Cancel to stop.
        mblnCancel = True
    End Sub

End Class
