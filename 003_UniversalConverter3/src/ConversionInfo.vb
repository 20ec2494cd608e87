Namespace Conversions
    ''' <summary>
    ''' ConversionInfo is ConversionPair (ConversionPair.vb) under its other name; a category, its
    ''' subcategory and its units are the pair's source name, target name and options.
    ''' </summary>
    Partial Public Structure ConversionInfo

        Public Sub AddCategory(ByVal value As String)
            SetSourceName(value)
        End Sub

        Public Sub AddSubCategory(ByVal value As String)
            SetTargetName(value)
        End Sub

        Public Sub AddUnits(ByVal values As List(Of String))
            SetOptions(values)
        End Sub

    End Structure
End Namespace
