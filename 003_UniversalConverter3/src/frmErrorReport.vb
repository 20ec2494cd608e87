' Sends an exception report asynchronously as soon as the form loads, then shows whether it
' succeeded and closes itself. Callers set the exception, area, name and email through a
' constructor or the properties before the form loads; the completion handler shows the result.
Imports DevExpress.XtraEditors
Imports Universal_Converter_3.UCErrorReporting


Public Class frmErrorReport

    Private WithEvents er As New ErrorReporting
    Private Sub SendErrorReportCompleted(sender As Object, e As SendErrorReportCompletedEventArgs) Handles er.SendErrorReportCompleted
        ' A raised error or a False result both count as failure; thanks are shown only when
        ' Result is True.
        If e.Error IsNot Nothing OrElse e.Result = False Then
            XtraMessageBox.Show("Sending error report failed!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf e.Result = True Then
            XtraMessageBox.Show("Error report sent. Thank you.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The form closes after either outcome, so it stays open only while the send is running.
        Me.Close()
    End Sub
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Public Sub New(ex As Exception, name As String, email As String)
        MyBase.New()
        InitializeComponent()
        Me.Exception = ex
        Me.UserName = name
        Me.UserEmail = email
        ' This constructor has no area argument, so it uses a fixed label.
        Me.AppArea = "Unhandled Error"
    End Sub
    Public Sub New(ex As Exception, appArea As String, name As String, email As String)
        MyBase.New()
        InitializeComponent()
        Me.Exception = ex
        Me.AppArea = appArea
        Me.UserName = name
        Me.UserEmail = email
    End Sub


    Public Property [Exception] As Exception

    Public Property AppArea As String

    Public Property UserName As String

    Public Property UserEmail As String

    Public Sub SendErrorReport()
        ' Exception must be set before this runs, because its ToString text, including the stack
        ' trace, is the report body.
        er.SendErrorReportAsync("Universal Converter", [Exception].ToString(), AppArea, UserName, UserEmail)
    End Sub
    Private Sub frmErrorReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The progress bar runs while the report is sending.
        Progress.Properties.Stopped = False
        Me.SendErrorReport()
    End Sub

End Class
