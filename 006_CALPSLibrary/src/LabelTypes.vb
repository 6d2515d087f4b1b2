''' <summary>
''' ラベル種類: 1 combi, 3 house (the house tables carry barNo for the DG barcode split).
''' </summary>
Public Enum enmLabelMainType
    CargoLabel = 1
    DGLabel = 3
End Enum

''' <summary>
''' ラベルタイプ of a label with a H/AWB No: 1 normal (8 characters), 2 and 3 ULD tags (12 and 16),
''' 4 with the House Name.
''' </summary>
Public Enum enmSubTypeCargo
    CargoHAWB = 1
    ULDTagAL2M = 2
    ULDTagAL2MALL = 3
    CargoHAWBALLCODE = 4
End Enum
