''' <summary>
''' One forwarder with the print settings of its labels. A forwarder file (.cf5) is this class
''' written by XmlSerializer.
''' </summary>
Public Class Forwarder
    Public Property Code As String              'フォワーダコード
    Public Property Name As String              'フォワーダ名称
    Public Property PrinterType As String       'プリンタ機種
    Public Property PrintSetting As PrintSetting()
End Class
