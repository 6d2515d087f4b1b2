''' <summary>
''' ラベルのメイン種類 (LabelItem.LabelMainType の値): コンビ、マスタ、ハウス。
''' </summary>
Public Enum EnumLabelItemType
    Combi = 1
    Mw = 2
    Hw = 3
End Enum
