' Shows the shared favorites list held in frmMain.m_arList in a checked list view, and lets the
' user reorder, delete and tick entries before writing the result back. The load step fills one
' row per favorite, with request as the item text, then form and label as sub-items, and the check
' mark standing for a defaultValue of "1". The shared list is changed only when OK rebuilds it
' from the rows; Cancel closes without touching it.
Imports System.Windows.Forms

Public Class frmFavorites

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Rebuild the shared list before closing, so the caller sees the edited order and checks
        ' once the dialog returns OK.
        Call ResetArrayList()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Call Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Call Close()
    End Sub

    Private Sub lvwFavorites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwFavorites.SelectedIndexChanged
        ' Delete is usable only while at least one row is selected.
        cmdDelete.Enabled = (lvwFavorites.SelectedItems.Count > 0)
    End Sub

    Private Sub frmFavorites_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetViewListItems()
    End Sub

    Private Sub SetViewListItems()
        lvwFavorites.Items.Clear()
        'favoritesクラスのオブジェクト
        For Each fav As favorite In frmMain.m_arList.List
            '依頼元
            Dim strRequest As String = fav.request
            Call lvwFavorites.Items.Add(strRequest)

            ' The row just added is the last one, so its index is Count - 1.
            Dim lstItem As ListViewItem = lvwFavorites.Items(lvwFavorites.Items.Count - 1)
            Dim lstItemSub As New ListViewItem.ListViewSubItem
            lstItemSub.Text = fav.form
            lstItem.SubItems.Add(lstItemSub)

            lstItemSub = New ListViewItem.ListViewSubItem
            lstItemSub.Text = fav.label
            lstItem.SubItems.Add(lstItemSub)

            ' Only the exact string "1" ticks the row; any other value leaves it unticked.
            If fav.defaultValue = "1" Then
                lvwFavorites.Items(lvwFavorites.Items.Count - 1).Checked = True
            End If

        Next
    End Sub

    Private Sub ResetArrayList()
        ' The list is cleared and refilled in row order, so moving rows with the up and down
        ' buttons changes the saved order.
        frmMain.m_arList.Clear()
        Dim f As favorite
        For n As Integer = 0 To lvwFavorites.Items.Count - 1
            f = New favorite
            f.request = lvwFavorites.Items(n).Text
            ' Sub-item 0 is the row's own text, so form and label sit at 1 and 2, matching the
            ' order they were added on load.
            f.form = lvwFavorites.Items(n).SubItems(1).Text
            f.label = lvwFavorites.Items(n).SubItems(2).Text
            If lvwFavorites.Items(n).Checked = True Then
                f.defaultValue = "1"
            Else
                f.defaultValue = "0"
            End If

            Call frmMain.m_arList.Add(f)
        Next
    End Sub

    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        Dim select_index As Integer
        ' With no selection the loop ends with select_index equal to Count, which the check below
        ' rejects.
        For select_index = 0 To lvwFavorites.Items.Count - 1
            If lvwFavorites.Items(select_index).Selected Then
                Exit For
            End If
        Next
        ' Only the first selected row moves; a row at index 0 stays where it is.
        If select_index > 0 AndAlso select_index < lvwFavorites.Items.Count Then
            Dim lstItem As ListViewItem = lvwFavorites.Items(select_index)
            lvwFavorites.Items.RemoveAt(select_index)
            lvwFavorites.Items.Insert(select_index - 1, lstItem)
        End If
    End Sub

    Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        Dim select_index As Integer

        For select_index = 0 To lvwFavorites.Items.Count - 1
            If lvwFavorites.Items(select_index).Selected Then
                Exit For
            End If
        Next
        ' The last row cannot move down, and with no selection the index equals Count, so nothing
        ' moves.
        If select_index < lvwFavorites.Items.Count - 1 Then
            Dim lstItem As ListViewItem = lvwFavorites.Items(select_index)
            lvwFavorites.Items.RemoveAt(select_index)
            lvwFavorites.Items.Insert(select_index + 1, lstItem)
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If lvwFavorites.SelectedItems Is Nothing Then
            Exit Sub
        End If
        For Each lvi As ListViewItem In lvwFavorites.SelectedItems
            lvi.Remove()
        Next
    End Sub
End Class
