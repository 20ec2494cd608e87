''' <summary>
''' The texts the image file conversion (Conversions/Natural.vb) shows.
''' </summary>
Public Module LanguageItems

    Public Const UniversalConverter As String = "Universal Converter 3"
    Public Const FileDoesNotExist As String = "The file does not exist."
    Public Const ThisFileCantBeRead As String = "This file can't be read as an image."
    Public Const CannotReadFile As String = "Cannot read file"
    ''' <summary>Joins the source file's name and the new extension in the suggested file name.</summary>
    Public Const ConvertedExtension As String = "_converted."
    Public Const SaveFileAs As String = "Save file as"
    Public Const ConvertSuccessfullSave As String = "The file was converted and saved as:"
    Public Const ChooseAFileToConvertFrom As String = "Choose a file to convert from"
    Public Const ClickHereToChooseAFileToConvertFrom As String = "Click here to choose a file to convert from."
    Public Const PleaseChooseAFileToConvertFromOrClickHere As String = "Please choose a file to convert from, or click here."
    Public Const OnlyFilesWhichCanBeReadAsAnImage As String = "Only files which can be read as an image"

End Module
