Imports DevExpress.XtraEditors

Public Class frmNagScreen

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnBuyLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuyLicense.Click

        Try
            ' The shell opens the URL in the default browser.
            Process.Start("http://www.software-vendor.example/software/pro.php")

        Catch ex As Exception
            XtraMessageBox.Show("An error occured while opening the web browser for the website URL: http://www.software-vendor.example/software/pro.php", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)

        End Try

        ' Runs even if the browser failed to open, so the dialog always closes.
        Me.Close()

    End Sub
End Class
