' FENRIZA.Shared: XML serialization of messages
' and settings as UTF-8 text.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Namespace FENRIZA.Shared.Serialization

    Public NotInheritable Class FENRIZAXmlSerialization

        Private Class Utf8StringWriter
            Inherits StringWriter
            Public Overrides ReadOnly Property Encoding As Encoding
                Get
                    Return New UTF8Encoding(False)
                End Get
            End Property
        End Class

        ''' <summary>The object as XML text declared as UTF-8, with the given namespace prefixes.</summary>
        Public Shared Function SerializeUtf8(Of T)(ByVal pObject As T, Optional ByVal pNamespaces As XmlSerializerNamespaces = Nothing) As String
            Using lWriter As New Utf8StringWriter
                Call New XmlSerializer(GetType(T)).Serialize(lWriter, pObject, If(pNamespaces, New XmlSerializerNamespaces))
                Return lWriter.ToString
            End Using
        End Function

        ''' <summary>Whether the text is XML whose root element is the one T is read from.</summary>
        Public Shared Function CanDeserialize(Of T)(ByVal pXml As String) As Boolean
            If String.IsNullOrWhiteSpace(pXml) Then Return False
            Try
                Using lReader As XmlReader = XmlReader.Create(New StringReader(pXml))
                    Return New XmlSerializer(GetType(T)).CanDeserialize(lReader)
                End Using
            Catch ex As XmlException
                Return False
            End Try
        End Function

        ''' <summary>The T that the text holds; Nothing when the text is not one.</summary>
        Public Shared Function Deserialize(Of T)(ByVal pXml As String) As T
            If Not CanDeserialize(Of T)(pXml) Then Return Nothing
            Using lReader As New StringReader(pXml)
                Return CType(New XmlSerializer(GetType(T)).Deserialize(lReader), T)
            End Using
        End Function

    End Class

End Namespace
