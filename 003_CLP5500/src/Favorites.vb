Imports System.IO
Imports System.Xml.Serialization

Public Class favorites

    Public arrFavorites As New ArrayList

    Public Sub GetFavorites()
        Dim strXMLFilePath As String = gstrLocalAppPath & "\Favorites2.xml"
        ' There are always exactly ten entries, indexed 0 to 9.
        Dim favorites(9) As favorite
        Dim i As Integer

        ' Fill the favorites array with empty favorite objects
        For i = 0 To 9
            favorites(i) = New favorite
            favorites(i).request = ""
            favorites(i).form = ""
            favorites(i).label = ""
            favorites(i).defaultValue = ""
        Next

        ' Create an Xml serializer which serializes the favorites array to the Favorites2.xml file,
        ' only when there is no such file yet, so that saved entries are kept.
        If Not File.Exists(strXMLFilePath) Then
            Dim xmlSerializerSerialize As New XmlSerializer(GetType(favorite()))
            ' FileMode.Create replaces any existing file with this name.
            Dim sOutputStream As New FileStream(strXMLFilePath, FileMode.Create)
            xmlSerializerSerialize.Serialize(sOutputStream, favorites)
            sOutputStream.Close()
        End If
        ' Create an Xml serializer which deserializes the Favorites2.xml file into a favorites array.
        Dim xmlSerializerDeserialize As New XmlSerializer(GetType(favorite()))
        Dim sInputStream As New FileStream(strXMLFilePath, FileMode.Open)
        ' The cast matches the favorite() type given to the serializer.
        Dim tempFavorites() As favorite = CType(xmlSerializerDeserialize.Deserialize(sInputStream), favorite())
        For Each oFavorite As favorite In tempFavorites
            arrFavorites.Add(oFavorite)
        Next

        ' Clean up
        sInputStream.Close()
    End Sub

End Class

''' <summary>
''' XmlSerializer writes each public field as a child element.
''' </summary>
Public Class favorite
    Public request As String
    Public form As String
    Public label As String
    ''' <summary>
    ''' The XML uses the element name "default", not defaultValue.
    ''' </summary>
    <XmlElement("default")> Public defaultValue As String

End Class
