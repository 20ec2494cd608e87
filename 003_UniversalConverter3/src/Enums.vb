''' <summary>
''' Defines three enumerations whose members take implicit values from zero in declaration order.
''' </summary>
Public Enum EvaluationDialogResult
    [Exit]
    [Continue]
    InstallLicense
End Enum

Public Enum TextEncoding
    Hex
    Base32
End Enum

Public Enum ZoomMode
    ActualSize
    FullPage
    PageWidth
    TwoPages
    Custom
End Enum
