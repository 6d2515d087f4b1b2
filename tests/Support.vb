Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' What the tests share: a fresh stand-in label folder, and a person who answers message boxes.
''' </summary>
Public Module Support

    ''' <summary>
    ''' Makes a fresh stand-in label folder (root\D5500LB) and driver folder (root\windir) with
    ''' stubs/LabelSoftware/make-sample.sh, and returns the label folder.
    ''' </summary>
    Public Function MakeSampleFolder(root As String) As String
        Dim lb As String = Path.Combine(root, "D5500LB")
        Dim info As New ProcessStartInfo("bash", $"""{Path.Combine(ProjectFolder(), "stubs", "LabelSoftware", "make-sample.sh")}"" ""{lb}""") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
        Return lb
    End Function

    Public Function ProjectFolder() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "All.slnx"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        Loop
        Return dir
    End Function

    ''' <summary>
    ''' Runs action while a timer answers each message box it opens with the next of answers (OK
    ''' when they run out); returns the texts of the boxes in order.
    ''' </summary>
    Public Function Answering(action As Action, ParamArray answers As DialogResult()) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim textField As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic) _
            .GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                        If box.GetType() Is textField.DeclaringType AndAlso seen.Add(box) Then
                            texts.Add(CStr(textField.GetValue(box)))
                            box.DialogResult = If(texts.Count <= answers.Length, answers(texts.Count - 1), DialogResult.OK)
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

End Module
