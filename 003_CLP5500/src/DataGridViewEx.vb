' Moves Enter between cells like a right-arrow step that wraps from the last column to the first
' cell of the next row, and when gblnMono is set it re-times row-validation and end-edit events.
' Both key entry points, dialog keys and grid keys, send Enter to ProcessRightKey, so either path
' moves the same way, and all other keys go to the base grid. OnRowEnter uses mintLeftRow to
' remember the last entered row between calls.
Partial Public Class DataGridViewEx
    Inherits System.Windows.Forms.DataGridView

    ''' <summary>
    ''' 親オブジェクトのProcessDialogKey()処理をオーバーライドする
    ''' </summary>
    ''' <param name="keyData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Masking with KeyCode drops modifiers, so Shift+Enter or Ctrl+Enter are also routed here.
        If ((keyData And Keys.KeyCode) = Keys.Enter) Then
            Return ProcessRightKey(keyData)
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function

    ''' <summary>
    ''' 親オブジェクトのProcessDataGridViewKey()処理をオーバーライドする
    ''' </summary>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean
        If e.KeyCode = Keys.Enter Then
            ' KeyCode already excludes modifiers, but the full KeyData, modifiers included, is
            ' passed on.
            Return ProcessRightKey(e.KeyData)
        Else
            Return MyBase.ProcessDataGridViewKey(e)
        End If
    End Function

    ''' <summary>
    ''' #越境処理# Enterキー押下によるキャリッジの移動を制御する
    ''' </summary>
    ''' <param name="keyData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ProcessRightKey(ByVal keyData As Keys) As Boolean
        ' At the last column with a row below, this jumps to column 0 of the next row: with 5
        ' columns and 10 rows, cell (4, 3) goes to (0, 4); every other Enter, including at the
        ' last cell of the last row, falls to the base right-key handling.
        If ((keyData And Keys.KeyCode) = Keys.Enter) Then
            Try
                ' 行移動(右端ならば次行の先頭に移動する)
                If CurrentCell.ColumnIndex = ColumnCount - 1 And CurrentCell.RowIndex + 1 <= RowCount - 1 Then
                    CurrentCell = Rows(CurrentCell.RowIndex + 1).Cells(0)
                    Return True
                End If
            Catch ex As Exception
                ' Any failure is reported as handled, so the base right-key move is not attempted
                ' afterwards.
                Return True
            End Try
        End If
        Return MyBase.ProcessRightKey(keyData)
    End Function

    ''' <summary>
    ''' Mono の DataGridView は RowValidated を発生させないため、Windows と同じく
    ''' カレント行が別の行に移った時に、離れた行の RowValidated を発生させる。
    ''' </summary>
    Private mintLeftRow As Integer = -1
    Protected Overrides Sub OnRowEnter(ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Leaving row 2 for row 5 raises RowValidated for row 2; the -1 start value means the
        ' first entry raises nothing, and column 0 is used only because the event args need a
        ' column.
        If gblnMono AndAlso mintLeftRow >= 0 _
        AndAlso mintLeftRow <> e.RowIndex AndAlso mintLeftRow < RowCount Then
            OnRowValidated(New System.Windows.Forms.DataGridViewCellEventArgs(0, mintLeftRow))
        End If
        ' Recorded on every entry, not only under gblnMono.
        mintLeftRow = e.RowIndex
        MyBase.OnRowEnter(e)
    End Sub

    ''' <summary>
    ''' Mono の DataGridView は編集した値をセルに入れる前に CellEndEdit を発生させるため、
    ''' Windows と同じく値が入ってから発生させる。
    ''' 新しい行の編集を確定した時は、Mono が RowsAdded なしで作る次の新しい行について、
    ''' Windows と同じく先に RowsAdded を発生させる。
    ''' </summary>
    Protected Overrides Sub OnCellEndEdit(ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' BeginInvoke needs a window handle, so without one the base event is raised at once.
        If gblnMono AndAlso IsHandleCreated Then
            ' Evaluated before deferring, so the test uses the row state at the moment editing
            ' ended; the deferred call reads NewRowIndex afresh for the RowsAdded arguments.
            Dim blnNewRow As Boolean = e.RowIndex = NewRowIndex
            BeginInvoke(New Action(Sub()
                                       If blnNewRow Then OnRowsAdded(New System.Windows.Forms.DataGridViewRowsAddedEventArgs(NewRowIndex, 1))
                                       MyBase.OnCellEndEdit(e)
                                   End Sub))
        Else
            MyBase.OnCellEndEdit(e)
        End If
    End Sub

End Class
