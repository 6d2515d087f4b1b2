Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            ' The folder is named after the assembly and sits under the current user's temp path.
            Dim strTempPath As String = System.IO.Path.GetTempPath() & My.Application.Info.AssemblyName

            If System.IO.Directory.Exists(strTempPath) Then
                Try
                    ' Failures such as locked files are ignored so that shutdown still completes.
                    System.IO.Directory.Delete(strTempPath, True)
                Catch ex As Exception
                End Try
            End If

            If System.IO.File.Exists(gstrAppPath & "\TempFileEraser.exe") Then
                ' The eraser runs hidden, and the app does not wait for it to finish. The path is
                ' quoted, so a folder name with spaces is not split.
                Shell("""" & gstrAppPath & "\TempFileEraser.exe""", AppWinStyle.Hide, False, -1)
            End If
        End Sub

    End Class

End Namespace
