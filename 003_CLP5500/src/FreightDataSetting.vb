''' <summary>
''' 入力グリッドのレイアウト。FreightDataGridView が FreightDataSetting.bin へ
''' BinaryFormatter で保存し、次回読み込む。初期値はデザイナーの列幅とヘッダーの高さ。
''' </summary>
<Serializable()> _
Public Class FreightDataSetting
    Public mintColWidth0 As Integer = 45        'PrintTarget1
    Public mintColWidth1 As Integer = 45        'Printed1
    Public mintColWidth2 As Integer = 90        'CarrierLogo1
    Public mintColWidth3 As Integer = 80        'Airline1
    Public mintColWidth4 As Integer = 90        'AirlineCode1
    Public mintColWidth5 As Integer = 80        'MAWBNo1
    Public mintColWidth6 As Integer = 80        'MDestination1
    Public mintColWidth7 As Integer = 80        'MPieces1
    Public mintColWidth8 As Integer = 90        'HouseName1
    Public mintColWidth9 As Integer = 80        'HAWBNo1
    Public mintColWidth10 As Integer = 80       'HDestination1
    Public mintColWidth11 As Integer = 80       'Color1
    Public mintColWidth12 As Integer = 80       'HPieces1
    Public mintColWidth13 As Integer = 80       'HDevPieces1
    Public mintColWidth14 As Integer = 80       'HPieceNo1
    Public mintColWidth15 As Integer = 80       'AddInfo1
    Public mintColWidth16 As Integer = 80       'PrintValue1

    Public mintColumnHeadersHeight As Integer = 36
End Class
