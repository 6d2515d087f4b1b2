<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataGridViewEx
    Inherits System.Windows.Forms.DataGridView

    'コンポーネント一覧をクリーンアップするために Dispose をオーバーライドします。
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

    'メモ: 以下のプロシージャはWindows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.PrintTarget = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Printed = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.CarrierLogo = New System.Windows.Forms.DataGridViewImageColumn
        Me.Airline = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AirlineCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MAWBNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MDestination = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPieces = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HouseName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HAWBNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HDestination = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Color = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.HPieces = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HDevPieces = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AddInfo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PrintValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MPieces.DefaultCellStyle = DataGridViewCellStyle1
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.HPieces.DefaultCellStyle = DataGridViewCellStyle2
        Me.HPieces.HeaderText = "H/個数"
        Me.HPieces.MaxInputLength = 4
        Me.HPieces.Name = "HPieces"
        Me.HPieces.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HPieces.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HPieces.Width = 80
        '
        'HDevPieces
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.HDevPieces.DefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PrintValue.DefaultCellStyle = DataGridViewCellStyle4
        Me.PrintValue.HeaderText = "印刷枚数"
        Me.PrintValue.MaxInputLength = 4
        Me.PrintValue.Name = "PrintValue"
        Me.PrintValue.Width = 80
        '
        'RowTemplate
        '
        Me.RowTemplate.Height = 21
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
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

End Class
