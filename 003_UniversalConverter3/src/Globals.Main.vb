Imports System.IO
Imports Universal_Converter_3.BusinessLevel

''' <summary>
''' Program-wide state of the start and the main screen: the settings and theme in force, the
''' favourite conversions, the open file, the recent files list and the conversion history.
''' </summary>
Partial Public Module Globals

    Public Const MESSAGE_NO_CONVERSION As String = "Please select a conversion first."
    Public Const MESSAGE_NO_SI_UNIT As String = "This conversion has no SI unit."

    Private m_userSettings As New UCSettings
    Private m_theme As UCTheme
    Private m_fileName As String = String.Empty
    Private m_fileNameNoPath As String = String.Empty
    Private ReadOnly m_recentFiles As New RecentItemsMenu(8)
    Private ReadOnly m_formState As New FormState

    ''' <summary>
    ''' The favourite conversions behind F1 to F12, in that order.
    ''' </summary>
    Public Property Favorites As IConversion() = New IConversion(11) {}

    ''' <summary>
    ''' The favourites under the name the shortcut menu labels read them by.
    ''' </summary>
    Public ReadOnly Property MultiText As IConversion()
        Get
            Return Favorites
        End Get
    End Property

    ''' <summary>
    ''' Every conversion response saved or opened in this session.
    ''' </summary>
    Public ReadOnly Property History As New List(Of ConversionResponse)

    ''' <summary>
    ''' The settings in force: a new UCSettings (its defaults) until settings are loaded.
    ''' </summary>
    Public Function GetUserSettings() As UCSettings
        Return m_userSettings
    End Function

    Public Sub SetUserSettings(ByVal value As UCSettings)
        m_userSettings = value
    End Sub

    Public Function GetUTheme() As UCTheme
        Return m_theme
    End Function

    Public Sub SetUTheme(ByVal value As UCTheme)
        m_theme = value
    End Sub

    ''' <summary>
    ''' The conversion file open on the main screen; empty when none is.
    ''' </summary>
    Public Function GetFilename() As String
        Return m_fileName
    End Function

    Public Sub SetFilename(ByVal value As String)
        m_fileName = value
    End Sub

    Public Sub SetFilenameNoPath(ByVal value As String)
        m_fileNameNoPath = value
    End Sub

    ''' <summary>
    ''' The recent files list (File menu), under each name the code reaches it by.
    ''' </summary>
    Public Function GetFileQueue() As RecentItemsMenu
        Return m_recentFiles
    End Function

    Public ReadOnly Property CurrentUser As RecentItemsMenu
        Get
            Return m_recentFiles
        End Get
    End Property

    Public Function GetFormUC() As FormState
        Return m_formState
    End Function

    ''' <summary>
    ''' The user's folder of the program: settings, themes and the recent files list.
    ''' </summary>
    Public Function GetAppDataPath() As String
        Return Path.Combine(My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), "Universal Converter 3")
    End Function

    Public Function GetTempFilesLocation() As String
        Return Path.Combine(Path.GetTempPath(), "Universal Converter 3")
    End Function

    ''' <summary>
    ''' The type of the licence installed. No licence can be installed here, so the program always
    ''' runs unlicensed (an empty type).
    ''' </summary>
    Public Function GetLicenseType() As String
        Return String.Empty
    End Function

    Private m_lockedWindow As Control

    ''' <summary>
    ''' Holds back the layout of the window with the handle given while it is changed; IntPtr.Zero
    ''' lets it lay out and redraw again. One window at a time, as with the Windows call of this
    ''' name, which Mono does not have.
    ''' </summary>
    Public Function LockWindowUpdate(ByVal hWndLock As IntPtr) As Boolean
        If m_lockedWindow IsNot Nothing Then
            m_lockedWindow.ResumeLayout()
            m_lockedWindow.Invalidate(True)
            m_lockedWindow = Nothing
        End If
        If hWndLock = IntPtr.Zero Then Return True
        m_lockedWindow = Control.FromHandle(hWndLock)
        If m_lockedWindow Is Nothing Then Return False
        m_lockedWindow.SuspendLayout()
        Return True
    End Function

    ''' <summary>
    ''' What the main screen keeps of the conversion files it shows: saved responses go to the
    ''' history, and a file that could not be shown leaves the recent files list again.
    ''' </summary>
    Public NotInheritable Class FormState
        Public Sub AddFile(ByVal response As ConversionResponse)
            History.Add(response)
        End Sub

        ''' <summary>
        ''' True while the response on screen is neither saved nor opened from a file.
        ''' </summary>
        Public Function IssueSavePrompt() As Boolean
            Return Not History.Contains(GetResponse())
        End Function

        Public Sub DequeueFile()
            GetFileQueue().RemoveRecentFile(String.Empty, GetFilename(), True)
        End Sub
    End Class

End Module
