''' <summary>
''' Shows the technical details of an error, as the error report sends them.
''' </summary>
Public Class frmErrorDetails

    Sub New(ex As Exception)
        InitializeComponent()
        If ex IsNot Nothing Then txtDetails.Text = ex.ToString()
    End Sub

End Class
