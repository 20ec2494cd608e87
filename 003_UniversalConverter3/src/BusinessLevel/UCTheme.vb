Imports Universal_Converter_3.Globals
Imports System.IO
Imports System.Runtime.Serialization
Imports DevExpress.XtraEditors

Namespace BusinessLevel

	''' <summary>
	''' Provides an object representation of the theme selected by the user for use when saving/loading XML themes
	''' </summary>
	<Serializable()>
	Public NotInheritable Class UCTheme
        ''' <summary>
        ''' Each of these four fields is read and written only through its Get/Set pair below. No
        ''' constructor sets them, so a new instance holds Nothing, Nothing, False and Nothing until
        ''' the setters run or a stored theme is loaded.
        ''' </summary>
        Private _ThemeXML As String 'The theme in XML form as a string
		Private _DevXStyleName As String	'The name of the DevExpress Style the theme has been based on
		Private _DevXCustomTheme As Boolean	'State the DevExpress custom theme
		Private _ProgramVersion As Version 'The version number of UC3 which created the theme

		''' <summary>
		''' The theme in XML form as a string
		''' </summary>
        Public Function GetThemeXml() As String
            Return _ThemeXML
        End Function
		''' <summary>
		''' The theme in XML form as a string
		''' </summary>
        Public Sub SetThemeXml(value As String)
            ' No check is made here, so Nothing or an empty string is stored as given and later
            ' returned unchanged by GetThemeXml.
            _ThemeXML = value
        End Sub
		''' <summary>
		''' The name of the DevExpress Style the theme has been based on
		''' </summary>
        Public Function GetDevXStyleName() As String
            Return _DevXStyleName
        End Function
		''' <summary>
		''' The name of the DevExpress Style the theme has been based on
		''' </summary>
        Public Sub SetDevXStyleName(value As String)
            _DevXStyleName = value
        End Sub
		''' <summary>
		''' State whether the DevExpress custom theme
		''' </summary>
        Public Function GetDevXCustomTheme() As Boolean
            Return _DevXCustomTheme
        End Function
		''' <summary>
		''' State whether the DevExpress custom theme
		''' </summary>
        Public Sub SetDevXCustomTheme(value As Boolean)
            _DevXCustomTheme = value
        End Sub
		''' <summary>
		''' The version number of UC3 which created the theme
		''' </summary>
        Public Function GetProgramVersion() As Version
            ' Version objects are immutable, so handing out the stored reference cannot let a
            ' caller alter the version recorded for this theme.
            Return _ProgramVersion
        End Function
		''' <summary>
		''' The version number of UC3 which created the theme
		''' </summary>
        Public Sub SetProgramVersion(value As Version)
            _ProgramVersion = value
        End Sub

		''' <summary>
		''' Load a theme from a file. 
		''' </summary>
		''' <param name="ThemeName">The name of the theme to load</param>
		''' <returns>A UCTheme object if successful, otherwise Nothing</returns>
		Public Shared Function LoadTheme(ThemeName As String) As UCTheme
			' The look-and-feel setup runs before the file is even checked, so the global
			' DevExpress appearance is reset to a skin even when the theme file is missing or
			' fails to load. Registering the bonus skins first makes those skins available by name
			' to SetSkinStyle on the next line.
			DevExpress.UserSkins.BonusSkins.Register()
			DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(ChrW(68) & ChrW(101) & ChrW(118) & ChrW(69) & ChrW(120) & ChrW(112) & ChrW(114) & ChrW(101) & ChrW(115) & ChrW(115) & ChrW(32) & ChrW(83) & ChrW(116) & ChrW(121) & ChrW(108) & ChrW(101))
			' Switching the default look-and-feel to the Skin style makes the skin name set above
			' the one that is actually drawn.
			DevExpress.LookAndFeel.UserLookAndFeel.Default.SetStyle(DevExpress.LookAndFeel.LookAndFeelStyle.Skin, False, True)
			' EnableFormSkins lets form borders and title bars use the skin as well.
			' ForceDefaultLookAndFeelChanged then notifies controls so the change shows at once
			' rather than on the next repaint.
			DevExpress.Skins.SkinManager.EnableFormSkins()
			DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
			' The path is built from the application data folder from Globals, a fixed subfolder,
			' the theme name and a fixed extension. ThemeName is inserted exactly as given, so a
			' name that contains separators or its own extension changes which file is looked for.
			Dim fi As New FileInfo(GetAppDataPath() & ChrW(92) & ChrW(84) & ChrW(104) & ChrW(101) & ChrW(109) & ChrW(101) & ChrW(115) & ChrW(92) & ThemeName & ChrW(46) & ChrW(117) & ChrW(99) & ChrW(116))
			' Starts as Nothing so every failure path, including a missing file, returns Nothing
			' to the caller.
			Dim themeOut As UCTheme = Nothing

			Try
                ' A missing file returns Nothing quietly, with no message, unlike the read
                ' failures caught below.
                If fi.Exists = False Then Return themeOut

                ' The read-only attribute is cleared before the store opens the file, and the file
                ' is then opened for read access only.
                AppUtilities.ClearReadOnlyAttribute(fi.FullName)
                Dim store As New BinaryFileStore(Of UCTheme)()
                ' If Load throws, themeOut is never assigned and stays Nothing, so the method
                ' returns Nothing after the matching message is shown.
                themeOut = store.Load(fi.FullName, FileAccess.Read)
			Catch ex As IOException
				XtraMessageBox.Show(ChrW(85) & ChrW(110) & ChrW(97) & ChrW(98) & ChrW(108) & ChrW(101) & ChrW(32) & ChrW(116) & ChrW(111) & ChrW(32) & ChrW(97) & ChrW(99) & ChrW(99) & ChrW(101) & ChrW(115) & ChrW(115) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(109) & ChrW(101) & ChrW(32) & ChrW(102) & ChrW(105) & ChrW(108) & ChrW(101) & ChrW(46) & ChrW(32) & ChrW(84) & ChrW(104) & ChrW(101) & ChrW(32) & ChrW(102) & ChrW(105) & ChrW(108) & ChrW(101) & ChrW(32) & ChrW(109) & ChrW(105) & ChrW(103) & ChrW(104) & ChrW(116) & ChrW(32) & ChrW(110) & ChrW(111) & ChrW(116) & ChrW(32) & ChrW(101) & ChrW(120) & ChrW(105) & ChrW(115) & ChrW(116) & ChrW(32) & ChrW(111) & ChrW(114) & ChrW(32) & ChrW(105) & ChrW(116) & ChrW(32) & ChrW(110) & ChrW(101) & ChrW(101) & ChrW(100) & ChrW(115) & ChrW(32) & ChrW(116) & ChrW(111) & ChrW(32) & ChrW(98) & ChrW(101) & ChrW(32) & ChrW(114) & ChrW(101) & ChrW(105) & ChrW(110) & ChrW(115) & ChrW(116) & ChrW(97) & ChrW(108) & ChrW(108) & ChrW(101) & ChrW(100) & ChrW(46), ChrW(82) & ChrW(101) & ChrW(100) & ChrW(97) & ChrW(103) & ChrW(32) & ChrW(111) & ChrW(112) & ChrW(101) & ChrW(110) & ChrW(105) & ChrW(110) & ChrW(103) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(109) & ChrW(101) & ChrW(32) & ChrW(102) & ChrW(105) & ChrW(108) & ChrW(101), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Catch ex As SerializationException
				XtraMessageBox.Show(ChrW(85) & ChrW(110) & ChrW(97) & ChrW(98) & ChrW(108) & ChrW(101) & ChrW(32) & ChrW(116) & ChrW(111) & ChrW(32) & ChrW(108) & ChrW(111) & ChrW(97) & ChrW(100) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(32) & ChrW(115) & ChrW(101) & ChrW(108) & ChrW(101) & ChrW(99) & ChrW(116) & ChrW(101) & ChrW(100) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(109) & ChrW(101) & ChrW(46) & ChrW(32) & ChrW(84) & ChrW(104) & ChrW(101) & ChrW(32) & ChrW(102) & ChrW(105) & ChrW(108) & ChrW(101) & ChrW(32) & ChrW(109) & ChrW(105) & ChrW(103) & ChrW(104) & ChrW(116) & ChrW(32) & ChrW(104) & ChrW(97) & ChrW(118) & ChrW(101) & ChrW(32) & ChrW(98) & ChrW(101) & ChrW(101) & ChrW(110) & ChrW(32) & ChrW(99) & ChrW(111) & ChrW(114) & ChrW(114) & ChrW(117) & ChrW(112) & ChrW(116) & ChrW(101) & ChrW(100) & ChrW(44) & ChrW(32) & ChrW(32) & ChrW(111) & ChrW(114) & ChrW(32) & ChrW(105) & ChrW(116) & ChrW(32) & ChrW(109) & ChrW(105) & ChrW(103) & ChrW(104) & ChrW(116) & ChrW(32) & ChrW(104) & ChrW(97) & ChrW(118) & ChrW(101) & ChrW(32) & ChrW(98) & ChrW(101) & ChrW(101) & ChrW(110) & ChrW(32) & ChrW(99) & ChrW(114) & ChrW(101) & ChrW(97) & ChrW(116) & ChrW(101) & ChrW(100) & ChrW(32) & ChrW(105) & ChrW(110) & ChrW(32) & ChrW(97) & ChrW(110) & ChrW(32) & ChrW(111) & ChrW(108) & ChrW(100) & ChrW(101) & ChrW(114) & ChrW(32) & ChrW(118) & ChrW(101) & ChrW(114) & ChrW(115) & ChrW(105) & ChrW(111) & ChrW(110) & ChrW(46), ChrW(82) & ChrW(101) & ChrW(100) & ChrW(97) & ChrW(103) & ChrW(32) & ChrW(111) & ChrW(112) & ChrW(101) & ChrW(110) & ChrW(105) & ChrW(110) & ChrW(103) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(109) & ChrW(101) & ChrW(32) & ChrW(102) & ChrW(105) & ChrW(108) & ChrW(101), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Catch ex As Exception
				' The general handler first shows the full exception text in a plain message box
				' and then shows the styled message, so the user sees two dialogs in a row.
				MessageBox.Show(ex.ToString)
				XtraMessageBox.Show(ChrW(85) & ChrW(110) & ChrW(97) & ChrW(98) & ChrW(108) & ChrW(101) & ChrW(32) & ChrW(116) & ChrW(111) & ChrW(32) & ChrW(108) & ChrW(111) & ChrW(97) & ChrW(100) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(32) & ChrW(115) & ChrW(101) & ChrW(108) & ChrW(101) & ChrW(99) & ChrW(116) & ChrW(101) & ChrW(100) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(109) & ChrW(101) & ChrW(46) & ChrW(32) & ChrW(84) & ChrW(104) & ChrW(101) & ChrW(32) & ChrW(102) & ChrW(105) & ChrW(108) & ChrW(101) & ChrW(32) & ChrW(109) & ChrW(105) & ChrW(103) & ChrW(104) & ChrW(116) & ChrW(32) & ChrW(104) & ChrW(97) & ChrW(118) & ChrW(101) & ChrW(32) & ChrW(98) & ChrW(101) & ChrW(101) & ChrW(110) & ChrW(32) & ChrW(99) & ChrW(111) & ChrW(114) & ChrW(114) & ChrW(117) & ChrW(112) & ChrW(116) & ChrW(101) & ChrW(100) & ChrW(44) & ChrW(32) & ChrW(32) & ChrW(111) & ChrW(114) & ChrW(32) & ChrW(105) & ChrW(116) & ChrW(32) & ChrW(109) & ChrW(105) & ChrW(103) & ChrW(104) & ChrW(116) & ChrW(32) & ChrW(104) & ChrW(97) & ChrW(118) & ChrW(101) & ChrW(32) & ChrW(98) & ChrW(101) & ChrW(101) & ChrW(110) & ChrW(32) & ChrW(99) & ChrW(114) & ChrW(101) & ChrW(97) & ChrW(116) & ChrW(101) & ChrW(100) & ChrW(32) & ChrW(105) & ChrW(110) & ChrW(32) & ChrW(97) & ChrW(110) & ChrW(32) & ChrW(111) & ChrW(108) & ChrW(100) & ChrW(101) & ChrW(114) & ChrW(32) & ChrW(118) & ChrW(101) & ChrW(114) & ChrW(115) & ChrW(105) & ChrW(111) & ChrW(110) & ChrW(46), ChrW(82) & ChrW(101) & ChrW(100) & ChrW(97) & ChrW(103) & ChrW(32) & ChrW(111) & ChrW(112) & ChrW(101) & ChrW(110) & ChrW(105) & ChrW(110) & ChrW(103) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(32) & ChrW(116) & ChrW(104) & ChrW(101) & ChrW(109) & ChrW(101) & ChrW(32) & ChrW(102) & ChrW(105) & ChrW(108) & ChrW(101), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End Try
			Return themeOut
		End Function

		Public Shared Function GetThemeNames() As List(Of String)
			' Only files directly in the application data folder that match the fixed pattern are
			' listed; subfolders are not searched. The array of full paths is then reused to hold
			' the bare theme names.
			Dim FileNames() As String = Directory.GetFiles(GetAppDataPath(), ChrW(42) & ChrW(46) & ChrW(117) & ChrW(99) & ChrW(116), SearchOption.TopDirectoryOnly)
			Dim file As FileInfo

			For i = 0 To FileNames.Length - 1
				file = New FileInfo((FileNames(i)))
				' Drops the last four characters of each file name, so a name of 10 characters
				' keeps its first 6.
				FileNames(i) = file.Name.Substring(0, file.Name.Length - 4)
			Next

			' Duplicates are removed while keeping the order in which names were first found.
			' Contains scans the whole list on each pass, so the cost grows with the square of the
			' file count.
			Dim UniqueFileNames As New List(Of String)

			For Each fn In FileNames
				If UniqueFileNames.Contains(fn) = False Then UniqueFileNames.Add(fn)
			Next

			' An empty folder gives an empty list rather than Nothing. A missing folder makes
			' Directory.GetFiles throw, and that exception is not caught here.
			Return UniqueFileNames
        End Function

	End Class

End Namespace
