Namespace Conversions
    ''' <summary>
    ''' A conversion by factors or formulas: a value goes from its unit to the base unit
    ''' (GetConvertToFunc) and from the base unit to the target unit (GetConvertFromFunc).
    ''' </summary>
    <Serializable()>
    Public MustInherit Class NumericalConversion
        Inherits ConversionBase

        ''' <summary>
        ''' Converts data from the unit named convertFrom to the unit named convertTo; both are
        ''' display names as ConversionItem.BuildDisplayNames gives them. An entry that is no
        ''' number goes to host.ShowInvalidEntryError and sets [error].
        ''' </summary>
        Public Overridable Function Convert(ByVal host As IConversionHost, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs() As Object, ByRef [error] As Boolean) As ConversionResult
            Dim value As Double
            If data Is Nothing OrElse Not Double.TryParse(data.ToString().Trim(), value) Then
                host.ShowInvalidEntryError(CType(Me, IConversion))
                [error] = True
                Return Nothing
            End If
            Dim fromItem As ConversionItem = FindByDisplayName(convertFrom)
            Dim toItem As ConversionItem = FindByDisplayName(convertTo)
            If fromItem Is Nothing OrElse toItem Is Nothing Then
                [error] = True
                Return Nothing
            End If
            [error] = False
            Return New ConversionResult(toItem.GetConvertFromFunc()(fromItem.GetConvertToFunc()(value)), toItem.GetUnit())
        End Function

        Private Function FindByDisplayName(ByVal displayName As Object) As ConversionItem
            If displayName Is Nothing Then Return Nothing
            Return Items.Find(Function(i) ConversionItem.BuildDisplayNames(New List(Of ConversionItem) From {i})(0) = displayName.ToString())
        End Function

    End Class
End Namespace
