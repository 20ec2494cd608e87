''' <summary>
''' The conversion classes name the host ConversionSession: it is IConversionHost (a project-level
''' import alias). The kinds of feedback a conversion gives its host.
''' </summary>
Partial Public Interface IConversionHost

    Enum FeedbackCallback
        Information
        Warning
        [Error]
        Critical
        Caution = Warning
        Info = Information
        WarningFeedback = Warning
        msgWarning = Warning
        msgError = [Error]
        Error_ = [Error]
    End Enum

End Interface
