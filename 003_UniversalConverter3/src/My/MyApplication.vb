Namespace My

    ''' <summary>
    ''' The program's start: the exception hooks and the trial check come before frmMainScreen, the
    ''' main form, is built, so an exception while it is built shows frmApplicationError.
    ''' </summary>
    Partial Friend Class MyApplication

        ''' <summary>
        ''' The evaluation's file in the machine's isolated storage. It is fixed here, so no setting
        ''' can point the check at another file.
        ''' </summary>
        Friend Const EvaluationFile As String = "UC3Evaluation.dat"

        Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
            ' Counts this start as a use; ends the program once the evaluation has expired or the
            ' clock was set back before its start.
            Using trial As New EncryptedEvaluationStore(EvaluationFile, True, True)
            End Using
            Return MyBase.OnInitialize(commandLineArgs)
        End Function

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Universal_Converter_3.My.MyProject.Forms.frmMainScreen
        End Sub

        ''' <summary>
        ''' Raised for an exception that nothing caught while the main form is built or the message
        ''' loop runs (the application model joins Application.ThreadException to it; the main form
        ''' joins the domain's UnhandledException itself).
        ''' </summary>
        Private Sub OnUnhandledException(ByVal sender As Object, ByVal e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ShowException(e.Exception)
        End Sub

        Private Shared Sub ShowException(ByVal ex As Exception)
            Dim dialog As New Global.Universal_Converter_3.frmApplicationError(ex)
            dialog.ShowDialog()
        End Sub
    End Class

    Partial Friend Module MyProject
        ''' <summary>
        ''' The other names the code reaches the main screen by; each is the one instance of
        ''' My.Forms.frmMainScreen.
        ''' </summary>
        Partial Friend NotInheritable Class MyForms
            Public ReadOnly Property Main() As Global.Universal_Converter_3.frmMainScreen
                Get
                    Return frmMainScreen
                End Get
            End Property

            Public ReadOnly Property MainForm() As Global.Universal_Converter_3.frmMainScreen
                Get
                    Return frmMainScreen
                End Get
            End Property

            Public ReadOnly Property MainScreen() As Global.Universal_Converter_3.frmMainScreen
                Get
                    Return frmMainScreen
                End Get
            End Property

            Public ReadOnly Property VariableConverter() As Global.Universal_Converter_3.frmMainScreen
                Get
                    Return frmMainScreen
                End Get
            End Property
        End Class
    End Module

End Namespace
