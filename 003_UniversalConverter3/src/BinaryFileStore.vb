Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public NotInheritable Class BinaryFileStore(Of T)
  Public Sub Save(ByVal path As String, ByVal obj As T)

    Using fs As Stream = File.Open(path, FileMode.Create, FileAccess.Write)
      Dim bf As New BinaryFormatter
      bf.Serialize(fs, obj)
    End Using
  End Sub

  Public Function Load(ByVal path As String, ByVal fileAccess As System.IO.FileAccess) As T
    Dim ret As T = Nothing
    Using fs As Stream = File.Open(path, FileMode.Open, fileAccess, FileShare.Read)
      Dim bf As New BinaryFormatter
      ret = CType(bf.Deserialize(fs), T)
    End Using
    Return ret
  End Function
End Class
