''' <summary>
''' Carries one label setting record: form, label and file names, main and sub label type, call
''' name, airline method, a set of check and enable flags, and an array of Barcode objects. It has
''' no logic; each property reads or writes its backing field as is, and LabelItem exposes an
''' instance through its own PrintSetting property. Until assigned, strings and Barcodes are
''' Nothing, numbers are 0 and flags are False.
''' </summary>
Public Class PrintSetting
    Private mstrForm As String              '帳票名
    Private mstrLabel As String             'ラベル名
    Private mstrFile As String              'ファイル名
    ''' <summary>
    ''' Separate from LabelItem.LabelMainType; nothing here copies one into the other, so the two
    ''' can differ.
    ''' </summary>
    Private mintLabelMainType As Integer    'ラベルタイプ
    Private mintLabelSubType As Integer     'ラベルタイプ
    Private mstrHouseName As String         '呼出名
    ''' <summary>
    ''' Integer code with no range check; what each value means is decided by the code that reads
    ''' it.
    ''' </summary>
    Private mintAirlineMethod As Integer    '空港時局方法  
    Private mblnCheckMAWBNo As Boolean     'MAWB No有無
    Private mblnCheckHAWBNo As Boolean     'HAWB No有無
    Private mblnCheckPieces As Boolean     'Pieces有無
    Private mblnEnabledPieces As Boolean   'Pieces１個単位計上
    ''' <summary>
    ''' EnabledColor and EnabledColor2 are independent Booleans, so both can be True at once;
    ''' nothing here makes the three-colour and one-colour settings exclusive.
    ''' </summary>
    Private mblnEnabledColor As Boolean    'Color３色設定
    Private mblnEnabledColor2 As Boolean   'Color１色選択
    ''' <summary>
    ''' EnabledPieces and EnabledDevPieces are likewise stored separately with no rule linking them.
    ''' </summary>
    Private mblnEnabledDevPieces As Boolean 'Pieces分散計上可否
    Private mblnEnabledPieceNo As Boolean  'PieceLotNO計上
    Private mblnEnabledAddInfo As Boolean  '追加情報計上
    ''' <summary>
    ''' The array is stored and returned by reference without copying, so a caller that edits
    ''' elements of the array it got from Barcodes changes this object's data; the field stays
    ''' Nothing until Barcodes is set, so callers must check it before taking its length.
    ''' </summary>
    Private mobjBarcodes() As Barcode       'バーコードデータ

    Property Form() As String
        Get
            Form = mstrForm
        End Get
        Set(ByVal Value As String)
            mstrForm = Value
        End Set
    End Property

    Property Label() As String
        Get
            Label = mstrLabel
        End Get
        Set(ByVal Value As String)
            mstrLabel = Value
        End Set
    End Property

    Property File() As String
        Get
            File = mstrFile
        End Get
        Set(ByVal Value As String)
            mstrFile = Value
        End Set
    End Property

    Property LabelMainType() As Integer
        Get
            LabelMainType = mintLabelMainType
        End Get
        Set(ByVal Value As Integer)
            mintLabelMainType = Value
        End Set
    End Property

    Property LabelSubType() As Integer
        Get
            LabelSubType = mintLabelSubType
        End Get
        Set(ByVal Value As Integer)
            mintLabelSubType = Value
        End Set
    End Property

    Property HouseName() As String
        Get
            HouseName = mstrHouseName
        End Get
        Set(ByVal Value As String)
            mstrHouseName = Value
        End Set
    End Property

    Property AirlineMethod() As Integer
        Get
            AirlineMethod = mintAirlineMethod
        End Get
        Set(ByVal Value As Integer)
            mintAirlineMethod = Value
        End Set
    End Property

    Property CheckMAWBNo() As Boolean
        Get
            CheckMAWBNo = mblnCheckMAWBNo
        End Get
        Set(ByVal Value As Boolean)
            mblnCheckMAWBNo = Value
        End Set
    End Property

    Property CheckHAWBNo() As Boolean
        Get
            CheckHAWBNo = mblnCheckHAWBNo
        End Get
        Set(ByVal Value As Boolean)
            mblnCheckHAWBNo = Value
        End Set
    End Property

    Property CheckPieces() As Boolean
        Get
            CheckPieces = mblnCheckPieces
        End Get
        Set(ByVal Value As Boolean)
            mblnCheckPieces = Value
        End Set
    End Property

    Property EnabledPieces() As Boolean
        Get
            EnabledPieces = mblnEnabledPieces
        End Get
        Set(ByVal Value As Boolean)
            mblnEnabledPieces = Value
        End Set
    End Property

    Property EnabledColor() As Boolean
        Get
            EnabledColor = mblnEnabledColor
        End Get
        Set(ByVal Value As Boolean)
            mblnEnabledColor = Value
        End Set
    End Property

    Property EnabledColor2() As Boolean
        Get
            EnabledColor2 = mblnEnabledColor2
        End Get
        Set(ByVal Value As Boolean)
            mblnEnabledColor2 = Value
        End Set
    End Property

    Property EnabledDevPieces() As Boolean
        Get
            EnabledDevPieces = mblnEnabledDevPieces
        End Get
        Set(ByVal Value As Boolean)
            mblnEnabledDevPieces = Value
        End Set
    End Property

    Property EnabledPieceNo() As Boolean
        Get
            EnabledPieceNo = mblnEnabledPieceNo
        End Get
        Set(ByVal Value As Boolean)
            mblnEnabledPieceNo = Value
        End Set
    End Property

    Property EnabledAddInfo() As Boolean
        Get
            EnabledAddInfo = mblnEnabledAddInfo
        End Get
        Set(ByVal Value As Boolean)
            mblnEnabledAddInfo = Value
        End Set
    End Property

    Property Barcodes() As Barcode()
        Get
            Barcodes = mobjBarcodes
        End Get
        Set(ByVal Value As Barcode())
            ' Accepts Nothing or an empty array as given.
            mobjBarcodes = Value
        End Set
    End Property

End Class
