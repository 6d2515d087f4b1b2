''' <summary>
''' Restores the window's position and size from the application settings when the form loads and
''' writes the current values back to the same four settings when it closes, so the viewer reopens
''' where it was left. The clear button empties the command box.
''' </summary>
Public Class frmViewer

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        txtCommand.Text = ""

    End Sub

    Private Sub frmViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With Me

            .Left = My.Settings.ViewerWindowLeft
            .Top = My.Settings.ViewerWindowTop
            .Width = My.Settings.ViewerWindowWidth
            .Height = My.Settings.ViewerWindowHeight

        End With

    End Sub

    Private Sub frmViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        With Me

            My.Settings.ViewerWindowLeft = .Left
            My.Settings.ViewerWindowTop = .Top
            My.Settings.ViewerWindowWidth = .Width
            My.Settings.ViewerWindowHeight = .Height

        End With

    End Sub

End Class
