<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblLX760lbPath = New System.Windows.Forms.Label()
        Me.txtD5500lbPath = New System.Windows.Forms.TextBox()
        Me.cmdD5500Path = New System.Windows.Forms.Button()
        Me.chkFixedForwarder = New System.Windows.Forms.CheckBox()
        Me.chkUpperDestination = New System.Windows.Forms.CheckBox()
        Me.chkDefaultPrintValue = New System.Windows.Forms.CheckBox()
        Me.chkEnabledUnknownCarrier = New System.Windows.Forms.CheckBox()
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
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(304, 199)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(173, 34)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(80, 28)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(89, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(80, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'lblLX760lbPath
        '
        Me.lblLX760lbPath.AutoSize = True
        Me.lblLX760lbPath.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLX760lbPath.Location = New System.Drawing.Point(9, 14)
        Me.lblLX760lbPath.Margin = New System.Windows.Forms.Padding(5, 5, 5, 3)
        Me.lblLX760lbPath.Name = "lblLX760lbPath"
        Me.lblLX760lbPath.Size = New System.Drawing.Size(362, 18)
        Me.lblLX760lbPath.TabIndex = 1
        Me.lblLX760lbPath.Text = "航空貨物ラベル作成 for LX-D5500 のインストールフォルダー(&F)"
        '
        'txtD5500lbPath
        '
        Me.txtD5500lbPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD5500lbPath.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtD5500lbPath.Location = New System.Drawing.Point(12, 38)
        Me.txtD5500lbPath.Name = "txtD5500lbPath"
        Me.txtD5500lbPath.Size = New System.Drawing.Size(375, 25)
        Me.txtD5500lbPath.TabIndex = 2
        '
        'cmdD5500Path
        '
        Me.cmdD5500Path.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdD5500Path.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdD5500Path.Location = New System.Drawing.Point(393, 36)
        Me.cmdD5500Path.Name = "cmdD5500Path"
        Me.cmdD5500Path.Size = New System.Drawing.Size(80, 28)
        Me.cmdD5500Path.TabIndex = 3
        Me.cmdD5500Path.Text = "参照(&R)"
        Me.cmdD5500Path.UseVisualStyleBackColor = True
        '
        'chkFixedForwarder
        '
        Me.chkFixedForwarder.AutoSize = True
        Me.chkFixedForwarder.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFixedForwarder.Location = New System.Drawing.Point(12, 74)
        Me.chkFixedForwarder.Margin = New System.Windows.Forms.Padding(5, 8, 5, 5)
        Me.chkFixedForwarder.Name = "chkFixedForwarder"
        Me.chkFixedForwarder.Size = New System.Drawing.Size(178, 22)
        Me.chkFixedForwarder.TabIndex = 4
        Me.chkFixedForwarder.Text = "フォワーダーを固定する(&D)"
        Me.chkFixedForwarder.UseVisualStyleBackColor = True
        '
        'chkUpperDestination
        '
        Me.chkUpperDestination.AutoSize = True
        Me.chkUpperDestination.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkUpperDestination.Location = New System.Drawing.Point(12, 106)
        Me.chkUpperDestination.Margin = New System.Windows.Forms.Padding(5)
        Me.chkUpperDestination.Name = "chkUpperDestination"
        Me.chkUpperDestination.Size = New System.Drawing.Size(371, 22)
        Me.chkUpperDestination.TabIndex = 5
        Me.chkUpperDestination.Text = "Airline, 仕向地、House Name、H/AWB Noを大文字にする(&U)"
        Me.chkUpperDestination.UseVisualStyleBackColor = True
        '
        'chkDefaultPrintValue
        '
        Me.chkDefaultPrintValue.AutoSize = True
        Me.chkDefaultPrintValue.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDefaultPrintValue.Location = New System.Drawing.Point(12, 138)
        Me.chkDefaultPrintValue.Margin = New System.Windows.Forms.Padding(5)
        Me.chkDefaultPrintValue.Name = "chkDefaultPrintValue"
        Me.chkDefaultPrintValue.Size = New System.Drawing.Size(236, 22)
        Me.chkDefaultPrintValue.TabIndex = 6
        Me.chkDefaultPrintValue.Text = "数量を印刷枚数の初期値に反映する(&P)"
        Me.chkDefaultPrintValue.UseVisualStyleBackColor = True
        '
        'chkEnabledUnknownCarrier
        '
        Me.chkEnabledUnknownCarrier.AutoSize = True
        Me.chkEnabledUnknownCarrier.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkEnabledUnknownCarrier.Location = New System.Drawing.Point(12, 170)
        Me.chkEnabledUnknownCarrier.Margin = New System.Windows.Forms.Padding(5)
        Me.chkEnabledUnknownCarrier.Name = "chkEnabledUnknownCarrier"
        Me.chkEnabledUnknownCarrier.Size = New System.Drawing.Size(297, 22)
        Me.chkEnabledUnknownCarrier.TabIndex = 7
        Me.chkEnabledUnknownCarrier.Text = "登録されていないキャリアの入力を可能にする(&C)"
        Me.chkEnabledUnknownCarrier.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(489, 245)
        Me.Controls.Add(Me.chkEnabledUnknownCarrier)
        Me.Controls.Add(Me.chkDefaultPrintValue)
        Me.Controls.Add(Me.chkUpperDestination)
        Me.Controls.Add(Me.chkFixedForwarder)
        Me.Controls.Add(Me.cmdD5500Path)
        Me.Controls.Add(Me.txtD5500lbPath)
        Me.Controls.Add(Me.lblLX760lbPath)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "オプション"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblLX760lbPath As System.Windows.Forms.Label
    Friend WithEvents txtD5500lbPath As System.Windows.Forms.TextBox
    Friend WithEvents cmdD5500Path As System.Windows.Forms.Button
    Friend WithEvents chkFixedForwarder As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpperDestination As System.Windows.Forms.CheckBox
    Friend WithEvents chkDefaultPrintValue As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnabledUnknownCarrier As System.Windows.Forms.CheckBox
End Class
