' Keeps the details dialog open with a warning until the name and email fields are non-blank, then
' closes it with an OK result.
Imports DevExpress.XtraEditors

Public Class frmEnterDetails

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Name is checked before email, so each click shows at most one warning, and
        ' whitespace-only input counts as blank.
        If String.IsNullOrWhiteSpace(tbName.Text) Then
            XtraMessageBox.Show("Enter Your Name", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf String.IsNullOrWhiteSpace(tbEmail.Text) Then
            XtraMessageBox.Show("Enter Your Email", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
