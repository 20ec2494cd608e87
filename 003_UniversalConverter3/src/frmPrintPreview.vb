''' <summary>
''' Print preview of an editor's document, with the editor's print dialog beside it.
''' </summary>
Public Class frmPrintPreview
    Inherits PrintPreviewDialog

    Public Property PrintDialog As PrintDialog

    Public ReadOnly Property PreviewControl As PrintPreviewControl
        Get
            Return PrintPreviewControl
        End Get
    End Property

End Class
