''' <summary>
''' The kinds of feedback message a conversion passes to its host.
''' </summary>
Public Module ActivityReporter

    Public Enum FEEDBACK_TYPE
        STANDARD
        INFO
    End Enum

End Module
