Imports System.Text

Public NotInheritable Class FileFilterBuilder

#Region "Variables"
  Private strExpBuilder As New StringBuilder()

  ''' <summary>
  ''' Each entry must contain a "|", because Build keeps only the part after the first one and
  ''' returns Nothing for the whole filter if any entry lacks it.
  ''' </summary>
  Private mlstChars As New List(Of String)

  ''' <summary>
  ''' Build uses this as the leading label after trimming spaces, asterisks and dots from both ends.
  ''' </summary>
  Public ReadOnly FilterName As String
#End Region

#Region "Constructors"
  Public Sub New(identifier As String)
    FilterName = identifier
  End Sub
#End Region

  Private Function HasFilter(character As FileAssociationList.ItemKind) As Boolean
    Return mlstChars.Contains(FormatExtensions.ToFilterString(character))
  End Function

  ''' <summary>
  ''' AddFilter and AddFilters append without checking for duplicates.
  ''' </summary>
  Public Sub AddFilter(character As FileAssociationList.ItemKind)
    mlstChars.Add(FormatExtensions.ToFilterString(character))
  End Sub

  Public Sub AddFilters(characters As FileAssociationList.ItemKind())
    For Each character As FileAssociationList.ItemKind In characters
      mlstChars.Add(FormatExtensions.ToFilterString(character))
    Next
  End Sub

  Public Sub AddPatternFilter(str As String, bAllowDecimals As Boolean)
    ' The pattern gets the string-table prefix if it does not already start with it, and that
    ' prefixed form is the key looked up in FileAssociationList.
    str = If(Not str.StartsWith(StringTable.LookupString(73554157)), StringTable.LookupString(73554157) + str, str)
    Dim sValue As String = String.Empty
    Try
      Dim associations As New FileAssociationList()
      sValue = associations.GetRegistryValue(str)
    Catch ex As Exception
      sValue = String.Empty
    End Try

    ' If the lookup throws or returns an empty value, no entry is added.
    If String.IsNullOrEmpty(sValue) Then Return

    If bAllowDecimals Then sValue = If(Not sValue.EndsWith(StringTable.LookupString(73606051)), sValue + StringTable.LookupString(73606051), sValue)

    Dim strExp As String = str
    ' Trim strips spaces, dots and asterisks from the ends only, so *.tar.gz would give tar.gz.
    Dim sEndOfExp As String = strExp.Trim(" "c, "."c, "*"c)

    Dim sTotal As String = sValue.Trim() + StringTable.LookupString(73622638) +
                           sEndOfExp + StringTable.LookupString(73622641) +
                           sEndOfExp
    mlstChars.Add(sTotal)
  End Sub

  Public Sub AddLabeledFilter(beginning As String, rest As String)
    ' In Visual Basic a Nothing string compares equal to String.Empty here, so a missing label or
    ' pattern also adds nothing.
    If beginning = String.Empty OrElse rest = String.Empty Then
      Return
    End If

    Dim str As String = rest

    Dim strEndOfExp As String = str.Trim(" "c, "."c, "*"c)

    Dim strTotal As String = beginning.Trim() + StringTable.LookupString(73622638) +
                             strEndOfExp + StringTable.LookupString(73622641) +
                             strEndOfExp
    mlstChars.Add(strTotal)
  End Sub

  Public Function Build() As String
    Dim lstStrings As New List(Of String)

    For Each s As String In mlstChars
      Dim arrString() As String = s.Split("|"c)
      If arrString.Length < 2 Then
        Return Nothing
      Else
        ' Only the text between the first and second "|" is kept; the label part and anything
        ' after it are dropped.
        s = arrString(1)
      End If
      lstStrings.Add(s.Trim(" "c, "."c))
    Next

    Dim sString As String = FilterName.Trim(" "c, "*"c, "."c) + StringTable.LookupString(73605918)

    ' In the first section semicolons become commas, and the last pattern gets a different closing
    ' string from the others.
    For i As Integer = 0 To lstStrings.Count() - 1
      If i <> lstStrings.Count() - 1 Then
        If Not lstStrings(i).StartsWith(StringTable.LookupString(73622924)) Then
          sString += (StringTable.LookupString(73622924) + lstStrings(i) + StringTable.LookupString(73622933)).Replace(";"c, ","c)
        Else
          sString += (lstStrings(i) + StringTable.LookupString(73622933)).Replace(";"c, ","c)
        End If
      Else
        If Not lstStrings(i).StartsWith(StringTable.LookupString(73622924)) Then
          sString += (StringTable.LookupString(73622924) + lstStrings(i) + StringTable.LookupString(73577490)).Replace(";"c, ","c)
        Else
          sString += (lstStrings(i) + StringTable.LookupString(73577490)).Replace(";"c, ","c)
        End If
      End If
    Next

    ' This separates the first section from the second, where commas become semicolons and the
    ' last pattern gets no trailing separator.
    sString += StringTable.LookupString(73622916)

    For i As Integer = 0 To lstStrings.Count() - 1
      If i <> lstStrings.Count() - 1 Then
        If Not lstStrings(i).StartsWith(StringTable.LookupString(73622924)) Then
          sString += (StringTable.LookupString(73622924) + lstStrings(i) + StringTable.LookupString(73622941)).Replace(","c, ";"c)
        Else
          sString += (lstStrings(i) + StringTable.LookupString(73622941)).Replace(","c, ";"c)
        End If
      Else
        If Not lstStrings(i).StartsWith(StringTable.LookupString(73622924)) Then
          sString += (StringTable.LookupString(73622924) + lstStrings(i)).Replace(","c, ";"c)
        Else
          sString += (lstStrings(i)).Replace(","c, ";"c)
        End If
      End If
    Next

    Return sString
  End Function

End Class
