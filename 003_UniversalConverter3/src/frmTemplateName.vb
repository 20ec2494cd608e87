''' <summary>
''' Asks for the name to save a template under: the note name dialog, worded for templates.
''' </summary>
Public Class frmTemplateName
    Inherits frmNoteName

    Public Sub New()
        Text = "Template Name"
        Label1.Text = "Enter a name for this template."
    End Sub

    Public ReadOnly Property txtTemplateName As DevExpress.XtraEditors.TextEdit
        Get
            Return tbNoteName
        End Get
    End Property

End Class
