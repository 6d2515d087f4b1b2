''' <summary>
''' A dialog that lets the user choose whether an exported freight data file gets a header line, and
''' edit the header title used for each of 14 fields. On load, SetExportItems fills a grid with one
''' row per field (name, description, saved title) and shows or hides rows according to the assigned
''' LabelItem. OK saves the checkbox and, when it is checked, every grid title back to My.Settings.
''' GetHeaderTitle hands the grid titles to the caller. LabelItem must be assigned before the form
''' loads, because SetExportItems reads it.
''' </summary>
Public Class frmExportFreightData

    ''' <summary>
    ''' Assigned through the LabelItem property and read by SetExportItems. If it is still Nothing
    ''' when the form loads, the With block there throws a NullReferenceException.
    ''' </summary>
    Private mobjLabelItem As CALPSLibrary.LabelItem
    Private mstrFileName As String
    ''' <summary>
    ''' Mirrors chkHeader.Checked. It is updated only in chkHeader_CheckedChanged.
    ''' </summary>
    Private mblnEnabledHeader As Boolean

    ''' <summary>
    ''' Grid row n maps to setting FileHeadern for n from 0 to 13. Hidden rows are saved too,
    ''' because rows are read by index whatever their visibility. Reordering rows in SetExportItems
    ''' means changing this method and GetHeaderTitle to match.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' The flag is saved even when unchecked. In that case the title settings are left as they
        ' were, so they reappear the next time the header is turned on.
        My.Settings.UseFileHeader = Me.chkHeader.Checked

        If chkHeader.Checked = True Then
            With Me.dgvMain
                ' An empty cell has a Nothing value and is stored as an empty string, so the
                ' setting never holds Nothing.
                If (.Rows(0).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader0 = CType(.Rows(0).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader0 = ""
                End If
                If (.Rows(1).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader1 = CType(.Rows(1).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader1 = ""
                End If
                If (.Rows(2).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader2 = CType(.Rows(2).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader2 = ""
                End If
                If (.Rows(3).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader3 = CType(.Rows(3).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader3 = ""
                End If
                If (.Rows(4).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader4 = CType(.Rows(4).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader4 = ""
                End If
                If (.Rows(5).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader5 = CType(.Rows(5).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader5 = ""
                End If
                If (.Rows(6).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader6 = CType(.Rows(6).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader6 = ""
                End If
                If (.Rows(7).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader7 = CType(.Rows(7).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader7 = ""
                End If
                If (.Rows(8).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader8 = CType(.Rows(8).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader8 = ""
                End If
                If (.Rows(9).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader9 = CType(.Rows(9).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader9 = ""
                End If
                If (.Rows(10).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader10 = CType(.Rows(10).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader10 = ""
                End If
                If (.Rows(11).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader11 = CType(.Rows(11).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader11 = ""
                End If
                If (.Rows(12).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader12 = CType(.Rows(12).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader12 = ""
                End If
                If (.Rows(13).Cells(2).Value IsNot Nothing) Then
                    My.Settings.FileHeader13 = CType(.Rows(13).Cells(2).Value, String)
                Else
                    My.Settings.FileHeader13 = ""
                End If
            End With
        End If

        ' Tells the caller of ShowDialog that the user confirmed the export settings.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Closes without touching My.Settings, so every saved value stays as it was.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmExportFreightData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetExportItems()
    End Sub

    Private Sub SetExportItems()
        ' The initial state of the checkbox and grid comes from the last saved choice.
        Dim blnEnabled As Boolean = My.Settings.UseFileHeader
        Me.dgvMain.Enabled = blnEnabled
        Me.lblCaption.Enabled = blnEnabled
        ' If this changes the checkbox state, chkHeader_CheckedChanged runs, applies the same
        ' enable and colour state, and sets mblnEnabledHeader. The two lines above cover the case
        ' where the state does not change.
        Me.chkHeader.Checked = blnEnabled

        If blnEnabled Then
            Me.dgvMain.ForeColor = Color.Black
        Else
            Me.dgvMain.ForeColor = Color.Gray
        End If

        ' Creates rows 0 to 13. The visibility rules, the captions, OK_Button_Click and
        ' GetHeaderTitle all address these rows by fixed index.
        dgvMain.Rows.Add(14)

        With Me.mobjLabelItem
            ' Rows 0 to 4 are master fields, shown for All or MasterOnly. Rows 5 to 11 are house
            ' fields, shown for All or HouseOnly. Some rows also need a PrintSetting flag. For
            ' example, with HouseOnly and EnabledColor False, rows 0 to 4 and row 8 are hidden.
            ' Rows 10 and 11 then still depend on EnabledDevPieces and EnabledPieceNo.
            Me.dgvMain.Rows(0).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.MasterOnly)
            Me.dgvMain.Rows(1).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.MasterOnly)
            Me.dgvMain.Rows(2).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.MasterOnly)
            Me.dgvMain.Rows(3).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.MasterOnly)
            Me.dgvMain.Rows(4).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.MasterOnly) And .PrintSetting.EnabledPieces
            Me.dgvMain.Rows(5).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.HouseOnly)
            Me.dgvMain.Rows(6).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.HouseOnly)
            Me.dgvMain.Rows(7).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.HouseOnly)
            Me.dgvMain.Rows(8).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.HouseOnly) And .PrintSetting.EnabledColor
            Me.dgvMain.Rows(9).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.HouseOnly)
            Me.dgvMain.Rows(10).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.HouseOnly) And .PrintSetting.EnabledDevPieces
            Me.dgvMain.Rows(11).Visible = (.LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.All Or .LabelMainType = CALPSLibrary.LabelItem.eLabelMainType.HouseOnly) And .PrintSetting.EnabledPieceNo
            ' Row 12 depends only on EnabledAddInfo, whatever the label type. Row 13 is never
            ' hidden here.
            Me.dgvMain.Rows(12).Visible = .PrintSetting.EnabledAddInfo
        End With

        ' Each row shows the field name in cell 0 and a description in cell 1. Cell 2 holds the
        ' saved header title, and it is the only cell read back by OK_Button_Click and
        ' GetHeaderTitle.
        With Me.dgvMain.Rows(0)
            .Cells(0).Value = "Airline"
            .Cells(1).Value = "キャリアの2レター"
            .Cells(2).Value = My.Settings.FileHeader0
        End With
        With Me.dgvMain.Rows(1)
            .Cells(0).Value = "Airline Code"
            .Cells(1).Value = "キャリアの3コード"
            .Cells(2).Value = My.Settings.FileHeader1
        End With
        With Me.dgvMain.Rows(2)
            .Cells(0).Value = "M/AWB No"
            .Cells(1).Value = "Air Waybill Number（8桁）"
            .Cells(2).Value = My.Settings.FileHeader2
        End With
        With Me.dgvMain.Rows(3)
            .Cells(0).Value = "M/仕向地"
            .Cells(1).Value = "マスターの仕向地"
            .Cells(2).Value = My.Settings.FileHeader3
        End With
        With Me.dgvMain.Rows(4)
            .Cells(0).Value = "M/個数"
            .Cells(1).Value = "マスターの個数"
            .Cells(2).Value = My.Settings.FileHeader4
        End With
        With Me.dgvMain.Rows(5)
            .Cells(0).Value = "House Name"
            .Cells(1).Value = "House Air Waybill NumberのPrefix"
            .Cells(2).Value = My.Settings.FileHeader5
        End With
        With Me.dgvMain.Rows(6)
            .Cells(0).Value = "H/AWB No"
            .Cells(1).Value = "House Nameを除いたHouse Air Waybill Number"
            .Cells(2).Value = My.Settings.FileHeader6
        End With
        With Me.dgvMain.Rows(7)
            .Cells(0).Value = "H/仕向地"
            .Cells(1).Value = "ハウスの仕向地"
            .Cells(2).Value = My.Settings.FileHeader7
        End With
        With Me.dgvMain.Rows(8)
            .Cells(0).Value = "色分け"
            .Cells(1).Value = "色分けに使用する3文字"
            .Cells(2).Value = My.Settings.FileHeader8
        End With
        With Me.dgvMain.Rows(9)
            .Cells(0).Value = "H/個数"
            .Cells(1).Value = "ハウスの総数"
            .Cells(2).Value = My.Settings.FileHeader9
        End With
        With Me.dgvMain.Rows(10)
            .Cells(0).Value = "H/分割搬入個数"
            .Cells(1).Value = "ハウスの分割搬入個数"
            .Cells(2).Value = My.Settings.FileHeader10
        End With
        With Me.dgvMain.Rows(11)
            .Cells(0).Value = "H/Piece No"
            .Cells(1).Value = "HWB Piece No."
            .Cells(2).Value = My.Settings.FileHeader11
        End With
        With Me.dgvMain.Rows(12)
            .Cells(0).Value = "付加情報"
            .Cells(1).Value = "ラベルの最下部に印字するコメント"
            .Cells(2).Value = My.Settings.FileHeader12
        End With
        ' Label print count. This row has no visibility rule above, so it is always shown.
        With Me.dgvMain.Rows(13)
            .Cells(0).Value = "印刷枚数"
            .Cells(1).Value = "ラベルの印刷枚数"
            .Cells(2).Value = My.Settings.FileHeader13
        End With
    End Sub

    ''' <summary>
    ''' Keeps the grid and caption enabled state and the grey text in step with the checkbox. It
    ''' applies the same rule as SetExportItems, so changing one means changing both.
    ''' </summary>
    Private Sub chkHeader_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHeader.CheckedChanged
        Me.mblnEnabledHeader = Me.chkHeader.Checked
        Me.dgvMain.Enabled = mblnEnabledHeader
        Me.lblCaption.Enabled = mblnEnabledHeader

        If mblnEnabledHeader Then
            Me.dgvMain.ForeColor = Color.Black
        Else
            Me.dgvMain.ForeColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' Must be set before the form is shown, because the Load handler uses it to decide which rows
    ''' are visible.
    ''' </summary>
    Property LabelItem() As CALPSLibrary.LabelItem
        Get
            Return Me.mobjLabelItem
        End Get
        Set(ByVal value As CALPSLibrary.LabelItem)
            Me.mobjLabelItem = value
        End Set
    End Property

    ''' <summary>
    ''' Stored and returned as given. Nothing in this form reads it.
    ''' </summary>
    Property FileName() As String
        Get
            Return Me.mstrFileName
        End Get
        Set(ByVal value As String)
            Me.mstrFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Returns a 14-element array, since astr(13) gives indices 0 to 13. It reads the grid directly
    ''' rather than My.Settings, so it reflects the current edits even after Cancel or with the
    ''' header unchecked. Hidden rows are included. Unlike OK_Button_Click, an empty cell yields
    ''' Nothing here, not an empty string.
    ''' </summary>
    Function GetHeaderTitle() As String()
        Dim astr(13) As String

        ' The bounds run from 0 to 13, matching the 14 rows added in SetExportItems. The grid must
        ' hold at least that many rows, or the row lookup throws.
        For i As Integer = LBound(astr) To UBound(astr)
            astr(i) = CType(Me.dgvMain.Rows(i).Cells(2).Value, String)
        Next

        Return astr
    End Function
End Class
