Imports System.Windows.Forms
Imports CALPSLibrary

' 007_ForwarderSetup: a forwarder file (.cf5) goes into the label folder's LabelP.mdb and its forms
' into Form.
Public Class ForwarderSetupTests

    <Fact>
    Public Sub Import_AddsTheForwarderWithItsLabelsAndForms()
        Dim root As String = Path.Combine(Path.GetTempPath(), "ForwarderSetup" & Guid.NewGuid().ToString("N"))
        Dim lb As String = MakeSampleFolder(root)
        Dim frm As ForwarderSetup.frmForwarderSetup = Nothing
        ' As the program opens it (start mode 0), with the file and folder filled in; then OK.
        Dim import = Function(name As String) As List(Of String)
                         frm = New ForwarderSetup.frmForwarderSetup
                         frm.Show()
                         frm.Controls("txtFile").Text = Path.Combine(ProjectFolder(), "stubs", "samples", "forwarder", name, name & ".cf5")
                         frm.Controls("txtFolder").Text = lb
                         Return Answering(Sub() CType(frm.Controls("cmdOK"), Button).PerformClick())
                     End Function

        Assert.Equal({"OCN : オーシャン トランスポート を追加しました。"}, import("OCN"))
        Assert.True(frm.IsDisposed)

        Dim app As New App With {.LBFolder = lb}
        Assert.Equal("ｵｰｼｬﾝ ﾄﾗﾝｽﾎﾟｰﾄ", app.GetForwarders()("OCN").Name)
        Assert.Equal({"コンビ標準", "マスタ標準", "ハウス標準"}, app.GetLabelItems("OCN").Cast(Of LabelItem).Select(Function(i) i.LabelName))
        Assert.True(File.Exists(Path.Combine(lb, "Form", "OCNH1.frm")))

        ' SKY's seven barcodes need the database updated by 004 first: the failure is told and the
        ' form closes.
        Assert.Equal({"SKY : スカイ エクスプレス の追加に失敗しました。"}, import("SKY"))
        Assert.True(frm.IsDisposed)
        Directory.Delete(root, True)
    End Sub

End Class
