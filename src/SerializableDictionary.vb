Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' A Dictionary that XmlSerializer can write and read back: each pair is an item element holding
''' a key and a value element.
''' </summary>
Public Class SerializableDictionary(Of TKey, TValue)
    Inherits Dictionary(Of TKey, TValue)
    Implements IXmlSerializable

    Public Function GetSchema() As Schema.XmlSchema Implements IXmlSerializable.GetSchema
        Return Nothing
    End Function

    Public Sub ReadXml(ByVal reader As XmlReader) Implements IXmlSerializable.ReadXml
        Dim keySerializer As New XmlSerializer(GetType(TKey))
        Dim valueSerializer As New XmlSerializer(GetType(TValue))
        Dim isEmpty As Boolean = reader.IsEmptyElement
        reader.Read()
        If isEmpty Then Exit Sub

        While reader.MoveToContent() <> XmlNodeType.EndElement
            reader.ReadStartElement("item")
            reader.ReadStartElement("key")
            Dim key As TKey = keySerializer.Deserialize(reader)
            reader.ReadEndElement()
            reader.ReadStartElement("value")
            Dim value As TValue = valueSerializer.Deserialize(reader)
            reader.ReadEndElement()
            reader.ReadEndElement()
            Add(key, value)
        End While
        reader.ReadEndElement()
    End Sub

    Public Sub WriteXml(ByVal writer As XmlWriter) Implements IXmlSerializable.WriteXml
        Dim keySerializer As New XmlSerializer(GetType(TKey))
        Dim valueSerializer As New XmlSerializer(GetType(TValue))
        For Each pair In Me
            writer.WriteStartElement("item")
            writer.WriteStartElement("key")
            keySerializer.Serialize(writer, pair.Key)
            writer.WriteEndElement()
            writer.WriteStartElement("value")
            valueSerializer.Serialize(writer, pair.Value)
            writer.WriteEndElement()
            writer.WriteEndElement()
        Next
    End Sub
End Class
