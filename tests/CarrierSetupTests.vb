Imports System.Windows.Forms
Imports CALPSLibrary

' 001_CarrierSetup and 002_CarrierSetupLibrary: a carrier file (.cc5) goes into the driver file
' (%windir%\D5500DRV.ini) and its logos into the label folder's Logo.
Public Class CarrierSetupTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary root, which Dispose deletes with everything under
    ''' it.
    ''' </summary>
    Private ReadOnly mstrRoot As String = Path.Combine(Path.GetTempPath(), "CarrierSetup" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' windir is saved here, because the import test points it at a temporary folder and Dispose
    ''' must restore it.
    ''' </summary>
    Private ReadOnly mstrWindir As String = Environment.GetEnvironmentVariable("windir")

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("windir", mstrWindir)
        If Directory.Exists(mstrRoot) Then Directory.Delete(mstrRoot, True)
    End Sub

    <Fact>
    Public Sub Import_WritesTheCarrierAndCopiesItsLogo_AndASecondImportAsksFirst()
        Dim lb As String = MakeSampleFolder(mstrRoot)
        Dim ini As String = Path.Combine(mstrRoot, "windir", "D5500DRV.ini")
        ' The setup writes D5500DRV.ini under %windir%, so pointing windir at the temporary folder
        ' keeps the machine's own file untouched.
        Environment.SetEnvironmentVariable("windir", Path.GetDirectoryName(ini))
        Dim cc5 As String = Path.Combine(ProjectFolder(), "stubs", "samples", "carrier", "OZ988.cc5")

        Dim frm As CarrierSetup.frmCarrierSetup = ShowSetup(cc5, lb)
        ' One message is shown on success. It names the carrier by its two-letter code,
        ' three-digit code and name, as in OZ-988.
        Assert.Equal({"OZ-988 : アシアナ航空 を追加しました。"}, Answering(Sub() ClickOK(frm)))
        Assert.True(frm.IsDisposed)
        Dim lines As String() = File.ReadAllLines(ini)
        ' Each new entry is found two lines above the next header, so it was added at the end of
        ' its section, before the blank line. The [AIRLINE] entry maps OZ to 988 and the logo
        ' name, and the [AIRLINECODE] entry maps 988 back to OZ.
        Assert.Equal("OZ=988,OZ988", lines(Array.IndexOf(lines, "[AIRLINECODE]") - 2))
        Assert.Equal("988=OZ,OZ988", lines(Array.IndexOf(lines, "[Distination]") - 2))
        ' The logo is copied into the Logo folder of the label folder under its logo file name.
        Assert.True(File.Exists(Path.Combine(lb, "Logo", "OZ988.ldt")))

        frm = ShowSetup(cc5, lb)
        ' A second import of the same carrier asks before overwriting. Answering Cancel declines
        ' it.
        Assert.Equal({"既に OZ-988 : ｱｼｱﾅ航空 は登録されています。" & vbCrLf & vbCrLf & "上書きしてよろしいですか?"},
                     Answering(Sub() ClickOK(frm), DialogResult.Cancel))
        ' Cancel keeps the dialog open and leaves the driver file exactly as it was.
        Assert.True(frm.Visible)
        Assert.Equal(lines, File.ReadAllLines(ini))
        frm.Close()

        ' With no Files folder beside the file the logo copy fails: that is told and the form closes.
        Dim alone As String = Path.Combine(mstrRoot, "OZ988.cc5")
        File.Copy(cc5, alone)
        frm = ShowSetup(alone, lb)
        ' Only the last message is checked, because other messages may come before the failure.
        Assert.Equal("OZ-988 : アシアナ航空 の追加に失敗しました。", Answering(Sub() ClickOK(frm)).Last())
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub SetCarrierName_Gives4WithoutACarrierAnd5ForAnotherPrinter()
        Dim setup As New CarrierSetupLibrary.CarrierSetupLibrary With {.Carrier = Nothing}
        ' Without a carrier the result is 4. With a carrier, a PrinterType of Nothing and one
        ' naming another printer both give 5.
        Assert.Equal(4, setup.SetCarrierName(New App, "OZ988.cc5"))
        setup.Carrier = New Carrier With {.TwoLetter = "SQ", .ThreeCode = "618", .File = "SQ618"}
        Assert.Equal(5, setup.SetCarrierName(New App, "SQ618.cc5"))
        setup.Carrier.PrinterType = "Canon LX 760"
        Assert.Equal(5, setup.SetCarrierName(New App, "SQ618.cc5"))
    End Sub

    <Fact>
    Public Sub GetIniStringArraysAndExistSameData_LookOnlyInsideTheSection()
        Dim ini As String = WriteIni()
        Dim setup As New CarrierSetupLibrary.CarrierSetupLibrary
        Dim line As String = Nothing

        ' The first iKeyLen characters of a line are its key.
        Assert.Equal(5L, setup.GetIniStringArrays("[AIRLINECODE]", "205=NH", 6, line, ini))
        ' With iKeyLen 6, the first six characters "205=NH" are compared. The result is the
        ' matching line's zero-based index in the file, 5, and line receives the whole line.
        Assert.Equal("205=NH,NH205", line)
        ' "RED=00" exists only under [Distination], so the search gives -1 and an empty line.
        Assert.Equal(-1L, setup.GetIniStringArrays("[AIRLINECODE]", "RED=00", 6, line, ini))
        Assert.Equal("", line)

        ' A whole line, and only under its own header.
        Assert.True(setup.ExistSameData("[AIRLINECODE]", "131=JL,JL131", ini))
        Assert.False(setup.ExistSameData("[AIRLINECODE]", "131=JL,OTHER", ini))
        ' This line exists, but under [AIRLINE], so it does not count.
        Assert.False(setup.ExistSameData("[AIRLINECODE]", "JL=131,JL131", ini))
    End Sub

    <Fact>
    Public Sub SetIniStringArrays_ReplacesTheLineWithTheSameKeyOrAddsOneAtTheSectionEnd()
        Dim ini As String = WriteIni()
        Dim setup As New CarrierSetupLibrary.CarrierSetupLibrary

        ' The line whose first six characters match "131=JL" is replaced.
        Assert.True(setup.SetIniStringArrays("[AIRLINECODE]", "131=JL", 6, "131=JL,JL999", ini))
        ' "988=OZ" is new, so it goes after "205=NH" and before the blank line that ends the
        ' section.
        Assert.True(setup.SetIniStringArrays("[AIRLINECODE]", "988=OZ", 6, "988=OZ,OZ988", ini))
        Assert.Equal({"[AIRLINE]", "JL=131,JL131", "", "[AIRLINECODE]", "131=JL,JL999", "205=NH,NH205", "988=OZ,OZ988", "",
                      "[Distination]", "RED=001,0"}, File.ReadAllLines(ini))

        ' A section with no entries yet, before another header and at the end of the file.
        File.WriteAllLines(ini, {"[AIRLINECODE]", "[Distination]"})
        ' A section with no entries gets the new line straight after its header, before the next
        ' header.
        Assert.True(setup.SetIniStringArrays("[AIRLINECODE]", "988=OZ", 6, "988=OZ,OZ988", ini))
        ' At the end of the file the line is also added, and no message is shown.
        Assert.Empty(Answering(Sub() setup.SetIniStringArrays("[Distination]", "RED=00", 6, "RED=001,0", ini)))
        Assert.Equal({"[AIRLINECODE]", "988=OZ,OZ988", "[Distination]", "RED=001,0"}, File.ReadAllLines(ini))
    End Sub

    Private Function WriteIni() As String
        Directory.CreateDirectory(mstrRoot)
        Dim ini As String = Path.Combine(mstrRoot, "D5500DRV.ini")
        ' Blank lines close the first two sections, so added entries must go in before them.
        File.WriteAllLines(ini, {"[AIRLINE]", "JL=131,JL131", "", "[AIRLINECODE]", "131=JL,JL131", "205=NH,NH205", "",
                                 "[Distination]", "RED=001,0"})
        Return ini
    End Function

    ' The dialog as the program opens it (start mode 0), with the file and folder filled in.
    Private Shared Function ShowSetup(file As String, folder As String) As CarrierSetup.frmCarrierSetup
        Dim frm As New CarrierSetup.frmCarrierSetup
        ' Show runs the form's Load before the text boxes are filled, as when the program opens
        ' the dialog.
        frm.Show()
        ' The Controls indexer looks only at direct children, so these controls must sit on the
        ' form itself.
        frm.Controls("txtFile").Text = file
        frm.Controls("txtFolder").Text = folder
        Return frm
    End Function

    Private Shared Sub ClickOK(frm As Form)
        ' PerformClick raises Click as a user click would.
        CType(frm.Controls("cmdOK"), Button).PerformClick()
    End Sub

End Class
