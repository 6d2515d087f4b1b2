<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHeader = New System.Windows.Forms.Label
        Me.cmdShell = New System.Windows.Forms.Button
        Me.grpBasic = New System.Windows.Forms.GroupBox
        Me.txtInputType = New System.Windows.Forms.TextBox
        Me.lblInputType = New System.Windows.Forms.Label
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.lblFile = New System.Windows.Forms.Label
        Me.txtLabel = New System.Windows.Forms.TextBox
        Me.lblLabel = New System.Windows.Forms.Label
        Me.txtForm = New System.Windows.Forms.TextBox
        Me.lblForm = New System.Windows.Forms.Label
        Me.txtRequest = New System.Windows.Forms.TextBox
        Me.lblRequest = New System.Windows.Forms.Label
        Me.grpDetail = New System.Windows.Forms.GroupBox
        Me.lblEnabledAddInfo = New System.Windows.Forms.Label
        Me.txtEnabledAddInfo = New System.Windows.Forms.TextBox
        Me.lblEnabledDevPieces = New System.Windows.Forms.Label
        Me.txtEnabledDevPieces = New System.Windows.Forms.TextBox
        Me.lblEnabledColor = New System.Windows.Forms.Label
        Me.txtEnabledColor = New System.Windows.Forms.TextBox
        Me.lblEnabledPieces = New System.Windows.Forms.Label
        Me.txtEnabledPieces = New System.Windows.Forms.TextBox
        Me.lblCheckPieces = New System.Windows.Forms.Label
        Me.txtCheckPieces = New System.Windows.Forms.TextBox
        Me.txtCheckHAWBNo = New System.Windows.Forms.TextBox
        Me.lblCheckHAWBNo = New System.Windows.Forms.Label
        Me.txtCheckMAWBNo = New System.Windows.Forms.TextBox
        Me.lblCheckMAWBNo = New System.Windows.Forms.Label
        Me.txtAirlineMethod = New System.Windows.Forms.TextBox
        Me.lblAirlineMethod = New System.Windows.Forms.Label
        Me.lblHouseName = New System.Windows.Forms.Label
        Me.txtHouseName = New System.Windows.Forms.TextBox
        Me.grpBasic.SuspendLayout()
        Me.grpDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(9, 12)
        Me.lblHeader.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(380, 54)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "ここで表示されているのはラベルを発行するデータの入力設定です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "編集はできません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "編集は「航空貨物ラベル作" & _
            "成ソフト」のメンテナンスから行います。"
        '
        'cmdShell
        '
        Me.cmdShell.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdShell.Location = New System.Drawing.Point(12, 72)
        Me.cmdShell.Name = "cmdShell"
        Me.cmdShell.Size = New System.Drawing.Size(370, 27)
        Me.cmdShell.TabIndex = 1
        Me.cmdShell.Text = "航空貨物ラベル作成ソフトの起動"
        Me.cmdShell.UseVisualStyleBackColor = True
        '
        'grpBasic
        '
        Me.grpBasic.Controls.Add(Me.txtInputType)
        Me.grpBasic.Controls.Add(Me.lblInputType)
        Me.grpBasic.Controls.Add(Me.txtFile)
        Me.grpBasic.Controls.Add(Me.lblFile)
        Me.grpBasic.Controls.Add(Me.txtLabel)
        Me.grpBasic.Controls.Add(Me.lblLabel)
        Me.grpBasic.Controls.Add(Me.txtForm)
        Me.grpBasic.Controls.Add(Me.lblForm)
        Me.grpBasic.Controls.Add(Me.txtRequest)
        Me.grpBasic.Controls.Add(Me.lblRequest)
        Me.grpBasic.Enabled = False
        Me.grpBasic.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpBasic.Location = New System.Drawing.Point(12, 105)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.Size = New System.Drawing.Size(370, 119)
        Me.grpBasic.TabIndex = 2
        Me.grpBasic.TabStop = False
        Me.grpBasic.Text = "基本設定"
        '
        'txtInputType
        '
        Me.txtInputType.BackColor = System.Drawing.SystemColors.Control
        Me.txtInputType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInputType.Location = New System.Drawing.Point(85, 94)
        Me.txtInputType.Name = "txtInputType"
        Me.txtInputType.ReadOnly = True
        Me.txtInputType.Size = New System.Drawing.Size(279, 18)
        Me.txtInputType.TabIndex = 9
        '
        'lblInputType
        '
        Me.lblInputType.AutoSize = True
        Me.lblInputType.Location = New System.Drawing.Point(6, 94)
        Me.lblInputType.Name = "lblInputType"
        Me.lblInputType.Size = New System.Drawing.Size(61, 18)
        Me.lblInputType.TabIndex = 8
        Me.lblInputType.Text = "入力形式:"
        '
        'txtFile
        '
        Me.txtFile.BackColor = System.Drawing.SystemColors.Control
        Me.txtFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFile.Location = New System.Drawing.Point(85, 76)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(279, 18)
        Me.txtFile.TabIndex = 7
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(6, 76)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(73, 18)
        Me.lblFile.TabIndex = 6
        Me.lblFile.Text = "ファイル名:"
        '
        'txtLabel
        '
        Me.txtLabel.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel.Location = New System.Drawing.Point(85, 57)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.ReadOnly = True
        Me.txtLabel.Size = New System.Drawing.Size(279, 18)
        Me.txtLabel.TabIndex = 5
        '
        'lblLabel
        '
        Me.lblLabel.AutoSize = True
        Me.lblLabel.Location = New System.Drawing.Point(6, 57)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(73, 18)
        Me.lblLabel.TabIndex = 4
        Me.lblLabel.Text = "ラベル種類:"
        '
        'txtForm
        '
        Me.txtForm.BackColor = System.Drawing.SystemColors.Control
        Me.txtForm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtForm.Location = New System.Drawing.Point(85, 39)
        Me.txtForm.Name = "txtForm"
        Me.txtForm.ReadOnly = True
        Me.txtForm.Size = New System.Drawing.Size(279, 18)
        Me.txtForm.TabIndex = 3
        '
        'lblForm
        '
        Me.lblForm.AutoSize = True
        Me.lblForm.Location = New System.Drawing.Point(6, 39)
        Me.lblForm.Name = "lblForm"
        Me.lblForm.Size = New System.Drawing.Size(61, 18)
        Me.lblForm.TabIndex = 2
        Me.lblForm.Text = "フォーム:"
        '
        'txtRequest
        '
        Me.txtRequest.BackColor = System.Drawing.SystemColors.Control
        Me.txtRequest.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRequest.Location = New System.Drawing.Point(85, 21)
        Me.txtRequest.Name = "txtRequest"
        Me.txtRequest.ReadOnly = True
        Me.txtRequest.Size = New System.Drawing.Size(279, 18)
        Me.txtRequest.TabIndex = 1
        '
        'lblRequest
        '
        Me.lblRequest.AutoSize = True
        Me.lblRequest.Location = New System.Drawing.Point(6, 21)
        Me.lblRequest.Name = "lblRequest"
        Me.lblRequest.Size = New System.Drawing.Size(49, 18)
        Me.lblRequest.TabIndex = 0
        Me.lblRequest.Text = "依頼元:"
        '
        'grpDetail
        '
        Me.grpDetail.Controls.Add(Me.lblEnabledAddInfo)
        Me.grpDetail.Controls.Add(Me.txtEnabledAddInfo)
        Me.grpDetail.Controls.Add(Me.lblEnabledDevPieces)
        Me.grpDetail.Controls.Add(Me.txtEnabledDevPieces)
        Me.grpDetail.Controls.Add(Me.lblEnabledColor)
        Me.grpDetail.Controls.Add(Me.txtEnabledColor)
        Me.grpDetail.Controls.Add(Me.lblEnabledPieces)
        Me.grpDetail.Controls.Add(Me.txtEnabledPieces)
        Me.grpDetail.Controls.Add(Me.lblCheckPieces)
        Me.grpDetail.Controls.Add(Me.txtCheckPieces)
        Me.grpDetail.Controls.Add(Me.txtCheckHAWBNo)
        Me.grpDetail.Controls.Add(Me.lblCheckHAWBNo)
        Me.grpDetail.Controls.Add(Me.txtCheckMAWBNo)
        Me.grpDetail.Controls.Add(Me.lblCheckMAWBNo)
        Me.grpDetail.Controls.Add(Me.txtAirlineMethod)
        Me.grpDetail.Controls.Add(Me.lblAirlineMethod)
        Me.grpDetail.Controls.Add(Me.lblHouseName)
        Me.grpDetail.Controls.Add(Me.txtHouseName)
        Me.grpDetail.Enabled = False
        Me.grpDetail.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpDetail.Location = New System.Drawing.Point(12, 230)
        Me.grpDetail.Name = "grpDetail"
        Me.grpDetail.Size = New System.Drawing.Size(370, 187)
        Me.grpDetail.TabIndex = 3
        Me.grpDetail.TabStop = False
        Me.grpDetail.Text = "詳細設定"
        '
        'lblEnabledAddInfo
        '
        Me.lblEnabledAddInfo.AutoSize = True
        Me.lblEnabledAddInfo.Location = New System.Drawing.Point(6, 162)
        Me.lblEnabledAddInfo.Name = "lblEnabledAddInfo"
        Me.lblEnabledAddInfo.Size = New System.Drawing.Size(101, 18)
        Me.lblEnabledAddInfo.TabIndex = 16
        Me.lblEnabledAddInfo.Text = "付加情報 の使用:"
        '
        'txtEnabledAddInfo
        '
        Me.txtEnabledAddInfo.AcceptsTab = True
        Me.txtEnabledAddInfo.BackColor = System.Drawing.SystemColors.Control
        Me.txtEnabledAddInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEnabledAddInfo.Location = New System.Drawing.Point(179, 162)
        Me.txtEnabledAddInfo.Name = "txtEnabledAddInfo"
        Me.txtEnabledAddInfo.ReadOnly = True
        Me.txtEnabledAddInfo.Size = New System.Drawing.Size(185, 18)
        Me.txtEnabledAddInfo.TabIndex = 17
        '
        'lblEnabledDevPieces
        '
        Me.lblEnabledDevPieces.AutoSize = True
        Me.lblEnabledDevPieces.Location = New System.Drawing.Point(6, 144)
        Me.lblEnabledDevPieces.Name = "lblEnabledDevPieces"
        Me.lblEnabledDevPieces.Size = New System.Drawing.Size(125, 18)
        Me.lblEnabledDevPieces.TabIndex = 14
        Me.lblEnabledDevPieces.Text = "分割搬入個数 の使用:"
        '
        'txtEnabledDevPieces
        '
        Me.txtEnabledDevPieces.BackColor = System.Drawing.SystemColors.Control
        Me.txtEnabledDevPieces.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEnabledDevPieces.Location = New System.Drawing.Point(179, 144)
        Me.txtEnabledDevPieces.Name = "txtEnabledDevPieces"
        Me.txtEnabledDevPieces.ReadOnly = True
        Me.txtEnabledDevPieces.Size = New System.Drawing.Size(185, 18)
        Me.txtEnabledDevPieces.TabIndex = 15
        '
        'lblEnabledColor
        '
        Me.lblEnabledColor.AutoSize = True
        Me.lblEnabledColor.Location = New System.Drawing.Point(6, 126)
        Me.lblEnabledColor.Name = "lblEnabledColor"
        Me.lblEnabledColor.Size = New System.Drawing.Size(65, 18)
        Me.lblEnabledColor.TabIndex = 12
        Me.lblEnabledColor.Text = "色 の使用:"
        '
        'txtEnabledColor
        '
        Me.txtEnabledColor.BackColor = System.Drawing.SystemColors.Control
        Me.txtEnabledColor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEnabledColor.Location = New System.Drawing.Point(179, 126)
        Me.txtEnabledColor.Name = "txtEnabledColor"
        Me.txtEnabledColor.ReadOnly = True
        Me.txtEnabledColor.Size = New System.Drawing.Size(185, 18)
        Me.txtEnabledColor.TabIndex = 13
        '
        'lblEnabledPieces
        '
        Me.lblEnabledPieces.AutoSize = True
        Me.lblEnabledPieces.Location = New System.Drawing.Point(6, 108)
        Me.lblEnabledPieces.Name = "lblEnabledPieces"
        Me.lblEnabledPieces.Size = New System.Drawing.Size(92, 18)
        Me.lblEnabledPieces.TabIndex = 10
        Me.lblEnabledPieces.Text = "M/個数 の使用:"
        '
        'txtEnabledPieces
        '
        Me.txtEnabledPieces.BackColor = System.Drawing.SystemColors.Control
        Me.txtEnabledPieces.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEnabledPieces.Location = New System.Drawing.Point(179, 108)
        Me.txtEnabledPieces.Name = "txtEnabledPieces"
        Me.txtEnabledPieces.ReadOnly = True
        Me.txtEnabledPieces.Size = New System.Drawing.Size(185, 18)
        Me.txtEnabledPieces.TabIndex = 11
        '
        'lblCheckPieces
        '
        Me.lblCheckPieces.AutoSize = True
        Me.lblCheckPieces.Location = New System.Drawing.Point(6, 90)
        Me.lblCheckPieces.Name = "lblCheckPieces"
        Me.lblCheckPieces.Size = New System.Drawing.Size(125, 18)
        Me.lblCheckPieces.TabIndex = 8
        Me.lblCheckPieces.Text = "個数 の入力チェック:"
        '
        'txtCheckPieces
        '
        Me.txtCheckPieces.BackColor = System.Drawing.SystemColors.Control
        Me.txtCheckPieces.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCheckPieces.Location = New System.Drawing.Point(179, 90)
        Me.txtCheckPieces.Name = "txtCheckPieces"
        Me.txtCheckPieces.ReadOnly = True
        Me.txtCheckPieces.Size = New System.Drawing.Size(185, 18)
        Me.txtCheckPieces.TabIndex = 9
        '
        'txtCheckHAWBNo
        '
        Me.txtCheckHAWBNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCheckHAWBNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCheckHAWBNo.Location = New System.Drawing.Point(179, 72)
        Me.txtCheckHAWBNo.Name = "txtCheckHAWBNo"
        Me.txtCheckHAWBNo.ReadOnly = True
        Me.txtCheckHAWBNo.Size = New System.Drawing.Size(185, 18)
        Me.txtCheckHAWBNo.TabIndex = 7
        '
        'lblCheckHAWBNo
        '
        Me.lblCheckHAWBNo.AutoSize = True
        Me.lblCheckHAWBNo.Location = New System.Drawing.Point(6, 72)
        Me.lblCheckHAWBNo.Name = "lblCheckHAWBNo"
        Me.lblCheckHAWBNo.Size = New System.Drawing.Size(167, 18)
        Me.lblCheckHAWBNo.TabIndex = 6
        Me.lblCheckHAWBNo.Text = "H/AWB No. の入力チェック:"
        '
        'txtCheckMAWBNo
        '
        Me.txtCheckMAWBNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCheckMAWBNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCheckMAWBNo.Location = New System.Drawing.Point(179, 54)
        Me.txtCheckMAWBNo.Name = "txtCheckMAWBNo"
        Me.txtCheckMAWBNo.ReadOnly = True
        Me.txtCheckMAWBNo.Size = New System.Drawing.Size(185, 18)
        Me.txtCheckMAWBNo.TabIndex = 5
        '
        'lblCheckMAWBNo
        '
        Me.lblCheckMAWBNo.AutoSize = True
        Me.lblCheckMAWBNo.Location = New System.Drawing.Point(6, 54)
        Me.lblCheckMAWBNo.Name = "lblCheckMAWBNo"
        Me.lblCheckMAWBNo.Size = New System.Drawing.Size(168, 18)
        Me.lblCheckMAWBNo.TabIndex = 4
        Me.lblCheckMAWBNo.Text = "M/AWB No. の入力チェック:"
        '
        'txtAirlineMethod
        '
        Me.txtAirlineMethod.BackColor = System.Drawing.SystemColors.Control
        Me.txtAirlineMethod.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAirlineMethod.Location = New System.Drawing.Point(179, 36)
        Me.txtAirlineMethod.Name = "txtAirlineMethod"
        Me.txtAirlineMethod.ReadOnly = True
        Me.txtAirlineMethod.Size = New System.Drawing.Size(185, 18)
        Me.txtAirlineMethod.TabIndex = 3
        '
        'lblAirlineMethod
        '
        Me.lblAirlineMethod.AutoSize = True
        Me.lblAirlineMethod.Location = New System.Drawing.Point(6, 36)
        Me.lblAirlineMethod.Name = "lblAirlineMethod"
        Me.lblAirlineMethod.Size = New System.Drawing.Size(109, 18)
        Me.lblAirlineMethod.TabIndex = 2
        Me.lblAirlineMethod.Text = "Airlineの入力設定:"
        '
        'lblHouseName
        '
        Me.lblHouseName.AutoSize = True
        Me.lblHouseName.Location = New System.Drawing.Point(6, 18)
        Me.lblHouseName.Name = "lblHouseName"
        Me.lblHouseName.Size = New System.Drawing.Size(88, 18)
        Me.lblHouseName.TabIndex = 0
        Me.lblHouseName.Text = "House Name:"
        '
        'txtHouseName
        '
        Me.txtHouseName.BackColor = System.Drawing.SystemColors.Control
        Me.txtHouseName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHouseName.Location = New System.Drawing.Point(179, 18)
        Me.txtHouseName.Name = "txtHouseName"
        Me.txtHouseName.ReadOnly = True
        Me.txtHouseName.Size = New System.Drawing.Size(185, 18)
        Me.txtHouseName.TabIndex = 1
        '
        'frmInputSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 428)
        Me.Controls.Add(Me.grpDetail)
        Me.Controls.Add(Me.grpBasic)
        Me.Controls.Add(Me.cmdShell)
        Me.Controls.Add(Me.lblHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInputSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "入力設定"
        Me.grpBasic.ResumeLayout(False)
        Me.grpBasic.PerformLayout()
        Me.grpDetail.ResumeLayout(False)
        Me.grpDetail.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents cmdShell As System.Windows.Forms.Button
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents txtInputType As System.Windows.Forms.TextBox
    Friend WithEvents lblInputType As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents lblLabel As System.Windows.Forms.Label
    Friend WithEvents txtForm As System.Windows.Forms.TextBox
    Friend WithEvents lblForm As System.Windows.Forms.Label
    Friend WithEvents txtRequest As System.Windows.Forms.TextBox
    Friend WithEvents lblRequest As System.Windows.Forms.Label
    Friend WithEvents grpDetail As System.Windows.Forms.GroupBox
    Friend WithEvents lblHouseName As System.Windows.Forms.Label
    Friend WithEvents txtHouseName As System.Windows.Forms.TextBox
    Friend WithEvents lblAirlineMethod As System.Windows.Forms.Label
    Friend WithEvents txtAirlineMethod As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckHAWBNo As System.Windows.Forms.Label
    Friend WithEvents txtCheckMAWBNo As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckMAWBNo As System.Windows.Forms.Label
    Friend WithEvents txtCheckHAWBNo As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckPieces As System.Windows.Forms.Label
    Friend WithEvents txtCheckPieces As System.Windows.Forms.TextBox
    Friend WithEvents lblEnabledDevPieces As System.Windows.Forms.Label
    Friend WithEvents txtEnabledDevPieces As System.Windows.Forms.TextBox
    Friend WithEvents lblEnabledColor As System.Windows.Forms.Label
    Friend WithEvents txtEnabledColor As System.Windows.Forms.TextBox
    Friend WithEvents lblEnabledPieces As System.Windows.Forms.Label
    Friend WithEvents txtEnabledPieces As System.Windows.Forms.TextBox
    Friend WithEvents txtEnabledAddInfo As System.Windows.Forms.TextBox
    Friend WithEvents lblEnabledAddInfo As System.Windows.Forms.Label
End Class
