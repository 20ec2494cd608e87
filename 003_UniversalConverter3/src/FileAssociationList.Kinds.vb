Imports System.ComponentModel

Partial Public NotInheritable Class FileAssociationList

    ''' <summary>
    ''' The file kinds the program's dialogs offer; each one's text, "description|pattern", is read
    ''' by FormatExtensions.GetStringValue.
    ''' </summary>
    Public Enum ItemKind
        ''' <summary>
        ''' GetStringValue looks up each member's Description by the member's name, so every member
        ''' here needs one, or that call fails on the missing attribute. The text before the bar is
        ''' the label a file dialog shows, and the pattern after it selects the files listed.
        ''' </summary>
        <Description("Universal Converter Conversions (*.ucc)|*.ucc")> ucc
        <Description("Universal Converter Settings (*.cfg)|*.cfg")> GlobalSettings
        <Description("All Files (*.*)|*.*")> AllFiles
        ''' <summary>
        ''' BMPImages, Bitmap and Bmp give the same *.bmp pattern under different labels, as Jpeg
        ''' and JpegImages do for *.jpg; Tiff matches *.tiff, TifImages *.tif.
        ''' </summary>
        <Description("Bitmap Images (*.bmp)|*.bmp")> BMPImages
        <Description("Bitmap Files (*.bmp)|*.bmp")> Bitmap
        <Description("BMP (*.bmp)|*.bmp")> Bmp
        <Description("EXIF Images (*.exif)|*.exif")> Exif
        <Description("GIF Images (*.gif)|*.gif")> GIF
        <Description("Icons (*.ico)|*.ico")> Icon
        <Description("JPEG (*.jpg)|*.jpg")> Jpeg
        <Description("JPEG Images (*.jpg)|*.jpg")> JpegImages
        <Description("PNG Images (*.png)|*.png")> Png
        <Description("Rich Text Files (*.rtf)|*.rtf")> RTFfiles
        <Description("Text Files (*.txt)|*.txt")> TXTfiles
        <Description("TIFF Images (*.tif)|*.tif")> TifImages
        <Description("TIFF (*.tiff)|*.tiff")> Tiff
        <Description("XML Files (*.xml)|*.xml")> XMLfiles
    End Enum

    ''' <summary>
    ''' The size of the icons IconLoader extracts.
    ''' </summary>
    Public Enum DisplayMode
        Small
        Large
    End Enum

End Class
