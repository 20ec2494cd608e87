''' <summary>
''' The program's single instances: its forms, and the computer it runs on.
''' </summary>
Public Module MyInstances

    Public NotInheritable Class FormInstances
        Public Function GetMainScreenForm() As frmMainScreen
            Return My.Forms.frmMainScreen
        End Function

        ''' <summary>
        ''' My.Forms keeps one main screen: only that instance (or Nothing) may be stored back.
        ''' </summary>
        Public Sub SetMainScreenForm(ByVal value As frmMainScreen)
            My.Forms.frmMainScreen = value
        End Sub
    End Class

    Public NotInheritable Class ComputerInstance
        Public Function IsNetworkAvailable() As Boolean
            Return My.Computer.Network.IsAvailable
        End Function
    End Class

    Private ReadOnly _forms As New FormInstances
    Private ReadOnly _computer As New ComputerInstance

    Public Function GetForms() As FormInstances
        Return _forms
    End Function

    Public Function GetSecondInstance() As ComputerInstance
        Return _computer
    End Function

End Module
