''' <summary>
''' Tells the user that a conversion failed: an unexpected error inside a conversion, or an entry
''' that the conversion cannot read.
''' </summary>
Public Module ErrorReporter

    Private Const TITLE As String = "Universal Converter 3"

    Public Sub ShowError(ByVal conversion As IConversion, ByVal ex As Exception)
        MessageBox.Show("The conversion could not be completed: " & ex.Message, TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Sub InvalidInput(ByVal conversion As IConversion)
        MessageBox.Show("The value entered is not valid for this conversion.", TITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

End Module
