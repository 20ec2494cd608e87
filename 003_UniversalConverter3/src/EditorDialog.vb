Imports DevExpress.XtraEditors

''' <summary>
''' Asks for a link (web or mail address) and puts it into the editor at the caret, where the
''' editor shows it as a link.
''' </summary>
Public Class EditorDialog
    Inherits XtraForm

    Private ReadOnly m_editor As RichTextBox
    Private ReadOnly tbLink As New TextEdit With {.Location = New Point(12, 12), .Width = 260}
    Private WithEvents btnOK As New SimpleButton With {.Text = "&OK", .Location = New Point(116, 44), .Size = New Size(75, 23)}
    Private ReadOnly btnCancel As New SimpleButton With {.Text = "Cancel", .Location = New Point(197, 44), .Size = New Size(75, 23), .DialogResult = DialogResult.Cancel}

    Public Sub New(ByVal editor As RichTextBox)
        m_editor = editor
        Text = "Insert Link"
        ClientSize = New Size(284, 79)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange(New Control() {tbLink, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If String.IsNullOrWhiteSpace(tbLink.Text) Then Return
        m_editor.DetectUrls = True
        m_editor.SelectedText = tbLink.Text.Trim & " "
        DialogResult = DialogResult.OK
    End Sub

End Class
