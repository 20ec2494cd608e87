Imports DevExpress.XtraEditors

''' <summary>
''' Picks a template file to add to the saved templates (TemplateHelper's LoadTemplate action).
''' </summary>
Public Class frmAddTemplate
    Inherits XtraForm

    Private ReadOnly tbFileName As New TextEdit With {.Location = New Point(12, 12), .Width = 230}

    Public Sub New()
        Text = "Add Template"
        ClientSize = New Size(254, 45)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(tbFileName)
    End Sub

    Public Function GetFileNameEdit() As TextEdit
        Return tbFileName
    End Function

End Class
