<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrinter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.lblPrinter = New System.Windows.Forms.Label
        Me.cmbPrinter = New System.Windows.Forms.ComboBox
        Me.grpComment = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblComment9 = New System.Windows.Forms.Label
        Me.lblComment8 = New System.Windows.Forms.Label
        Me.lblComment7 = New System.Windows.Forms.Label
        Me.lblComment6 = New System.Windows.Forms.Label
        Me.lblComment5 = New System.Windows.Forms.Label
        Me.lblComment4 = New System.Windows.Forms.Label
        Me.lblComment3 = New System.Windows.Forms.Label
        Me.lblComment2 = New System.Windows.Forms.Label
        Me.lblComment1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblPrinterType = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpComment.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(522, 293)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(186, 33)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(96, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(87, 27)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(87, 27)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'lblPrinter
        '
        Me.lblPrinter.AutoSize = True
        Me.lblPrinter.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrinter.Location = New System.Drawing.Point(12, 15)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(139, 18)
        Me.lblPrinter.TabIndex = 1
        Me.lblPrinter.Text = "使用するプリンター(&S):"
        '
        'cmbPrinter
        '
        Me.cmbPrinter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinter.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPrinter.FormattingEnabled = True
        Me.cmbPrinter.Location = New System.Drawing.Point(157, 12)
        Me.cmbPrinter.Name = "cmbPrinter"
        Me.cmbPrinter.Size = New System.Drawing.Size(547, 26)
        Me.cmbPrinter.TabIndex = 2
        '
        'grpComment
        '
        Me.grpComment.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpComment.Controls.Add(Me.Label1)
        Me.grpComment.Controls.Add(Me.Label2)
        Me.grpComment.Controls.Add(Me.Label3)
        Me.grpComment.Controls.Add(Me.Label4)
        Me.grpComment.Controls.Add(Me.lblComment9)
        Me.grpComment.Controls.Add(Me.lblComment8)
        Me.grpComment.Controls.Add(Me.lblComment7)
        Me.grpComment.Controls.Add(Me.lblComment6)
        Me.grpComment.Controls.Add(Me.lblComment5)
        Me.grpComment.Controls.Add(Me.lblComment4)
        Me.grpComment.Controls.Add(Me.lblComment3)
        Me.grpComment.Controls.Add(Me.lblComment2)
        Me.grpComment.Controls.Add(Me.lblComment1)
        Me.grpComment.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpComment.Location = New System.Drawing.Point(12, 70)
        Me.grpComment.Name = "grpComment"
        Me.grpComment.Size = New System.Drawing.Size(692, 217)
        Me.grpComment.TabIndex = 3
        Me.grpComment.TabStop = False
        Me.grpComment.Text = "使用するプリンターについて"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(177, 91)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(485, 36)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "カラーラベルプリンター Canon LX-D5500 から内部制御用のコマンドが発行されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "航空貨物ラベルは出力されなくなりますので、通常は選択しないでください。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 91)
        Me.Label2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 18)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "- Canon LX-D5500"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(177, 51)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(509, 36)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "カラーラベルプリンター Canon LX-D5500 から航空貨物ラベルを発行する際に使用します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "通常はこの " & Global.Microsoft.VisualBasic.ChrW(34) & "Canon LX-D5500(NE)" & Global.Microsoft.VisualBasic.ChrW(34) & " を選択してください" & _
            "。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 51)
        Me.Label4.Margin = New System.Windows.Forms.Padding(13, 6, 3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(155, 18)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "- Canon LX-D5500(NE)"
        '
        'lblComment9
        '
        Me.lblComment9.AutoSize = True
        Me.lblComment9.Enabled = False
        Me.lblComment9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment9.Location = New System.Drawing.Point(169, 247)
        Me.lblComment9.Margin = New System.Windows.Forms.Padding(3)
        Me.lblComment9.Name = "lblComment9"
        Me.lblComment9.Size = New System.Drawing.Size(387, 24)
        Me.lblComment9.TabIndex = 10
        Me.lblComment9.Text = "カラーラベルプリンター Canon P-640L から内部制御用のコマンドが発行されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "航空貨物ラベルは出力されなくなりますので、通常は選択しないでください。"
        Me.lblComment9.Visible = False
        '
        'lblComment8
        '
        Me.lblComment8.AutoSize = True
        Me.lblComment8.Enabled = False
        Me.lblComment8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment8.Location = New System.Drawing.Point(17, 217)
        Me.lblComment8.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me.lblComment8.Name = "lblComment8"
        Me.lblComment8.Size = New System.Drawing.Size(88, 12)
        Me.lblComment8.TabIndex = 9
        Me.lblComment8.Text = "- Canon P-640L"
        Me.lblComment8.Visible = False
        '
        'lblComment7
        '
        Me.lblComment7.AutoSize = True
        Me.lblComment7.Enabled = False
        Me.lblComment7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment7.Location = New System.Drawing.Point(169, 217)
        Me.lblComment7.Margin = New System.Windows.Forms.Padding(3)
        Me.lblComment7.Name = "lblComment7"
        Me.lblComment7.Size = New System.Drawing.Size(411, 24)
        Me.lblComment7.TabIndex = 8
        Me.lblComment7.Text = "カラーラベルプリンター Canon P-640L から航空貨物ラベルを発行する際に使用します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "キャリアのロゴ" & _
            "は出力されず、文字は赤色で印字されるなど制限があります。"
        Me.lblComment7.Visible = False
        '
        'lblComment6
        '
        Me.lblComment6.AutoSize = True
        Me.lblComment6.Enabled = False
        Me.lblComment6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment6.Location = New System.Drawing.Point(19, 247)
        Me.lblComment6.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me.lblComment6.Name = "lblComment6"
        Me.lblComment6.Size = New System.Drawing.Size(111, 12)
        Me.lblComment6.TabIndex = 7
        Me.lblComment6.Text = "- Canon P-640L(NE)"
        Me.lblComment6.Visible = False
        '
        'lblComment5
        '
        Me.lblComment5.AutoSize = True
        Me.lblComment5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment5.Location = New System.Drawing.Point(177, 175)
        Me.lblComment5.Margin = New System.Windows.Forms.Padding(3)
        Me.lblComment5.Name = "lblComment5"
        Me.lblComment5.Size = New System.Drawing.Size(468, 36)
        Me.lblComment5.TabIndex = 6
        Me.lblComment5.Text = "カラーラベルプリンター Canon LX 760 から内部制御用のコマンドが発行されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "航空貨物ラベルは出力されなくなりますので、通常は選択しないでください。"
        '
        'lblComment4
        '
        Me.lblComment4.AutoSize = True
        Me.lblComment4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment4.Location = New System.Drawing.Point(16, 175)
        Me.lblComment4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me.lblComment4.Name = "lblComment4"
        Me.lblComment4.Size = New System.Drawing.Size(97, 18)
        Me.lblComment4.TabIndex = 5
        Me.lblComment4.Text = "- Canon LX 760"
        '
        'lblComment3
        '
        Me.lblComment3.AutoSize = True
        Me.lblComment3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment3.Location = New System.Drawing.Point(177, 133)
        Me.lblComment3.Margin = New System.Windows.Forms.Padding(3)
        Me.lblComment3.Name = "lblComment3"
        Me.lblComment3.Size = New System.Drawing.Size(492, 36)
        Me.lblComment3.TabIndex = 4
        Me.lblComment3.Text = "カラーラベルプリンター Canon LX 760 から航空貨物ラベルを発行する際に使用します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Canon LX 760から発行する場合は、この " & Global.Microsoft.VisualBasic.ChrW(34) & "Canon" & _
            " LX 760(NE)" & Global.Microsoft.VisualBasic.ChrW(34) & " を選択してください。"
        '
        'lblComment2
        '
        Me.lblComment2.AutoSize = True
        Me.lblComment2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment2.Location = New System.Drawing.Point(16, 133)
        Me.lblComment2.Margin = New System.Windows.Forms.Padding(13, 6, 3, 3)
        Me.lblComment2.Name = "lblComment2"
        Me.lblComment2.Size = New System.Drawing.Size(136, 18)
        Me.lblComment2.TabIndex = 3
        Me.lblComment2.Text = "- Canon LX 760(NE)"
        '
        'lblComment1
        '
        Me.lblComment1.AutoSize = True
        Me.lblComment1.Location = New System.Drawing.Point(6, 24)
        Me.lblComment1.Margin = New System.Windows.Forms.Padding(3)
        Me.lblComment1.Name = "lblComment1"
        Me.lblComment1.Size = New System.Drawing.Size(440, 18)
        Me.lblComment1.TabIndex = 2
        Me.lblComment1.Text = "ここではラベルを発行するために使用するプリンタードライバーを指定します。"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(154, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "プリンターのタイプ:"
        '
        'lblPrinterType
        '
        Me.lblPrinterType.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrinterType.Location = New System.Drawing.Point(281, 46)
        Me.lblPrinterType.Name = "lblPrinterType"
        Me.lblPrinterType.Size = New System.Drawing.Size(421, 18)
        Me.lblPrinterType.TabIndex = 5
        Me.lblPrinterType.Text = "プリンターのタイプ:"
        '
        'frmPrinter
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(719, 332)
        Me.Controls.Add(Me.lblPrinterType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grpComment)
        Me.Controls.Add(Me.cmbPrinter)
        Me.Controls.Add(Me.lblPrinter)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrinter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "プリンターの選択"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpComment.ResumeLayout(False)
        Me.grpComment.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents cmbPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents grpComment As System.Windows.Forms.GroupBox
    Friend WithEvents lblComment2 As System.Windows.Forms.Label
    Friend WithEvents lblComment1 As System.Windows.Forms.Label
    Friend WithEvents lblComment5 As System.Windows.Forms.Label
    Friend WithEvents lblComment4 As System.Windows.Forms.Label
    Friend WithEvents lblComment3 As System.Windows.Forms.Label
    Friend WithEvents lblComment7 As System.Windows.Forms.Label
    Friend WithEvents lblComment6 As System.Windows.Forms.Label
    Friend WithEvents lblComment9 As System.Windows.Forms.Label
    Friend WithEvents lblComment8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPrinterType As System.Windows.Forms.Label

End Class
