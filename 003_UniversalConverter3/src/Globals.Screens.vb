Imports System.IO
Imports Universal_Converter_3.BusinessLevel

''' <summary>
''' Program-wide members that the options screen and the editors reach: the favourites, the recent
''' files list and the theme in force under the names those screens use, and the templates folder.
''' </summary>
Partial Public Module Globals

    ''' <summary>
    ''' The favourite conversions behind F1 to F12 (Favorites).
    ''' </summary>
    Public ReadOnly Property FavouriteConversions As IConversion()
        Get
            Return Favorites
        End Get
    End Property

    Public Function GetRecentFiles() As RecentItemsMenu
        Return GetFileQueue()
    End Function

    Public Function GetTheme() As UCTheme
        Return GetUTheme()
    End Function

    Public Sub SetTheme(ByVal value As UCTheme)
        SetUTheme(value)
    End Sub

    ''' <summary>
    ''' The folder of the user's saved templates, in the program's folder of user data.
    ''' </summary>
    Public Function GetTemplatesFolder() As String
        Return Path.Combine(GetAppDataPath(), "Templates")
    End Function

End Module
