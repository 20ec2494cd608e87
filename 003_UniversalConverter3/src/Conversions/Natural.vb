' Defines two conversions. ImageFileFormat re-encodes an image file. Initialize makes the main
' form's input box open a file dialog, and the chosen path is written into the value box. Convert
' then loads the file with Image.FromFile, asks for a target path in a save dialog, and writes the
' image in one of seven GDI+ formats. DeInitialize undoes each form change. ImageResolution is a
' plain numeric unit list whose arithmetic is left to NumericalConversion.
Imports System.Drawing.Imaging
Imports System.IO

Namespace Conversions


#Region "Graphics"

    ''' <summary>
    ''' Represents a conversion for the image file format.
    ''' </summary>
    <Serializable()> _
    Public NotInheritable Class ImageFileFormat
        Inherits NonNumericalConversion
        Implements IConversion

        ''' <summary>
        ''' The target-format list starts empty here and is refilled by each GetConvertToList call.
        ''' Convert does not read this list; it matches the target by its plain name.
        ''' </summary>
        Sub New() 'Create the item
            ImageFileFormatsToConvertToList = _
            New List(Of ConversionItem)
        End Sub

#Region "Conversion"

        ''' <summary>
        ''' Runs in a fixed order: cast the arguments, check that the file exists, load it, ask
        ''' where to save, then write. Each failure, and a cancelled dialog, sets Error_ and returns
        ''' a ConversionResult holding two Nothing values. A completed save returns a message that
        ''' ends with the saved path.
        ''' </summary>
        Public Function Convert(ByVal TheHost As IConversionHost, _
ByVal FromItem As Object, ByVal FromItemString As Object, ByVal ToItem As Object, ByVal OtherArgs() As Object, ByRef Error_ As Boolean) _
As ConversionResult Implements IConversion.Convert

            'get the strings from the object
            Dim FromItem_ As String = String.Empty
            Dim ToItem_ As String = String.Empty

            Dim FromItemPath As String = String.Empty

            Try 'to convert the object to a string
                ' CType on an Object gives the string itself for a String and Nothing for Nothing.
                ' A value that cannot become a String raises InvalidCastException, which the first
                ' Catch reports as an invalid entry.
                FromItem_ = CType(FromItemString, String)
                ToItem_ = CType(ToItem, String)
                FromItemPath = CType(FromItem, String)
            Catch ex As InvalidCastException
                'we can not convert the object to a string
                TheHost.ShowInvalidEntryError(Me)
                Error_ = True
                Return New ConversionResult(Nothing, Nothing)
            Catch ex As Exception
                ' Any other exception raised by the casts goes to ErrorReporter instead of being
                ' shown as an invalid entry.
                ErrorReporter.ShowError(Me, ex)

                Error_ = True
                Return New ConversionResult(Nothing, Nothing)
            End Try

            ' FromItem is used as the full path of the source image.
            Dim TheFile As New FileInfo(FromItemPath)
            ' A missing file stops the conversion before the image is loaded or any dialog is
            ' shown.
            If TheFile.Exists = False Then
                TheHost.ShowFeedback(LanguageItems.UniversalConverter, _
LanguageItems.FileDoesNotExist, IConversionHost.FeedbackCallback.Error_)
                Error_ = True
                Return New ConversionResult(Nothing, Nothing)
            End If

            Dim Result As Image = Nothing
            'Try to open the file
            Try
                ' Image.FromFile keeps the source file open until the image is disposed. For that
                ' reason each exit after this point disposes Result, either in the cancel branch
                ' or in the Finally block.
                Result = Image.FromFile _
                (FromItemPath)
            Catch ex As Exception
                'We cannot open the datafile
                TheHost.ShowFeedback(LanguageItems.ThisFileCantBeRead, _
LanguageItems.CannotReadFile, IConversionHost.FeedbackCallback.Error_)
                Error_ = True
                Return New ConversionResult(Nothing, Nothing)
            End Try

            'initialize the savefile dialog
            Dim SaveTo As String = String.Empty

            ' TheFilter gets one AddItem call for the chosen format in the Select Case below, and
            ' its text then becomes the save dialog's Filter.
            Dim TheFilter As New FileAssociationList

            Dim SaveDialog As New SaveFileDialog
            SaveDialog.AddExtension = True
            ' The suggested name is the part of the source name before its first dot, then
            ' ConvertedExtension, then the text after the last dot of ToItem_ with ')' trimmed
            ' from both ends. For example, "holiday.beach.jpg" with target "Png" gives "holiday" &
            ' ConvertedExtension & "Png".
            SaveDialog.FileName = TheFile.Name.Split(".")(0) & LanguageItems.ConvertedExtension & ToItem_.Split(".").Last.Trim(")")

            ' The dialog opens in the user's Pictures folder, the same starting folder that
            ' GetFromFile uses.
            SaveDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
            SaveDialog.OverwritePrompt = True
            SaveDialog.Title = LanguageItems.SaveFileAs

            ' These Case labels must match the names added in GetConvertToList and the labels in
            ' the saving Select Case below. A ToItem_ that matches none of them adds no filter and
            ' sets no DefaultExt.
            Select Case ToItem_ ' select the item to convert to
                Case "Bmp"

                    TheFilter.AddItem(FileAssociationList.ItemKind.Bmp)
                    SaveDialog.DefaultExt = TheFilter.GetItemPattern(FileAssociationList.ItemKind.Bmp, True)

                Case "Exif"
                    TheFilter.AddItem(FileAssociationList.ItemKind.Exif)
                    SaveDialog.DefaultExt = TheFilter.GetItemPattern(FileAssociationList.ItemKind.Exif, True)

                Case "Gif"
                    TheFilter.AddItem(FileAssociationList.ItemKind.GIF)
                    SaveDialog.DefaultExt = TheFilter.GetItemPattern(FileAssociationList.ItemKind.GIF, True)

                Case "Icon"
                    TheFilter.AddItem(FileAssociationList.ItemKind.Icon)
                    SaveDialog.DefaultExt = TheFilter.GetItemPattern(FileAssociationList.ItemKind.Icon, True)

                Case "Jpeg"
                    TheFilter.AddItem(FileAssociationList.ItemKind.Jpeg)
                    SaveDialog.DefaultExt = TheFilter.GetItemPattern(FileAssociationList.ItemKind.Jpeg, True)

                Case "Png"
                    TheFilter.AddItem(FileAssociationList.ItemKind.Png)
                    SaveDialog.DefaultExt = TheFilter.GetItemPattern(FileAssociationList.ItemKind.Png, True)

                Case "Tiff"
                    TheFilter.AddItem(FileAssociationList.ItemKind.Tiff)
                    SaveDialog.DefaultExt = TheFilter.GetItemPattern(FileAssociationList.ItemKind.Tiff, True)

            End Select

            ' Assigned after the Select Case, so the filter text already contains the chosen
            ' format.
            SaveDialog.Filter = TheFilter.ToString

            ' Cancelling is reported through Error_ the same way as a failure. The image is
            ' released here because this return happens before the Try whose Finally would dispose
            ' it.
            If SaveDialog.ShowDialog <> DialogResult.OK Then
                'this means that the user cancelled the operation
                Result.Dispose()
                Error_ = True
                Return New ConversionResult(Nothing, Nothing)
            End If

            'we now have made certain we know where to save it
            'now save it and return the result

            Try
                ' Image.Save writes in the ImageFormat chosen by ToItem_, regardless of the
                ' extension the user typed in the dialog.
                Select Case ToItem_ ' select the item to convert to
                    Case "Bmp"
                        Result.Save(SaveDialog.FileName, ImageFormat.Bmp)
                    Case "Exif"
                        Result.Save(SaveDialog.FileName, ImageFormat.Exif)
                    Case "Gif"
                        Result.Save(SaveDialog.FileName, ImageFormat.Gif)
                    Case "Icon"
                        Result.Save(SaveDialog.FileName, ImageFormat.Icon)
                    Case "Jpeg"
                        Result.Save(SaveDialog.FileName, ImageFormat.Jpeg)
                    Case "Png"
                        Result.Save(SaveDialog.FileName, ImageFormat.Png)
                    Case "Tiff"
                        Result.Save(SaveDialog.FileName, ImageFormat.Tiff)
                End Select
                ' SaveTo is set only after the Select Case completes without throwing. It is
                ' appended after two line breaks in the success message.
                SaveTo = SaveDialog.FileName
                Return New ConversionResult _
(LanguageItems.ConvertSuccessfullSave & vbNewLine & vbNewLine & SaveTo, Nothing)
            Catch ex As Exception
                ' Result still holds the source file open, so choosing the source path itself as
                ' the target normally fails and ends here. Write errors are shown with the same
                ' texts as a read failure.
                TheHost.ShowFeedback(LanguageItems.ThisFileCantBeRead, LanguageItems.CannotReadFile, IConversionHost.FeedbackCallback.Error_)
                Error_ = True
                Return New ConversionResult(Nothing, Nothing)
            Finally
                ' Finally runs after the Return value in the Try or Catch has been built, so the
                ' image is disposed on both paths. The returned ConversionResult holds only
                ' strings or Nothing, never the image.
                Result.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' The name of the conversion
        ''' </summary>
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return "Image file format" ' The name
            End Get
        End Property

        ''' <summary>
        ''' Unlike the numeric conversions in this document, no default item is set, and the options
        ''' come from GetConvertFromList, which is empty for this conversion.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionInfo Implements IConversion.GetConversionInfo
            Dim EndResult As New ConversionInfo 'create the object

            Dim Description As String = "Used to convert the file format of an image file. (Does not convert colors.)"

            EndResult.SetSourceName(Name)
            EndResult.SetTargetName(Description)
            EndResult.SetOptions( _
            GetConvertFromList.ToList)

            Return EndResult
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            ' The source is a file picked through the browse handlers rather than a list entry, so
            ' a new empty array is returned on each call.
            Dim Result As New List(Of String)
            Return Result.ToArray
        End Function
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' A new list replaces the field on each call, so repeated calls do not pile up
            ' duplicate formats.
            ImageFileFormatsToConvertToList = New List(Of ConversionItem)

            'Create the list
            Dim tempLinkList = ImageFileFormatsToConvertToList
            ' Convert never reads the factor -1 or the Nothing symbol; it goes by the format name
            ' alone.
            tempLinkList.Add _
(New ConversionItem("Bmp", -1, Nothing))
            tempLinkList.Add _
(New ConversionItem("Exif", -1, Nothing))
            tempLinkList.Add _
(New ConversionItem("Gif", -1, Nothing))
            tempLinkList.Add _
(New ConversionItem("Icon", -1, Nothing))
            tempLinkList.Add _
(New ConversionItem("Jpeg", -1, Nothing))
            tempLinkList.Add _
(New ConversionItem("Png", -1, Nothing))
            tempLinkList.Add _
(New ConversionItem("Tiff", -1, Nothing))

            ' Display names are built from the refilled field, so they list exactly the seven
            ' formats added above.
            Return ConversionItem.BuildDisplayNames(ImageFileFormatsToConvertToList)
        End Function

#End Region

        ''' <summary>
        ''' Prepares the main form for file input. Every change made here is undone in DeInitialize,
        ''' so the two calls must come in pairs on the same instance.
        ''' </summary>
        Sub Initialize(ByRef TheHost As IConversionHost) Implements IConversion.Initialize

            ' ValueTextEdit becomes read-only, so its text is set by OnBrowseButtonPressed rather
            ' than by typing.
            My.Forms.Main.ValueTextEdit.Properties.ReadOnly = True

            ' The tooltip has a title item and an indented text item. DeInitialize builds a
            ' tooltip of the same shape with different texts.
            Dim TheToolTip As New DevExpress.Utils.SuperToolTip
            Dim FromToolTipText As DevExpress.Utils.ToolTipItem
            Dim FromToolTipTitle As New DevExpress.Utils.ToolTipTitleItem
            FromToolTipTitle.Text =
LanguageItems.PleaseChooseAFileToConvertFromOrClickHere

            FromToolTipText = New DevExpress.Utils.ToolTipItem
            FromToolTipText.LeftIndent = 6
            FromToolTipText.Text =
LanguageItems.OnlyFilesWhichCanBeReadAsAnImage
            TheToolTip.Items.Add _
(FromToolTipTitle)
            TheToolTip.Items.Add _
(FromToolTipText)
            My.Forms.Main.FromTextEdit.SuperTip = TheToolTip

            ' Sets the button kind from the numeric value 1; DeInitialize puts back the value 8.
            My.Forms.Main. _
FromTextEdit.Properties.Buttons.Item(0).Kind = CType(1, DevExpress.XtraEditors.Controls.ButtonPredefines)

            ' Paired with AppUtilities.ShowInputTooltip in DeInitialize.
            AppUtilities.ClearInputTooltip()

            ' AddHandler adds a new subscription on each call. Calling Initialize twice without
            ' DeInitialize in between would therefore open the file dialog twice per click.
            AddHandler My.Forms.Main.FromTextEdit.ButtonClick, _
AddressOf OnBrowseButtonPressed

            ' Clicking anywhere in the box opens the same dialog as the button.
            AddHandler My.Forms.Main.FromTextEdit.Click, _
AddressOf OnControlClicked
        End Sub
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property OverrideDefaultOpen As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property OverrideDefaultSave As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property
        Public Sub BeforeSave(ByRef SaveTo As ConversionRequest, ByVal TheHost As IConversionHost) Implements IConversion.BeforeSave

        End Sub
        Public Sub AfterOpen(ByVal OpenedFrom As ConversionRequest, ByVal TheHost As IConversionHost) Implements IConversion.AfterOpen

        End Sub
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        ''' <summary>
        ''' Shoud return null if there are no special argumetns
        ''' </summary>
        ''' <returns></returns>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing 'No special arguments to convert those things
        End Function

        ''' <summary>
        ''' Shows an open-file dialog for the same seven image kinds that Convert can write. It
        ''' returns the chosen path, or String.Empty when the dialog is cancelled, and callers test
        ''' for that empty result.
        ''' </summary>
        Private Function GetFromFile() As String
            Dim ImageFilter As FileFilterBuilder
            Dim GetFrom As New FileAssociationList
            ' The seven kinds go into ImageFilter, which is handed to GetFrom before the same
            ' seven kinds are added to GetFrom one by one. ofd.Filter is then built from GetFrom's
            ' text.
            ImageFilter = New FileFilterBuilder(StringTable.LookupString(73553826))

            ImageFilter.AddFilter(FileAssociationList.ItemKind.Bmp)
            ImageFilter.AddFilter(FileAssociationList.ItemKind.Exif)
            ImageFilter.AddFilter(FileAssociationList.ItemKind.GIF)
            ImageFilter.AddFilter(FileAssociationList.ItemKind.Icon)
            ImageFilter.AddFilter(FileAssociationList.ItemKind.Jpeg)
            ImageFilter.AddFilter(FileAssociationList.ItemKind.Png)
            ImageFilter.AddFilter(FileAssociationList.ItemKind.Tiff)
            GetFrom.AddFromSource(ImageFilter)

            GetFrom.AddItem(FileAssociationList.ItemKind.Bmp)
            GetFrom.AddItem(FileAssociationList.ItemKind.Exif)
            GetFrom.AddItem(FileAssociationList.ItemKind.GIF)
            GetFrom.AddItem(FileAssociationList.ItemKind.Icon)
            GetFrom.AddItem(FileAssociationList.ItemKind.Jpeg)
            GetFrom.AddItem(FileAssociationList.ItemKind.Png)
            GetFrom.AddItem(FileAssociationList.ItemKind.Tiff)

            Dim ofd As New OpenFileDialog
            ofd.AddExtension = True
            ofd.DefaultExt = StringTable.LookupString(73553862)
            ofd.FileName = String.Empty
            ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
            ofd.Filter = GetFrom.ToString
            ofd.Title = LanguageItems.PleaseChooseAFileToConvertFromOrClickHere

            ' Any result other than OK, including closing the dialog, counts as a cancel.
            If ofd.ShowDialog = DialogResult.OK Then
                Return ofd.FileName
            Else
                Return String.Empty
            End If
        End Function

        Public Sub OnBrowseButtonPressed(ByVal sender As System.Object, _
ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
            ' GetFromFile blocks until its dialog closes. An empty result means cancel and leaves
            ' both boxes unchanged.
            Dim TheFile As String = GetFromFile()

            If TheFile <> String.Empty Then
                'This means that the dialog was succesfull
                My.Forms.Main. _
ValueTextEdit.Text = TheFile
                ' The From box shows the text after the last dot in upper case, so
                ' "C:\pics\cat.jpg" shows "JPG".
                My.Forms.Main.FromTextEdit.Text = _
TheFile.Split(".").Last.ToUpper
            End If
        End Sub

        ''' <summary>
        ''' Calls the button handler with Nothing for both arguments, which that handler never
        ''' reads.
        ''' </summary>
        Public Sub OnControlClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
            OnBrowseButtonPressed(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' Reverses Initialize step by step. RemoveHandler detaches the delegates only when called
        ''' on the same instance that added them, because AddressOf binds to Me.
        ''' </summary>
        Sub DeInitialize(ByRef TheHost As IConversionHost) Implements IConversion.DeInitialize
            ' Typing into ValueTextEdit is allowed again for the conversions that follow.
            My.Forms.Main.ValueTextEdit.Properties.ReadOnly = False

            Dim TheToolTip As New DevExpress.Utils.SuperToolTip
            Dim FromToolTipText As DevExpress.Utils.ToolTipItem
            Dim FromToolTipTitle As New DevExpress.Utils.ToolTipTitleItem
            FromToolTipTitle.Text = LanguageItems.ChooseAFileToConvertFrom

            FromToolTipText = New DevExpress.Utils.ToolTipItem
            FromToolTipText.LeftIndent = 6
            FromToolTipText.Text = LanguageItems.ClickHereToChooseAFileToConvertFrom
            TheToolTip.Items.Add _
(FromToolTipTitle)
            TheToolTip.Items.Add _
(FromToolTipText)
            My.Forms.Main.FromTextEdit.SuperTip = TheToolTip

            My.Forms.Main. _
FromTextEdit.Properties.Buttons.Item(0).Kind = CType(8, DevExpress.XtraEditors.Controls.ButtonPredefines)

            ' Restores the input tooltip that Initialize cleared with ClearInputTooltip.
            AppUtilities.ShowInputTooltip()

            ' Each RemoveHandler undoes one AddHandler from Initialize. After a single paired
            ' call, no subscription from this instance is left.
            RemoveHandler My.Forms.Main.FromTextEdit.ButtonClick, _
AddressOf OnBrowseButtonPressed
            RemoveHandler My.Forms.Main.FromTextEdit.Click, _
AddressOf OnControlClicked
        End Sub
    End Class

    ''' <summary>
    ''' Represents the image resolution conversion.
    ''' </summary>
    <Serializable()> _
    Public NotInheritable Class ImageResolution
        Inherits NumericalConversion
        Implements IConversion

        ''' <summary>
        ''' Builds four units whose names and symbols all come from StringTable. The first item has
        ''' factor 1, the second 1000, and the last two share 39.37007874.
        ''' </summary>
        Sub New() 'Create the item
            Dim Items = New List(Of ConversionItem)

            'Create the list
            Items.Add _
(New ConversionItem(StringTable.LookupString(73553680), 1, StringTable.LookupString(73553696)))
            Items.Add _
(New ConversionItem(StringTable.LookupString(73553717), 1000, StringTable.LookupString(73553730)))
            Items.Add _
(New ConversionItem(StringTable.LookupString(73553744), 39.37007874, StringTable.LookupString(73553767)))
            Items.Add _
(New ConversionItem(StringTable.LookupString(73553781), 39.37007874, StringTable.LookupString(73553030)))

            ' Assigned only once the list is complete, as in the other numeric conversions.
            NumericalItems = Items
        End Sub

#Region "Conversion"

        Public Function Convert(ByVal TheHost As IConversionHost, _
ByVal FromItem As Object, ByVal FromItemString As Object, ByVal ToItem As Object, ByVal OtherArgs() As Object, ByRef Error_ As Boolean) _
As ConversionResult Implements _
IConversion.Convert
            ' Forwards every argument unchanged to NumericalConversion; Error_ is ByRef, so the
            ' base method's failure flag reaches the caller.
            Return MyBase.Convert(TheHost, FromItem, FromItemString, ToItem, OtherArgs, Error_)
        End Function

        ''' <summary>
        ''' The name of the conversion
        ''' </summary>
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                ' The name is looked up instead of written as a literal, so it follows whatever
                ' StringTable returns.
                Return StringTable.LookupString(73553046) ' The name
            End Get
        End Property

        ''' <summary>
        ''' No default item is set here, unlike the fluid-flow and inductance conversions, which
        ''' call SetItem.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionInfo Implements IConversion.GetConversionInfo
            Dim EndResult As New ConversionInfo 'create the object

            Dim Description As String = StringTable.LookupString(73553069)

            EndResult.SetSourceName(Name)
            EndResult.SetTargetName(Description)
            ' The options are the display names of the four items in NumericalItems.
            EndResult.SetOptions( _
            GetConvertFromList.ToList)

            Return EndResult
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(NumericalItems)
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' The same four units appear on both sides, so any pair can be chosen.
            Return GetConvertFromList()
        End Function

#End Region

        ''' <summary>
        ''' No host controls are changed, so there is nothing to prepare here and DeInitialize stays
        ''' empty as well.
        ''' </summary>
        Sub Initialize(ByRef TheHost As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property
        Public ReadOnly Property OverrideDefaultOpen As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property OverrideDefaultSave As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property
        Public Sub BeforeSave(ByRef SaveTo As ConversionRequest, ByVal TheHost As IConversionHost) Implements IConversion.BeforeSave

        End Sub
        Public Sub AfterOpen(ByVal OpenedFrom As ConversionRequest, ByVal TheHost As IConversionHost) Implements IConversion.AfterOpen

        End Sub
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        ''' <summary>
        ''' Shoud return null if there are no special argumetns
        ''' </summary>
        ''' <returns></returns>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing 'No special arguments to convert those things
        End Function

        Sub DeInitialize(ByRef TheHost As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class

#End Region
End Namespace
