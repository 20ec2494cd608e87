Imports System.ComponentModel

''' <summary>
''' The filter text of a FileAssociationList.ItemKind, "description|pattern", as a file dialog takes it.
''' </summary>
Public Module FormatExtensions

    Public Function GetStringValue(ByVal item As FileAssociationList.ItemKind) As String
        Dim field = GetType(FileAssociationList.ItemKind).GetField(item.ToString())
        Return CType(Attribute.GetCustomAttribute(field, GetType(DescriptionAttribute)), DescriptionAttribute).Description
    End Function

    Public Function ToFilterString(ByVal item As FileAssociationList.ItemKind) As String
        Return GetStringValue(item)
    End Function

End Module
