<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFont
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.lblToolStrip = New System.Windows.Forms.Label
        Me.lblToolStripSample = New System.Windows.Forms.Label
        Me.cmdToolStrip = New System.Windows.Forms.Button
        Me.lblTab = New System.Windows.Forms.Label
        Me.lblTabSample = New System.Windows.Forms.Label
        Me.cmdTab = New System.Windows.Forms.Button
        Me.lblFreightData = New System.Windows.Forms.Label
        Me.lblFreightDataSample = New System.Windows.Forms.Label
        Me.cmdFreightData = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(175, 134)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 38)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(4, 6)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(88, 25)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(102, 6)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(88, 25)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'lblToolStrip
        '
        Me.lblToolStrip.AutoSize = True
        Me.lblToolStrip.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToolStrip.Location = New System.Drawing.Point(12, 17)
        Me.lblToolStrip.Name = "lblToolStrip"
        Me.lblToolStrip.Size = New System.Drawing.Size(100, 18)
        Me.lblToolStrip.TabIndex = 7
        Me.lblToolStrip.Text = "ツールバー(&T):"
        '
        'lblToolStripSample
        '
        Me.lblToolStripSample.BackColor = System.Drawing.Color.White
        Me.lblToolStripSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblToolStripSample.Location = New System.Drawing.Point(121, 12)
        Me.lblToolStripSample.Name = "lblToolStripSample"
        Me.lblToolStripSample.Size = New System.Drawing.Size(160, 28)
        Me.lblToolStripSample.TabIndex = 8
        Me.lblToolStripSample.Text = "Aa あア亜"
        Me.lblToolStripSample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdToolStrip
        '
        Me.cmdToolStrip.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdToolStrip.Location = New System.Drawing.Point(293, 12)
        Me.cmdToolStrip.Name = "cmdToolStrip"
        Me.cmdToolStrip.Size = New System.Drawing.Size(75, 28)
        Me.cmdToolStrip.TabIndex = 9
        Me.cmdToolStrip.Text = "変更(&D)..."
        Me.cmdToolStrip.UseVisualStyleBackColor = True
        '
        'lblTab
        '
        Me.lblTab.AutoSize = True
        Me.lblTab.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTab.Location = New System.Drawing.Point(12, 57)
        Me.lblTab.Name = "lblTab"
        Me.lblTab.Size = New System.Drawing.Size(100, 18)
        Me.lblTab.TabIndex = 10
        Me.lblTab.Text = "タブ(&A):"
        '
        'lblTabSample
        '
        Me.lblTabSample.BackColor = System.Drawing.Color.White
        Me.lblTabSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTabSample.Location = New System.Drawing.Point(121, 52)
        Me.lblTabSample.Name = "lblTabSample"
        Me.lblTabSample.Size = New System.Drawing.Size(160, 28)
        Me.lblTabSample.TabIndex = 11
        Me.lblTabSample.Text = "Aa あア亜"
        Me.lblTabSample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdTab
        '
        Me.cmdTab.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdTab.Location = New System.Drawing.Point(293, 52)
        Me.cmdTab.Name = "cmdTab"
        Me.cmdTab.Size = New System.Drawing.Size(75, 28)
        Me.cmdTab.TabIndex = 12
        Me.cmdTab.Text = "変更(&E)..."
        Me.cmdTab.UseVisualStyleBackColor = True
        '
        'lblFreightData
        '
        Me.lblFreightData.AutoSize = True
        Me.lblFreightData.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFreightData.Location = New System.Drawing.Point(12, 97)
        Me.lblFreightData.Name = "lblFreightData"
        Me.lblFreightData.Size = New System.Drawing.Size(100, 18)
        Me.lblFreightData.TabIndex = 13
        Me.lblFreightData.Text = "入力データ(&G):"
        '
        'lblFreightDataSample
        '
        Me.lblFreightDataSample.BackColor = System.Drawing.Color.White
        Me.lblFreightDataSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFreightDataSample.Location = New System.Drawing.Point(121, 92)
        Me.lblFreightDataSample.Name = "lblFreightDataSample"
        Me.lblFreightDataSample.Size = New System.Drawing.Size(160, 28)
        Me.lblFreightDataSample.TabIndex = 14
        Me.lblFreightDataSample.Text = "Aa あア亜"
        Me.lblFreightDataSample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdFreightData
        '
        Me.cmdFreightData.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdFreightData.Location = New System.Drawing.Point(293, 92)
        Me.cmdFreightData.Name = "cmdFreightData"
        Me.cmdFreightData.Size = New System.Drawing.Size(75, 28)
        Me.cmdFreightData.TabIndex = 15
        Me.cmdFreightData.Text = "変更(&F)..."
        Me.cmdFreightData.UseVisualStyleBackColor = True
        '
        'frmFont
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(382, 184)
        Me.Controls.Add(Me.cmdToolStrip)
        Me.Controls.Add(Me.lblToolStripSample)
        Me.Controls.Add(Me.lblToolStrip)
        Me.Controls.Add(Me.cmdTab)
        Me.Controls.Add(Me.lblTabSample)
        Me.Controls.Add(Me.lblTab)
        Me.Controls.Add(Me.cmdFreightData)
        Me.Controls.Add(Me.lblFreightDataSample)
        Me.Controls.Add(Me.lblFreightData)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFont"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "フォントの指定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblToolStrip As System.Windows.Forms.Label
    Friend WithEvents lblToolStripSample As System.Windows.Forms.Label
    Friend WithEvents cmdToolStrip As System.Windows.Forms.Button
    Friend WithEvents lblTab As System.Windows.Forms.Label
    Friend WithEvents lblTabSample As System.Windows.Forms.Label
    Friend WithEvents cmdTab As System.Windows.Forms.Button
    Friend WithEvents lblFreightData As System.Windows.Forms.Label
    Friend WithEvents lblFreightDataSample As System.Windows.Forms.Label
    Friend WithEvents cmdFreightData As System.Windows.Forms.Button
End Class
