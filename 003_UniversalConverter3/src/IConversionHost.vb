' Declares what the host offers conversion providers: showing feedback and invalid-entry errors,
' giving a version string, and exposing the error message text.
Partial Public Interface IConversionHost

    Sub ShowFeedback(ByVal email As String, ByVal name As String, ByVal rating As FeedbackCallback)
    Sub ShowInvalidEntryError(ByVal provider As Conversions.IConversion)
    Function GetVersion() As String
    ReadOnly Property InvalidEntryErrorMessage() As String

End Interface
