' Keeps an ArrayList of objects mirrored to an XML file: the changing operations rewrite the file
' through ExportXMLFile, and ImportXMLFile replaces the list with the file's contents. Callers set
' the element types with SetClassType before serializing and choose the file with SetXmlPath; with
' no path set, changes stay in memory only. Entries are matched late-bound on their request, form
' and label members, the shape of the nested favorite class.
Imports System
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.IO


Public Class clsXmlArrayList

    ''' <summary>
    ''' List returns this same object, so changes made through it reach the file only when a later
    ''' call exports.
    ''' </summary>
    Private m_ArrayList As ArrayList = New ArrayList
    Private m_strXmlPath As String = ""
    ''' <summary>
    ''' Extra types passed to XmlSerializer so it can write the ArrayList's elements; nothing is set
    ''' until SetClassType.
    ''' </summary>
    Private m_typClass() As Type
    ''' <summary>
    ''' Made once for m_typClass (SetClassType) and kept, because each new XmlSerializer with extra
    ''' types builds a new assembly that is never unloaded.
    ''' </summary>
    Private m_serializer As XmlSerializer

    Public Class favorite
        Public request As String
        Public form As String
        Public label As String
        ''' <summary>
        ''' Serialized under the element name "default" rather than the field name.
        ''' </summary>
        <XmlElement("default")> Public defaultValue As String
    End Class

#Region " ArrayList Wrapper "

    '--- Sortメソッド ----------------------------------------------------------
    Public Sub Sort(ByVal comparer As IComparer)
        m_ArrayList.Sort(comparer)

        'XMLファイルの書き出し
        ExportXMLFile()
    End Sub

    '--- RemoveAtメソッド ------------------------------------------------------
    '[引数]  Int32 index : 除外位置
    '[返値]  なし
    '[機能]  Arraylistオブジェクトの指定したIndex番目の要素を削除する
    '        このメソッドを呼ぶと、strXMLPathに指定されたファイルへ書き込む
    Public Sub RemoveAt(ByVal index As Integer)
        m_ArrayList.RemoveAt(index)

        'XMLファイルの書き出し
        ExportXMLFile()
    End Sub
    '--- RemoveAtメソッド ------------------------------------------------------
    '[引数]  object value : 要素
    '[返値]  Boolean : 削除した場合はTrue
    '[機能]  Arraylistオブジェクトから指定した要素と一致する要素を削除する
    '        このメソッドを呼ぶと、strXMLPathに指定されたファイルへ書き込む
    Public Function RemoveAt(ByVal value As Object) As Boolean
        ' Matches when the first three characters of the stored request and form equal the given
        ' request and form, and label is equal; for example, stored request "ABC-x" matches "ABC".
        ' A stored request or form shorter than three characters makes Substring throw. Only the
        ' first match is removed, and the file is written only then.
        Dim blnRtn As Boolean = False
        Dim blnFound As Boolean = False
        Dim intCnt As Integer = 0
        Dim objBuf As Object
        For Each objBuf In m_ArrayList
            '最初の3文字が一致すれば、すでに存在するものとする（デフォルト値を除外して検索）
            If objBuf.request.ToString().Substring(0, 3) = value.request Then
                If objBuf.form.ToString().Substring(0, 3) = value.form Then
                    If objBuf.label = value.label Then
                        blnFound = True
                        Exit For
                    End If
                End If
            End If
            ' Skipped by Exit For on a match, so intCnt ends as the matched entry's position.
            intCnt = intCnt + 1
        Next objBuf

        If blnFound = True Then
            m_ArrayList.RemoveAt(intCnt)

            'XMLファイルの書き出し
            ExportXMLFile()
            blnRtn = True
        End If

        Return blnRtn

    End Function

    '--- Clearメソッド ---------------------------------------------------------
    '[引数]  なし
    '[返値]  なし
    '[機能]  Arraylistオブジェクトの要素を全て削除する
    '        このメソッドを呼ぶと、strXMLPathに指定されたファイルへ書き込む
    Public Sub Clear()
        m_ArrayList.Clear()

        'XMLファイルの書き出し
        ExportXMLFile()
    End Sub

    '--- Insertメソッド --------------------------------------------------------
    '[引数]  Int32 index : 挿入する位置
    '        object value : 要素
    '[返値]  なし
    '[機能]  Arraylistオブジェクトに任意のObject要素を追加する
    '        このメソッドを呼ぶと、strXMLPathに指定されたファイルへ書き込む
    Public Sub Insert(ByVal index As Integer, ByVal value As Object)
        m_ArrayList.Insert(index, value)
        'XMLファイルの書き出し
        ExportXMLFile()

    End Sub

    '--- Addメソッド -----------------------------------------------------------
    '[引数]  object value : 要素
    '[返値]  Int32 : 現在の要素数 (失敗の場合は0を返す)
    '[機能]  Arraylistオブジェクトに任意のObject要素を追加する
    '        このメソッドを呼ぶと、strXMLPathに指定されたファイルへ書き込む
    Public Function Add(ByVal value As Object) As Integer

        ' A duplicate returns 0 and writes nothing; otherwise ArrayList.Add's zero-based index
        ' plus one is returned, for example the third item gives index 2 and returns 3.
        If ValueItemSearch(value) = True Then Return 0

        Dim intRtn As Integer = m_ArrayList.Add(value)
        intRtn = intRtn + 1

        'XMLファイルの書き出し
        ExportXMLFile()

        Return intRtn

    End Function

    ''' <summary>
    ''' Exact comparison of all three members, unlike RemoveAt(Object), which compares only
    ''' three-character prefixes.
    ''' </summary>
    Public Function ValueItemSearch(ByVal value As Object) As Boolean
        Dim objBuf As Object
        For Each objBuf In m_ArrayList
            If objBuf.request = value.request Then
                If objBuf.form = value.form Then
                    If objBuf.label = value.label Then
                        Return True
                    End If
                End If
            End If
        Next

        Return False
    End Function

#End Region

#Region " XMLIO "

    Public Sub ExportXMLFile()
        Dim streamFile As FileStream
        ' Built lazily and reused; SetClassType clears it so the next import or export builds one
        ' for the new types.
        If m_serializer Is Nothing Then m_serializer = New XmlSerializer(GetType(ArrayList), m_typClass)
        Dim serializer As XmlSerializer = m_serializer

        ' With no path set, nothing is written.
        If m_strXmlPath = "" Then Exit Sub

        Dim streamWriter As StreamWriter
        Try
            ' The list is written to memory first and the file is emptied only once that has
            ' succeeded, so the file holds the current list, and a failed write leaves it as it was.
            streamFile = New FileStream(m_strXmlPath, FileMode.OpenOrCreate)
            streamWriter = New StreamWriter(New MemoryStream)
        Catch ex As Exception
            Return
        End Try
        Try
            serializer.Serialize(streamWriter, m_ArrayList)
            streamWriter.Flush()
            streamFile.SetLength(0)
            CType(streamWriter.BaseStream, MemoryStream).WriteTo(streamFile)
        Catch ex As Exception
        Finally
            ' Closed whether serialization succeeded or its error was swallowed.
            streamFile.Close()
        End Try

    End Sub

    Public Sub ImportXMLFile()
        ' Reads from the SetXmlPath path; an empty path is not an existing file, so the list is
        ' just cleared.
        ImportXMLFile(m_strXmlPath)
    End Sub

    Public Sub ImportXMLFile(ByVal strXmlPath As String)
        Dim streamFile As FileStream
        Dim reader As StreamReader
        If m_serializer Is Nothing Then m_serializer = New XmlSerializer(GetType(ArrayList), m_typClass)
        Dim serializer As XmlSerializer = m_serializer

        'Clear
        m_ArrayList.Clear()

        ' The list is already emptied, so a missing file, or an open or parse failure below,
        ' leaves it empty.
        If Not (File.Exists(strXmlPath)) Then
            Exit Sub
        End If

        Try
            streamFile = New FileStream(strXmlPath, FileMode.Open)
            reader = New StreamReader(streamFile)
        Catch ex As Exception
            Return
        End Try
        Try
            ' Replaces the list object itself, so an ArrayList fetched earlier through List is no
            ' longer the one kept here.
            m_ArrayList = CType(serializer.Deserialize(reader), ArrayList)
        Catch ex As Exception
        Finally
            streamFile.Close()
        End Try

    End Sub

    '--- Listプロパティ-----------------------------------------------------------
    '[引数]  なし
    Public ReadOnly Property List() As ArrayList
        Get
            Return m_ArrayList
        End Get
    End Property

#End Region

#Region " Menber Public "

    '--- コンストラクタ --------------------------------------------------------
    '[引数]  なし
    '
    Public Sub New()
        m_strXmlPath = ""
    End Sub

    Public Function SetClassType(ByVal typType() As Type) As Boolean
        ' Dropping the cached serializer forces the next import or export to build one with these
        ' types.
        m_typClass = typType
        m_serializer = Nothing
    End Function

    Public Function SetXmlPath(ByVal strXmlPath As String) As Boolean
        Try
            ' Opened with OpenOrCreate only to test that the path is usable, creating an empty
            ' file if missing; no import is done here.
            Dim st As New FileStream(strXmlPath, FileMode.OpenOrCreate)
            st.Close()
            m_strXmlPath = strXmlPath
            Return True
        Catch ex As Exception
            ' On failure the path and the in-memory list are both reset, and False is returned.
            m_strXmlPath = ""
            m_ArrayList.Clear()
            Return False
        End Try
    End Function
#End Region

End Class
