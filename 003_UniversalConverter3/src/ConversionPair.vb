Namespace Conversions
Partial Public Structure ConversionInfo

#Region "Constructors"
  ''' <summary>
  ''' The parameters are stored under other names: name becomes the source name, description the
  ''' target name, formulas the options and conversions the item.
  ''' </summary>
  Public Sub New(name As String, description As String, formulas As List(Of String), conversions As ConversionItem)
    SetSourceName(name)
    SetTargetName(description)
    SetOptions(formulas)
    SetItem(conversions)
  End Sub
#End Region

#Region "Variables"
  Private mName, mDescription As String
  Private mConversions As ConversionItem
  ''' <summary>
  ''' Because this is a Structure, each copy of ConversionInfo gets its own fields, but all copies
  ''' share this same List object.
  ''' </summary>
  Private mFormulas As List(Of String)
#End Region

#Region "Properties"
  Public Function GetSourceName() As String
    Return mName
  End Function

  Public Sub SetSourceName(value As String)
    mName = value
  End Sub

  Public Function GetTargetName() As String
    Return mDescription
  End Function

  Public Sub SetTargetName(value As String)
    mDescription = value
  End Sub

  Public Function GetItem() As ConversionItem
    Return mConversions
  End Function

  Public Sub SetItem(value As ConversionItem)
    mConversions = value
  End Sub

  Public Function GetOptions() As List(Of String)
    Return mFormulas
  End Function

  Public Sub SetOptions(vlues As List(Of String))
    mFormulas = vlues
  End Sub
#End Region

  ''' <summary>
  ''' Reset fills every field with an empty string or a new object, while a default ConversionInfo
  ''' leaves them as Nothing.
  ''' </summary>
  Public Sub Reset()
    SetSourceName(String.Empty)
    SetTargetName(String.Empty)
    SetOptions(New List(Of String)())
    SetItem(New ConversionItem())
  End Sub
End Structure
End Namespace
