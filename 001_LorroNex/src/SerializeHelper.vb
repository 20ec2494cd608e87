' Converts objects of type T to and from XML with XmlSerializer. Serialize replaces the caller's
' stream with a fresh MemoryStream, rewound so Deserialize can read it at once.
Imports System.IO
Imports System.Xml.Serialization

Friend Class SerializeHelper
    Public Shared Sub Serialize(Of T)(ByRef stream As Stream, ByVal item As T)
        stream = New MemoryStream
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(T))
        serializer.Serialize(stream, item)
        stream.Position = 0
    End Sub

    Public Shared Function Deserialize(Of T)(ByVal stream As Stream) As T
        Dim obj As T
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(T))
        obj = CType(serializer.Deserialize(stream), T)
        Return obj
    End Function
End Class
