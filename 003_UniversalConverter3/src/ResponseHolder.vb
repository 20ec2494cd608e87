''' <summary>
''' Holds one ConversionResponse that can be set, replaced, cleared to Nothing and checked for
''' presence before it is read.
''' </summary>
Public NotInheritable Class ResponseHolder

  Private mcr As ConversionResponse

  Public Sub SetResponse(crResponse As ConversionResponse)
    mcr = crResponse
  End Sub

  Public Function HasResponse() As Boolean
    Return mcr <> Nothing
  End Function

  Public Sub ClearResponse()
    mcr = Nothing
  End Sub

  Public Function GetResponse() As ConversionResponse
    Return mcr
  End Function

End Class
