<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FreightDataGridView
    Inherits System.Windows.Forms.UserControl

    'UserControl は Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle0 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pctLogo = New System.Windows.Forms.PictureBox()
        Me.dgeDataGridViewEx = New CLP5500.DataGridViewEx()
        Me.PrintTarget1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Printed1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.CarrierLogo1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Airline1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AirlineCode1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MAWBNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MDestination1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPieces1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HouseName1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HAWBNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDestination1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Color1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.HPieces1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDevPieces1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HPieceNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddInfo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintValue1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgeFreightData = New CLP5500.DataGridViewEx()
        Me.PrintTarget = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Printed = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CarrierLogo = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Airline = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AirlineCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MAWBNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MDestination = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPieces = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HouseName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HAWBNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDestination = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Color = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.HPieces = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDevPieces = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgeDataGridViewEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgeFreightData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pctLogo
        '
        Me.pctLogo.Location = New System.Drawing.Point(147, 108)
        Me.pctLogo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pctLogo.Name = "pctLogo"
        Me.pctLogo.Size = New System.Drawing.Size(304, 72)
        Me.pctLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctLogo.TabIndex = 7
        Me.pctLogo.TabStop = False
        Me.pctLogo.Visible = False
        '
        'dgeDataGridViewEx
        '
        Me.dgeDataGridViewEx.AllowDrop = True
        Me.dgeDataGridViewEx.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgeDataGridViewEx.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgeDataGridViewEx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgeDataGridViewEx.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgeDataGridViewEx.ColumnHeadersHeight = 36
        Me.dgeDataGridViewEx.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PrintTarget1, Me.Printed1, Me.CarrierLogo1, Me.Airline1, Me.AirlineCode1, Me.MAWBNo1, Me.MDestination1, Me.MPieces1, Me.HouseName1, Me.HAWBNo1, Me.HDestination1, Me.Color1, Me.HPieces1, Me.HDevPieces1, Me.HPieceNo1, Me.AddInfo1, Me.PrintValue1})
        Me.dgeDataGridViewEx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgeDataGridViewEx.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dgeDataGridViewEx.Location = New System.Drawing.Point(0, 0)
        Me.dgeDataGridViewEx.Margin = New System.Windows.Forms.Padding(0)
        Me.dgeDataGridViewEx.Name = "dgeDataGridViewEx"
        Me.dgeDataGridViewEx.RowHeadersWidth = 30
        Me.dgeDataGridViewEx.RowTemplate.Height = 21
        Me.dgeDataGridViewEx.Size = New System.Drawing.Size(840, 174)
        Me.dgeDataGridViewEx.TabIndex = 6
        '
        'PrintTarget1
        '
        Me.PrintTarget1.HeaderText = "発行"
        Me.PrintTarget1.Image = My.Resources.Resources.NoImage
        Me.PrintTarget1.Name = "PrintTarget1"
        Me.PrintTarget1.ReadOnly = True
        Me.PrintTarget1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.PrintTarget1.Width = 45
        '
        'Printed1
        '
        Me.Printed1.HeaderText = "済"
        Me.Printed1.Image = My.Resources.Resources.NoImage
        Me.Printed1.Name = "Printed1"
        Me.Printed1.ReadOnly = True
        Me.Printed1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Printed1.Width = 45
        '
        'CarrierLogo1
        '
        Me.CarrierLogo1.HeaderText = "Airline Logo"
        Me.CarrierLogo1.Image = My.Resources.Resources.Unkouwn
        Me.CarrierLogo1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.CarrierLogo1.Name = "CarrierLogo1"
        Me.CarrierLogo1.ReadOnly = True
        Me.CarrierLogo1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CarrierLogo1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.CarrierLogo1.Width = 90
        '
        'Airline1
        '
        Me.Airline1.HeaderText = "Airline"
        Me.Airline1.MaxInputLength = 2
        Me.Airline1.Name = "Airline1"
        Me.Airline1.Width = 80
        '
        'AirlineCode1
        '
        Me.AirlineCode1.HeaderText = "Airline Code"
        Me.AirlineCode1.MaxInputLength = 3
        Me.AirlineCode1.Name = "AirlineCode1"
        Me.AirlineCode1.Width = 90
        '
        'MAWBNo1
        '
        Me.MAWBNo1.HeaderText = "M/AWB No"
        Me.MAWBNo1.MaxInputLength = 8
        Me.MAWBNo1.Name = "MAWBNo1"
        Me.MAWBNo1.Width = 80
        '
        'MDestination1
        '
        Me.MDestination1.HeaderText = "M/仕向地"
        Me.MDestination1.MaxInputLength = 3
        Me.MDestination1.Name = "MDestination1"
        Me.MDestination1.Width = 80
        '
        'MPieces1
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MPieces1.DefaultCellStyle = DataGridViewCellStyle24
        Me.MPieces1.HeaderText = "M/個数"
        Me.MPieces1.MaxInputLength = 4
        Me.MPieces1.Name = "MPieces1"
        Me.MPieces1.Width = 80
        '
        'HouseName1
        '
        Me.HouseName1.HeaderText = "House Name"
        Me.HouseName1.MaxInputLength = 5
        Me.HouseName1.Name = "HouseName1"
        Me.HouseName1.Width = 90
        '
        'HAWBNo1
        '
        Me.HAWBNo1.HeaderText = "H/AWB No"
        Me.HAWBNo1.MaxInputLength = 8
        Me.HAWBNo1.Name = "HAWBNo1"
        Me.HAWBNo1.Width = 80
        '
        'HDestination1
        '
        Me.HDestination1.HeaderText = "H/仕向地"
        Me.HDestination1.MaxInputLength = 3
        Me.HDestination1.Name = "HDestination1"
        Me.HDestination1.Width = 80
        '
        'Color1
        '
        Me.Color1.HeaderText = "色分け"
        Me.Color1.Name = "Color1"
        Me.Color1.Width = 80
        '
        'HPieces1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.HPieces1.DefaultCellStyle = DataGridViewCellStyle2
        Me.HPieces1.HeaderText = "H/個数"
        Me.HPieces1.MaxInputLength = 4
        Me.HPieces1.Name = "HPieces1"
        Me.HPieces1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HPieces1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HPieces1.Width = 80
        '
        'HDevPieces1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.HDevPieces1.DefaultCellStyle = DataGridViewCellStyle3
        Me.HDevPieces1.HeaderText = "H/分割搬入個数"
        Me.HDevPieces1.MaxInputLength = 4
        Me.HDevPieces1.Name = "HDevPieces1"
        Me.HDevPieces1.Width = 80
        '
        'HPieceNo1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.HPieceNo1.DefaultCellStyle = DataGridViewCellStyle4
        Me.HPieceNo1.HeaderText = "H/Piece No"
        Me.HPieceNo1.MaxInputLength = 50
        Me.HPieceNo1.Name = "HPieceNo1"
        Me.HPieceNo1.Width = 80
        '
        'AddInfo1
        '
        Me.AddInfo1.HeaderText = "付加情報"
        Me.AddInfo1.MaxInputLength = 30
        Me.AddInfo1.Name = "AddInfo1"
        Me.AddInfo1.Width = 80
        '
        'PrintValue1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PrintValue1.DefaultCellStyle = DataGridViewCellStyle5
        Me.PrintValue1.HeaderText = "発行枚数"
        Me.PrintValue1.MaxInputLength = 4
        Me.PrintValue1.Name = "PrintValue1"
        Me.PrintValue1.Width = 80
        '
        'dgeFreightData
        '
        Me.dgeFreightData.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgeFreightData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgeFreightData.ColumnHeadersHeight = 36
        Me.dgeFreightData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PrintTarget, Me.Printed, Me.CarrierLogo, Me.Airline, Me.AirlineCode, Me.MAWBNo, Me.MDestination, Me.MPieces, Me.HouseName, Me.HAWBNo, Me.HDestination, Me.Color, Me.HPieces, Me.HDevPieces, Me.AddInfo, Me.PrintValue})
        Me.dgeFreightData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgeFreightData.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dgeFreightData.Location = New System.Drawing.Point(3, 3)
        Me.dgeFreightData.Margin = New System.Windows.Forms.Padding(0)
        Me.dgeFreightData.Name = "dgeFreightData"
        Me.dgeFreightData.RowHeadersWidth = 30
        Me.dgeFreightData.RowTemplate.Height = 24
        Me.dgeFreightData.Size = New System.Drawing.Size(1002, 402)
        Me.dgeFreightData.TabIndex = 2
        '
        'PrintTarget
        '
        Me.PrintTarget.HeaderText = "印刷"
        Me.PrintTarget.Name = "PrintTarget"
        Me.PrintTarget.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PrintTarget.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.PrintTarget.Width = 80
        '
        'Printed
        '
        Me.Printed.HeaderText = "印刷済み"
        Me.Printed.Name = "Printed"
        Me.Printed.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Printed.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Printed.Visible = False
        Me.Printed.Width = 80
        '
        'CarrierLogo
        '
        Me.CarrierLogo.HeaderText = "キャリアロゴ"
        Me.CarrierLogo.Name = "CarrierLogo"
        Me.CarrierLogo.ReadOnly = True
        Me.CarrierLogo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CarrierLogo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.CarrierLogo.Width = 80
        '
        'Airline
        '
        Me.Airline.HeaderText = "Airline"
        Me.Airline.MaxInputLength = 2
        Me.Airline.Name = "Airline"
        Me.Airline.Width = 80
        '
        'AirlineCode
        '
        Me.AirlineCode.HeaderText = "Airline Code"
        Me.AirlineCode.MaxInputLength = 3
        Me.AirlineCode.Name = "AirlineCode"
        Me.AirlineCode.Width = 80
        '
        'MAWBNo
        '
        Me.MAWBNo.HeaderText = "M/AWM No"
        Me.MAWBNo.MaxInputLength = 8
        Me.MAWBNo.Name = "MAWBNo"
        Me.MAWBNo.Width = 80
        '
        'MDestination
        '
        Me.MDestination.HeaderText = "M/仕向地"
        Me.MDestination.MaxInputLength = 3
        Me.MDestination.Name = "MDestination"
        Me.MDestination.Width = 80
        '
        'MPieces
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MPieces.DefaultCellStyle = DataGridViewCellStyle6
        Me.MPieces.HeaderText = "M/個数"
        Me.MPieces.MaxInputLength = 4
        Me.MPieces.Name = "MPieces"
        Me.MPieces.Width = 80
        '
        'HouseName
        '
        Me.HouseName.HeaderText = "House Name"
        Me.HouseName.MaxInputLength = 5
        Me.HouseName.Name = "HouseName"
        Me.HouseName.Width = 80
        '
        'HAWBNo
        '
        Me.HAWBNo.HeaderText = "H/AWB No"
        Me.HAWBNo.MaxInputLength = 8
        Me.HAWBNo.Name = "HAWBNo"
        Me.HAWBNo.Width = 80
        '
        'HDestination
        '
        Me.HDestination.HeaderText = "H/仕向地"
        Me.HDestination.MaxInputLength = 3
        Me.HDestination.Name = "HDestination"
        Me.HDestination.Width = 80
        '
        'Color
        '
        Me.Color.HeaderText = "色分け"
        Me.Color.Name = "Color"
        Me.Color.Width = 80
        '
        'HPieces
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.HPieces.DefaultCellStyle = DataGridViewCellStyle7
        Me.HPieces.HeaderText = "H/個数"
        Me.HPieces.MaxInputLength = 4
        Me.HPieces.Name = "HPieces"
        Me.HPieces.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HPieces.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HPieces.Width = 80
        '
        'HDevPieces
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.HDevPieces.DefaultCellStyle = DataGridViewCellStyle8
        Me.HDevPieces.HeaderText = "H/分割搬入個数"
        Me.HDevPieces.MaxInputLength = 4
        Me.HDevPieces.Name = "HDevPieces"
        Me.HDevPieces.Width = 80
        '
        'AddInfo
        '
        Me.AddInfo.HeaderText = "付加情報"
        Me.AddInfo.MaxInputLength = 30
        Me.AddInfo.Name = "AddInfo"
        Me.AddInfo.Width = 80
        '
        'PrintValue
        '
        DataGridViewCellStyle0.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PrintValue.DefaultCellStyle = DataGridViewCellStyle0
        Me.PrintValue.HeaderText = "印刷枚数"
        Me.PrintValue.MaxInputLength = 4
        Me.PrintValue.Name = "PrintValue"
        Me.PrintValue.Width = 80
        '
        'FreightDataGridView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgeDataGridViewEx)
        Me.Controls.Add(Me.pctLogo)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FreightDataGridView"
        Me.Size = New System.Drawing.Size(840, 174)
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgeDataGridViewEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgeFreightData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents dgeFreightData As CLP5500.DataGridViewEx
    Friend WithEvents PrintTarget As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Printed As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CarrierLogo As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Airline As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AirlineCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MAWBNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MDestination As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPieces As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HouseName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HAWBNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HDestination As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Color As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents HPieces As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HDevPieces As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddInfo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents dgeDataGridViewEx As CLP5500.DataGridViewEx
    Friend WithEvents pctLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PrintTarget1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Printed1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents CarrierLogo1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Airline1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AirlineCode1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MAWBNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MDestination1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPieces1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HouseName1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HAWBNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HDestination1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Color1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents HPieces1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HDevPieces1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HPieceNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddInfo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintValue1 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
