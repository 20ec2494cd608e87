Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Writes one object graph of type T to a file and reads it back with BinaryFormatter; Load sends
''' every type name in the stream through StoredTypeBinder, so an object saved with other types
''' cannot be loaded again.
''' </summary>
Public NotInheritable Class BinaryFileStore(Of T)
  Public Sub Save(ByVal path As String, ByVal obj As T)

    ' FileMode.Create makes a new file or truncates an existing one before anything is written.
    Using fs As Stream = File.Open(path, FileMode.Create, FileAccess.Write)
      Dim bf As New BinaryFormatter
      bf.Serialize(fs, obj)
    End Using
  End Sub

  Public Function Load(ByVal path As String, ByVal fileAccess As System.IO.FileAccess) As T
    Dim ret As T = Nothing
    ' FileMode.Open throws when the file does not exist, FileShare.Read lets other readers open it
    ' at the same time, and the caller chooses the access mode.
    Using fs As Stream = File.Open(path, FileMode.Open, fileAccess, FileShare.Read)
      Dim bf As New BinaryFormatter
      bf.Binder = New StoredTypeBinder
      ' The cast throws InvalidCastException when the root object in the file is not a T.
      ret = CType(bf.Deserialize(fs), T)
    End Using
    Return ret
  End Function

  ''' <summary>
  ''' Lets a file name only the program's own types and the framework types that they keep:
  ''' collections, enums, fonts, versions, time zones and the delegates of the unit tables. Any
  ''' other type is refused with a SerializationException before it is built.
  ''' </summary>
  Private NotInheritable Class StoredTypeBinder
    Inherits SerializationBinder

    Private Shared ReadOnly FrameworkTypes As String() = {
      "System.Collections.Generic.List`1", "System.Collections.Generic.Dictionary`2",
      "System.Collections.Generic.KeyValuePair`2", "System.Collections.Generic.GenericEqualityComparer`1",
      "System.Collections.Generic.ObjectEqualityComparer`1", "System.Collections.ObjectModel.ReadOnlyCollection`1",
      "System.TimeZoneInfo", "System.TimeZoneInfo+AdjustmentRule", "System.TimeZoneInfo+TransitionTime",
      "System.Version", "System.DelegateSerializationHolder", "System.DelegateSerializationHolder+DelegateEntry",
      "System.Reflection.MemberInfoSerializationHolder", "System.Drawing.Font"}

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
      ' With throwOnError False a name that cannot be resolved gives Nothing, which then takes the
      ' same refusal path as a type that IsStored rejects.
      Dim found As Type = Type.GetType(typeName & ", " & assemblyName, False)
      If found Is Nothing OrElse Not IsStored(found) Then
        Throw New SerializationException("The file holds a type that the program does not store: " & typeName)
      End If
      Return found
    End Function

    Private Shared Function IsStored(ByVal candidate As Type) As Boolean
      ' Arrays are judged by their element type, so String() passes because String does, and
      ' nested arrays recurse.
      If candidate.IsArray Then Return IsStored(candidate.GetElementType())
      If candidate.IsGenericType Then
        ' A closed generic passes only if its open definition is listed and each type argument
        ' passes too, e.g. Dictionary(Of String, Font) checks Dictionary`2, then String, then
        ' System.Drawing.Font.
        Return FrameworkTypes.Contains(candidate.GetGenericTypeDefinition().FullName) AndAlso candidate.GetGenericArguments().All(AddressOf IsStored)
      End If
      Return candidate.Assembly Is GetType(StoredTypeBinder).Assembly OrElse candidate.IsPrimitive OrElse candidate.IsEnum OrElse candidate Is GetType(String) OrElse FrameworkTypes.Contains(candidate.FullName)
    End Function
  End Class
End Class
