Imports DevExpress.XtraEditors

''' <summary>
''' Picks a template file to add to the saved templates (TemplateHelper's LoadTemplate action).
''' </summary>
Public Class frmAddTemplate
    Inherits XtraForm

    Private ReadOnly tbFileName As New TextEdit With {.Location = New Point(12, 12), .Width = 230}
    Private WithEvents btnBrowse As New SimpleButton With {.Text = "...", .Location = New Point(248, 11), .Size = New Size(24, 21)}
    Private ReadOnly btnOK As New SimpleButton With {.Text = "&OK", .Location = New Point(197, 44), .Size = New Size(75, 23), .DialogResult = DialogResult.OK}

    Public Sub New()
        Text = "Add Template"
        ClientSize = New Size(284, 79)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange(New Control() {tbFileName, btnBrowse, btnOK})
        AcceptButton = btnOK
    End Sub

    Public Function GetFileNameEdit() As TextEdit
        Return tbFileName
    End Function

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        Using dlg As New OpenFileDialog
            If dlg.ShowDialog(Me) = DialogResult.OK Then tbFileName.Text = dlg.FileName
        End Using
    End Sub

End Class
