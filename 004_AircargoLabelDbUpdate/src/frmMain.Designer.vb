<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.lblLabel1 = New System.Windows.Forms.Label
        Me.lblLabel2 = New System.Windows.Forms.Label
        Me.txtFolder = New System.Windows.Forms.TextBox
        Me.lblLabel3 = New System.Windows.Forms.Label
        Me.cmdCommit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblLabel1
        '
        Me.lblLabel1.AutoSize = True
        Me.lblLabel1.Location = New System.Drawing.Point(12, 9)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(520, 36)
        Me.lblLabel1.TabIndex = 0
        Me.lblLabel1.Text = "このツールは「航空貨物ラベル作成 for LX-D5500」を HWB Piece No. に対応させるために、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "デー" & _
            "タベースファイルの構成を更新します。"
        '
        'lblLabel2
        '
        Me.lblLabel2.AutoSize = True
        Me.lblLabel2.Location = New System.Drawing.Point(12, 70)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(306, 18)
        Me.lblLabel2.TabIndex = 1
        Me.lblLabel2.Text = "データベースファイルが格納されているフォルダー(&F):"
        '
        'txtFolder
        '
        Me.txtFolder.Location = New System.Drawing.Point(324, 67)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.Size = New System.Drawing.Size(208, 25)
        Me.txtFolder.TabIndex = 2
        Me.txtFolder.Text = "C:\D5500LB"
        '
        'lblLabel3
        '
        Me.lblLabel3.AutoSize = True
        Me.lblLabel3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblLabel3.Location = New System.Drawing.Point(28, 95)
        Me.lblLabel3.Name = "lblLabel3"
        Me.lblLabel3.Size = New System.Drawing.Size(454, 54)
        Me.lblLabel3.TabIndex = 3
        Me.lblLabel3.Text = "通常は上記のフォルダーの場所を変更する必要はありません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cドライブの容量の制限で、「航空貨物ラベル作成 for LX-D5500」をDドライブに" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "インストールした場合は、""D:\D5500LB"" に変更してください。"
        '
        'cmdCommit
        '
        Me.cmdCommit.Location = New System.Drawing.Point(268, 172)
        Me.cmdCommit.Name = "cmdCommit"
        Me.cmdCommit.Size = New System.Drawing.Size(264, 30)
        Me.cmdCommit.TabIndex = 4
        Me.cmdCommit.Text = "データベースファイルの構成を変更する(&S)"
        Me.cmdCommit.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(550, 214)
        Me.Controls.Add(Me.cmdCommit)
        Me.Controls.Add(Me.lblLabel3)
        Me.Controls.Add(Me.txtFolder)
        Me.Controls.Add(Me.lblLabel2)
        Me.Controls.Add(Me.lblLabel1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "航空貨物ラベル作成 データベースファイルアップデートツール"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLabel1 As System.Windows.Forms.Label
    Friend WithEvents lblLabel2 As System.Windows.Forms.Label
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblLabel3 As System.Windows.Forms.Label
    Friend WithEvents cmdCommit As System.Windows.Forms.Button

End Class
