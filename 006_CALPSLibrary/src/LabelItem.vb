''' <summary>
''' Holds one label entry: forwarder code, registration number, main and sub label type, label name
''' and a Target flag, plus the PrintSetting and FreightData objects tied to it. Every property is a
''' plain get/set over a private field with no validation, so each value is whatever the caller last
''' assigned, or Nothing, 0 or False if never set. Instances are created by LabelItems.Add, which
''' also writes into Key the string it used as the collection key.
''' </summary>
<System.Runtime.InteropServices.ProgId("LabelItem_NET.LabelItem")> Public Class LabelItem
    Inherits CALPSLibrary.App

    ''' <summary>
    ''' ラベル種類 (LabelMainType): 1 combi, 2 master, 3 house.
    ''' </summary>
    Public Enum eLabelMainType
        ''' <summary>
        ''' Names for the values kept in LabelMainType; that property is typed Integer rather than
        ''' this enum, so nothing limits it to 1 through 3 and any other number is stored as given.
        ''' </summary>
        All = 1
        MasterOnly = 2
        HouseOnly = 3
    End Enum

    ''' <summary>
    ''' Public field rather than a property; LabelItems.Add sets it to the key passed to the
    ''' Collection, or to an empty string when the item was added without one, so for keyed items it
    ''' matches the string LabelItems.Item and Remove accept.
    ''' </summary>
    Public Key As String

    Private mobjApp As CALPSLibrary.App
    Private mstrForwarderCode As String         'DB.荷主CD
    Private mintRegNumber As Integer            'DB.登録番号
    Private mintLabelMainType As Integer        'DB.ラベルタイプ
    Private mintLabelSubType As Integer         'DB.ラベルタイプ
    Private mstrLabelName As String             'DB.ラベル名
    Private mblnTarget As Boolean
    ''' <summary>
    ''' Held by reference: PrintSetting is a class, so the getter hands back the same instance and
    ''' changes made through it show up on this LabelItem.
    ''' </summary>
    Private mobjPrintSetting As CALPSLibrary.PrintSetting
    Private mobjFreightData As CALPSLibrary.FreightData

    Property ForwarderCode() As String
        Get
            ForwarderCode = mstrForwarderCode
        End Get
        Set(ByVal Value As String)
            mstrForwarderCode = Value
        End Set
    End Property

    Property RegNumber() As Integer
        Get
            RegNumber = mintRegNumber
        End Get
        Set(ByVal Value As Integer)
            mintRegNumber = Value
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

    Property LabelName() As String
        Get
            LabelName = mstrLabelName
        End Get
        Set(ByVal Value As String)
            mstrLabelName = Value
        End Set
    End Property

    Property Target() As Boolean
        Get
            Target = mblnTarget
        End Get
        Set(ByVal Value As Boolean)
            mblnTarget = Value
        End Set
    End Property

    '------------------------------------------------------------------------------------
    '   Type         : Property
    '   Name         : PrintSetting
    '   Inputs       : 
    '   Outputs      :
    '   Parameters   : PrintSetting対象
    '   Description  : ラベル設定レコードを表すPrintSettingオブジェクトを参照/設定します
    '   Return       : 
    '   Since        : '2007.1.24
    '------------------------------------------------------------------------------------
    Property PrintSetting() As CALPSLibrary.PrintSetting
        Get
            PrintSetting = mobjPrintSetting
        End Get
        Set(ByVal Value As CALPSLibrary.PrintSetting)
            mobjPrintSetting = Value
        End Set
    End Property

    '------------------------------------------------------------------------------------
    '   Type         : Property
    '   Name         : FreightData
    '   Inputs       : 
    '   Outputs      :
    '   Parameters   : FrightData対象
    '   Description  : FrightDataレコードを表すFreightDataオブジェクトを参照/設定します
    '   Return       : 
    '   Since        : '2007.1.24
    '------------------------------------------------------------------------------------
    Property FreightData() As CALPSLibrary.FreightData
        Get
            FreightData = mobjFreightData
        End Get
        Set(ByVal Value As CALPSLibrary.FreightData)
            mobjFreightData = Value
        End Set
    End Property

End Class
