''' <summary>
''' Shortens a file path to fit a label: the path's first characters, "...\" and the file name.
''' </summary>
Public Module LabelTextFormatter

    Public Function CreateStringWithJustOneSlash(ByVal path As String, ByVal label As Label, ByVal leadLength As Integer) As String
        If TextRenderer.MeasureText(path, label.Font).Width <= label.Width OrElse path.Length <= leadLength Then Return path
        Return path.Substring(0, leadLength) & "...\" & IO.Path.GetFileName(path)
    End Function

End Module
