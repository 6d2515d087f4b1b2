''' <summary>
''' One part of a house barcode: the fixed text or a label field between Header and Footer, placed
''' by Order (1 to 7, 0 = unused). No splits the parts between the two DG barcodes.
''' </summary>
Public Class Barcode
    ''' <summary>
    ''' The position of each part in PrintSetting.Barcodes.
    ''' </summary>
    Public Enum enmBarcodes
        [Const] = 0         '固定値
        HLBarcode = 1       'House Name
        NoChr = 2           'H/AWB No
        DestinationChr = 3  'H/仕向地
        DevPiecesChr = 4    '分割搬入個数
        PiecesChr = 5       'H/個数
        PieceCount = 6      'Piece No
    End Enum

    Public Property No As Integer
    Public Property Header As String
    Public Property Body As String
    Public Property Footer As String
    Public Property Order As Integer
End Class
