''' <summary>
''' Shows a captured exception, lets the user view its details or enter a name and email to send a
''' report, and terminates the application when a report is sent, the entry is cancelled, or the
''' form closes.
''' </summary>
Public Class frmApplicationError

    Private Sub btnSendReport_Click(sender As Object, e As EventArgs) Handles btnSendReport.Click
        Dim enter As New Universal_Converter_3.frmEnterDetails
        ' Cancelling the details dialog terminates the application without sending a report.
        If enter.ShowDialog() = Windows.Forms.DialogResult.Cancel Then End
        If exn IsNot Nothing Then
            Dim rep As New Universal_Converter_3.frmErrorReport(exn, enter.tbName.Text.Trim, enter.tbEmail.Text.Trim)
            rep.ShowDialog()
        End If
        End
    End Sub


    Sub New(ex As Exception)
        InitializeComponent()
        Me.exn = ex
    End Sub


    Private Sub btnViewReport_Click(sender As Object, e As EventArgs) Handles btnViewReport.Click
        Dim details As New frmErrorDetails(exn)
        details.ShowDialog()
    End Sub
    Dim exn As Exception = Nothing
    ''' <summary>
    ''' Any close, including the window's close button, terminates the application instead of
    ''' returning to the caller.
    ''' </summary>
    Private Sub frmApplicationError_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub


End Class
