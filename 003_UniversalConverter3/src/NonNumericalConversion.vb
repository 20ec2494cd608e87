Namespace Conversions
    ''' <summary>
    ''' A conversion that works on text (numerals, sizes, names); each class converts by itself
    ''' from the same list storage as a numerical one.
    ''' </summary>
    <Serializable()>
    Public MustInherit Class NonNumericalConversion
        Inherits ConversionBase

        Private mConvertTo As New List(Of ConversionItem)

        ' The units to convert to, where they differ from the units to convert from.
        Public Sub SetConvertToList(ByVal value As List(Of ConversionItem))
            mConvertTo = value
        End Sub

        Public Function GetConvertToListItems() As List(Of ConversionItem)
            Return mConvertTo
        End Function

    End Class
End Namespace
