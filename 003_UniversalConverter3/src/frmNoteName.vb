Imports DevExpress.XtraEditors

Public Class frmNoteName

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Blank or whitespace-only names are refused and the dialog stays open.
        If String.IsNullOrWhiteSpace(tbNoteName.Text) Then
            XtraMessageBox.Show("Note name should not be empty.", "Note Name Empty", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Only this path returns OK to the caller.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
