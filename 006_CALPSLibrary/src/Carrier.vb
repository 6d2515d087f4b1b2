''' <summary>
''' One airline as a carrier file (.cc5) holds it: the file is this class written by XmlSerializer.
''' </summary>
Public Class Carrier
    Public Property Name As String              '航空会社名
    Public Property TwoLetter As String         '2レターコード
    Public Property ThreeCode As String         '3桁コード
    Public Property File As String              'ロゴファイル名
    Public Property PrinterType As String       'プリンタ機種
End Class
