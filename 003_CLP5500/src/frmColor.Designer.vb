<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColor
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
        Me.lblGrid = New System.Windows.Forms.Label
        Me.pctGrid = New System.Windows.Forms.PictureBox
        Me.pctErrorCell = New System.Windows.Forms.PictureBox
        Me.lblErrorCell = New System.Windows.Forms.Label
        Me.cmdGrid = New System.Windows.Forms.Button
        Me.cmdErrorCell = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pctGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctErrorCell, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(121, 83)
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
        'lblGrid
        '
        Me.lblGrid.AutoSize = True
        Me.lblGrid.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGrid.Location = New System.Drawing.Point(12, 17)
        Me.lblGrid.Name = "lblGrid"
        Me.lblGrid.Size = New System.Drawing.Size(80, 18)
        Me.lblGrid.TabIndex = 1
        Me.lblGrid.Text = "グリッド(&G):"
        '
        'pctGrid
        '
        Me.pctGrid.BackColor = System.Drawing.Color.White
        Me.pctGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctGrid.Location = New System.Drawing.Point(121, 12)
        Me.pctGrid.Name = "pctGrid"
        Me.pctGrid.Size = New System.Drawing.Size(100, 28)
        Me.pctGrid.TabIndex = 2
        Me.pctGrid.TabStop = False
        '
        'pctErrorCell
        '
        Me.pctErrorCell.BackColor = System.Drawing.Color.White
        Me.pctErrorCell.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctErrorCell.Location = New System.Drawing.Point(121, 46)
        Me.pctErrorCell.Name = "pctErrorCell"
        Me.pctErrorCell.Size = New System.Drawing.Size(100, 28)
        Me.pctErrorCell.TabIndex = 3
        Me.pctErrorCell.TabStop = False
        '
        'lblErrorCell
        '
        Me.lblErrorCell.AutoSize = True
        Me.lblErrorCell.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblErrorCell.Location = New System.Drawing.Point(12, 51)
        Me.lblErrorCell.Name = "lblErrorCell"
        Me.lblErrorCell.Size = New System.Drawing.Size(103, 18)
        Me.lblErrorCell.TabIndex = 4
        Me.lblErrorCell.Text = "エラーのセル(&C):"
        '
        'cmdGrid
        '
        Me.cmdGrid.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdGrid.Location = New System.Drawing.Point(239, 12)
        Me.cmdGrid.Name = "cmdGrid"
        Me.cmdGrid.Size = New System.Drawing.Size(75, 28)
        Me.cmdGrid.TabIndex = 5
        Me.cmdGrid.Text = "変更(&D)..."
        Me.cmdGrid.UseVisualStyleBackColor = True
        '
        'cmdErrorCell
        '
        Me.cmdErrorCell.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdErrorCell.Location = New System.Drawing.Point(239, 46)
        Me.cmdErrorCell.Name = "cmdErrorCell"
        Me.cmdErrorCell.Size = New System.Drawing.Size(75, 28)
        Me.cmdErrorCell.TabIndex = 6
        Me.cmdErrorCell.Text = "変更(&E)..."
        Me.cmdErrorCell.UseVisualStyleBackColor = True
        '
        'frmColor
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(328, 133)
        Me.Controls.Add(Me.cmdErrorCell)
        Me.Controls.Add(Me.cmdGrid)
        Me.Controls.Add(Me.lblErrorCell)
        Me.Controls.Add(Me.pctErrorCell)
        Me.Controls.Add(Me.pctGrid)
        Me.Controls.Add(Me.lblGrid)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "色の指定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.pctGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctErrorCell, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblGrid As System.Windows.Forms.Label
    Friend WithEvents pctGrid As System.Windows.Forms.PictureBox
    Friend WithEvents pctErrorCell As System.Windows.Forms.PictureBox
    Friend WithEvents lblErrorCell As System.Windows.Forms.Label
    Friend WithEvents cmdGrid As System.Windows.Forms.Button
    Friend WithEvents cmdErrorCell As System.Windows.Forms.Button
End Class
