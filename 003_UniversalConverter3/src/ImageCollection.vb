''' <summary>
''' A typed list of Image objects with only a parameterless constructor.
''' </summary>
Public NotInheritable Class ImageCollection
    Inherits List(Of Image)

    Public Sub New()
    End Sub
End Class
