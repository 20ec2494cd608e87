''' <summary>
''' The main screen as the conversions and dialogs see it: the host of a conversion, plus feedback
''' shown with its own kinds. frmMainScreen implements it.
''' </summary>
Public Interface IMainScreenView
    Inherits IConversionHost

    Enum FeedBackType
        ErrorType
        InformationType
        WarningType
    End Enum

    Overloads Sub ShowFeedback(ByVal message As String, ByVal title As String, ByVal type As FeedBackType)

End Interface
