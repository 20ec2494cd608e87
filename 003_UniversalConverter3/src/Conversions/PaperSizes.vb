' Reports the stored millimetre and inch dimensions of a named paper, card, envelope or photo
' size; no numeric conversion is computed. The constructor fills a private list of PaperSize
' records. GetConvertFromList exposes their names, and GetConvertToList offers a single "Any"
' target, so the chosen target never changes the answer. Convert finds the entry whose name
' matches the selected size, ignoring case, and formats both pairs of dimensions into one line.
' Initialize and DeInitialize must run as a pair: the first locks the input box and subscribes to
' the size drop-down, and the second undoes both.
Namespace Conversions
<System.Serializable> Public NotInheritable Class PaperSizes : Inherits NonNumericalConversion : Implements IConversion

#Region "Types"
#End Region

#Region "Properties"

    ''' <summary>
    ''' Holds every known size in insertion order. Convert reports the first entry whose name
    ''' matches, so list order decides which of two same-named entries is shown.
    ''' </summary>
    Private sizeList As List(Of PaperSize)
    ''' <summary>
    ''' Holds one size, with its millimetre and inch figures stored side by side rather than derived
    ''' from each other. Because this is a structure, an element read out of sizeList is a copy, so
    ''' calling a setter on it leaves the list unchanged.
    ''' </summary>
    Private Structure PaperSize
        Private sizeName As String
        Private widthMm As Double
        Private heightMm As Double
        Private widthInches As Double
        Private heightInches As Double

        ''' <summary>
        ''' Parameters map in order to name, width mm, height mm, width inches and height inches;
        ''' the "_l" parameters feed the height fields.
        ''' </summary>
        Public Sub New(_name As String, _w As Double, _l As Double, _in_w As Double, _in_l As Double)
            Me.SetName(_name)
            Me.SetWidthMm(_w)
            Me.SetHeightMm(_l)
            Me.SetWidthInches(_in_w)
            Me.SetHeightInches(_in_l)
        End Sub

        Public Function GetName() As String
            Return sizeName
        End Function

        Public Sub SetName(value As String)
            sizeName = value
        End Sub

        Public Function GetWidthMm() As Double
            Return widthMm
        End Function

        Public Sub SetWidthMm(value As Double)
            widthMm = value
        End Sub

        Public Function GetHeightMm() As Double
            Return heightMm
        End Function

        Public Sub SetHeightMm(value As Double)
            heightMm = value
        End Sub

        Public Function GetWidthInches() As Double
            Return widthInches
        End Function

        Public Sub SetWidthInches(value As Double)
            widthInches = value
        End Sub

        Public Function GetHeightInches() As Double
            Return heightInches
        End Function

        Public Sub SetHeightInches(value As Double)
            heightInches = value
        End Sub
    End Structure

#End Region

#Region "Constructors"
    Public Sub New()
        sizeList = New List(Of PaperSize)

        ' Gives the base class an empty target list at construction, before GetConvertToList first
        ' replaces it with the single "Any" entry.
        Me.SetConvertToList(New List(Of ConversionItem))
        With sizeList
            'Size            Width mm    Length mm   Width in    Length in
            .Add(New PaperSize("A0", 841, 1189, 33.125, 46.75))
            .Add(New PaperSize("A1", 594, 841, 23.375, 33.125))
            .Add(New PaperSize("A2", 420, 594, 16.5, 23.375))
            .Add(New PaperSize("A3", 297, 420, 11.75, 16.5))
            ' Inch values are fixed table entries, not computed from millimetres. A4 at 210 mm
            ' divided by 25.4 is about 8.27 in, yet the table stores 8.25, so editing one unit
            ' never updates the other.
            .Add(New PaperSize("A4", 210, 297, 8.25, 11.75))
            .Add(New PaperSize("A5", 148, 210, 5.875, 8.25))
            .Add(New PaperSize("A6", 105, 148, 4.125, 5.875))
            .Add(New PaperSize("A7", 74, 105, 2.875, 4.125))
            .Add(New PaperSize("A8", 52, 74, 2, 2.875))
            .Add(New PaperSize("A9", 37, 52, 1.5, 2))
            .Add(New PaperSize("A10", 26, 37, 1, 1.5))

            .Add(New PaperSize("B0", 1000, 1414, 39.375, 55.675))
            .Add(New PaperSize("B1", 707, 1000, 27.875, 39.375))
            .Add(New PaperSize("B2", 500, 707, 19.675, 27.875))
            .Add(New PaperSize("B3", 353, 500, 12.875, 19.675))
            .Add(New PaperSize("B4", 250, 353, 9.875, 12.875))
            .Add(New PaperSize("B5", 176, 250, 7, 9.875))
            .Add(New PaperSize("B6", 125, 176, 5, 7))
            .Add(New PaperSize("B7", 88, 125, 3.5, 5))
            .Add(New PaperSize("B8", 62, 88, 2.5, 3.5))
            .Add(New PaperSize("B9", 44, 62, 1.75, 2.5))
            .Add(New PaperSize("B10", 31, 44, 1.25, 1.75))

            .Add(New PaperSize("C0", 917, 1297, 36.125, 51))
            .Add(New PaperSize("C1", 648, 917, 25.5, 36.125))
            .Add(New PaperSize("C2", 458, 648, 18, 25.5))
            .Add(New PaperSize("C3", 324, 458, 12.75, 18))
            .Add(New PaperSize("C4", 229, 324, 9, 12.75))
            .Add(New PaperSize("C5", 162, 229, 6.375, 9))
            .Add(New PaperSize("C6", 114, 162, 4.5, 6.375))
            .Add(New PaperSize("C7", 81, 114, 3.25, 4.5))
            .Add(New PaperSize("C8", 57, 81, 2.25, 3.25))
            .Add(New PaperSize("C9", 40, 57, 1.675, 2.25))
            .Add(New PaperSize("C10", 28, 40, 1.125, 1.675))

            .Add(New PaperSize("D0", 1682, 2378, 66.25, 93.375))
            .Add(New PaperSize("D1", 1189, 1682, 46.75, 66.25))
            .Add(New PaperSize("D2", 1030, 1456, 40.5, 57.375))
            .Add(New PaperSize("D3", 728, 1030, 28.675, 40.5))
            .Add(New PaperSize("D4", 515, 728, 20.25, 28.675))
            .Add(New PaperSize("D5", 364, 515, 14.375, 20.25))
            .Add(New PaperSize("D6", 257, 364, 10.125, 14.375))
            .Add(New PaperSize("D7", 182, 257, 7.125, 10.125))
            .Add(New PaperSize("D8", 128, 182, 5, 7.125))
            .Add(New PaperSize("D9", 91, 128, 3.675, 5))
            .Add(New PaperSize("D10", 64, 91, 2.5, 3.675))

            .Add(New PaperSize("E0", 45, 64, 1.75, 2.5))
            .Add(New PaperSize("E1", 32, 45, 1.25, 1.75))

            'US sizes
            .Add(New PaperSize("Letter", 215.9, 279.4, 8.5, 11))
            ' Letter and Legal hold exact equivalents: 8.5 in × 25.4 = 215.9 mm.
            .Add(New PaperSize("Legal", 215.9, 355.6, 8.5, 14))
            .Add(New PaperSize("A", 431.8, 558.8, 17, 22))
            ' "A1" and "A2" here share names with the ISO entries added earlier. Convert takes the
            ' first case-insensitive match, so selecting either name reports the ISO dimensions.
            .Add(New PaperSize("A1", 558.8, 863.6, 22, 34))
            .Add(New PaperSize("A2", 863.6, 1117.6, 34, 44))

            ' These housing cards, index cards B to D and the business card store a width larger
            ' than the height. Convert prints the pair in stored order, so their output reads
            ' landscape.
            .Add(New PaperSize("Housing Card 1", 304.8, 228.6, 12, 9))
            .Add(New PaperSize("Housing Card 2", 457.2, 304.8, 18, 12))
            .Add(New PaperSize("Housing Card 3", 609.6, 457.2, 24, 18))
            .Add(New PaperSize("Housing Card 4", 914.4, 609.6, 36, 24))
            .Add(New PaperSize("Housing Card 5", 1219.2, 914.4, 48, 36))

            'American Architecture
            .Add(New PaperSize("American Architectural A", 203, 254, 8, 10))
            .Add(New PaperSize("American Architectural B", 203, 330, 8, 13))
            .Add(New PaperSize("American Architectural C", 184, 267, 7.25, 10.5))
            .Add(New PaperSize("American Architectural D", 203, 267, 8, 10.5))
            .Add(New PaperSize("American Architectural E", 215.9, 279.4, 8.5, 11))

            .Add(New PaperSize("American Quarto", 215.9, 356, 8.5, 14))
            .Add(New PaperSize("American Foolscap", 279.4, 431.8, 11, 17))
            'Envelopes
            .Add(New PaperSize("DL American Envlp.", 394, 489, 15.5, 19.25))
            .Add(New PaperSize("Banker American Envlp.", 381, 508, 15, 20))
            .Add(New PaperSize("Ballot American Envlp.", 419, 533, 16.5, 22))
            .Add(New PaperSize("#7.5 American Envlp.", 445, 572, 17.5, 22.5))
            .Add(New PaperSize("#7.75 American Envlp.", 457, 584, 18, 23))
            .Add(New PaperSize("#8.5 American Envlp.", 508, 635, 20, 25))
            .Add(New PaperSize("#9.5 American Envlp.", 584, 711, 23, 28))

            .Add(New PaperSize("Political 1 Poster", 597, 889, 23.5, 35))
            .Add(New PaperSize("Political 2 Poster", 889, 1143, 35, 45))

            'American Index Cards
            .Add(New PaperSize("Index A Card", 140, 216, 5.5, 8.5))
            .Add(New PaperSize("Index B Card", 127, 76, 5, 3))
            .Add(New PaperSize("Index C Card", 152, 102, 6, 4))
            .Add(New PaperSize("Index D Card", 203, 125, 8, 5))

            'Business Card
            .Add(New PaperSize("Business Card", 85.6, 53.98, 3.375, 2.125))

            'Photos
            .Add(New PaperSize("Photo 3Rx5", 89, 127, 3.5, 5))
            .Add(New PaperSize("Photo 5Rx7", 127, 178, 5, 7))
        End With


    End Sub
#End Region

#Region "Functions"
    ''' <summary>
    ''' Builds one text line for the size named by _frmt; the result depends on nothing else, and
    ''' _into is only cast. A failed cast shows the host's invalid-entry error, and any other
    ''' exception goes to ErrorReporter. Both paths set IsInvalid and return Nothing.
    ''' </summary>
    Public Function Convert(info As IConversionHost, _from As Object, _frmt As Object, _into As Object, _otherArgs As Object(), ByRef IsInvalid As Boolean) As ConversionResult Implements IConversion.Convert

        Dim selectedName As String = String.Empty
        Dim sInto As String = String.Empty
        Dim result As String = String.Empty
        Try
            selectedName = CStr(_frmt)
            sInto = CStr(_into)
        Catch ex As InvalidCastException
            info.ShowInvalidEntryError(Me)
            IsInvalid = True
            Return Nothing
        Catch ex As Exception
            ErrorReporter.ShowError(Me, ex)
            IsInvalid = True
            Return Nothing
        End Try

        ' For "A4" the finished string is "Paper size A4 = mm: 210 x 297 = inches: 8.25 x 11.75".
        ' Number formatting follows the current culture, so a decimal comma may appear.
        result = "Paper size " & selectedName & " = "

        ' The lookup compares lowercased names, so "a4" matches "A4". Indexing the query with (0)
        ' binds to ElementAtOrDefault, so an unknown name yields Nothing, which & joins as empty
        ' text instead of raising an error.
        result &= "mm: " & sizeList.Where(Function(sizeL As PaperSize) sizeL.GetName.ToLower = selectedName.ToLower).Select(Function(sizeL As PaperSize) sizeL.GetWidthMm.ToString & " x " & sizeL.GetHeightMm.ToString)(0) & " = "
        ' Repeats the same filter for the inch pair. Both searches take the first match in the
        ' same list, so the mm and inch figures always come from one entry.
        result &= "inches: " & sizeList.Where(Function(sizeL As PaperSize) sizeL.GetName.ToLower = selectedName.ToLower).Select(Function(sizeL As PaperSize) sizeL.GetWidthInches.ToString & " x " & sizeL.GetHeightInches.ToString)(0)

        Return New ConversionResult(result, Nothing)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Paper Sizes"
        End Get
    End Property


    ''' <summary>
    ''' Packs the display name, the help sentence (carried in the target-name slot) and the size
    ''' names as options for the host.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        GetConversionInfo = New ConversionPair
        Dim strHelp As String = "Assume a common mm conversion for each size."
        With GetConversionInfo
            .SetSourceName(Me.Name)
            .SetTargetName(strHelp)
            .SetOptions(GetConvertFromList.ToList)
        End With
    End Function
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        ' Wraps each size name in a ConversionItem with factor -1 and no unit, only so the shared
        ' display-name builder can format it.
        Return ConversionItem.BuildDisplayNames(sizeList.Select(Function(_pSize) New ConversionItem(_pSize.GetName, -1, Nothing)).ToList)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Replaces the target list on every call with a single "Any" entry, so repeated calls
        ' never accumulate items.
        Me.SetConvertToList(New List(Of ConversionItem) From {New ConversionItem("Any", -1, Nothing)})
        Return ConversionItem.BuildDisplayNames(Me.GetConvertToListItems)
    End Function

    ''' <summary>
    ''' Locks the input box because the size comes from the drop-down, clears the input tooltip and
    ''' subscribes OnSelectedIndexChanged. Without a matching DeInitialize, the box stays read-only
    ''' and the handler stays attached.
    ''' </summary>
    Public Sub Initialize(ByRef Info As IConversionHost) Implements IConversion.Initialize
        My.Forms.VariableConverter.TxtFromEnter.Properties.ReadOnly = True
        AppUtilities.ClearInputTooltip()

        AddHandler My.Forms.VariableConverter.CmbFromSelection.SelectedIndexChanged, AddressOf OnSelectedIndexChanged
    End Sub
#End Region

#Region "Events"
    Sub OnSelectedIndexChanged(sender As Object, e As EventArgs)
        ' Copies the drop-down's visible text into the locked input box so it shows the chosen
        ' size name.
        My.Forms.VariableConverter.TxtFromEnter.Text = My.Forms.VariableConverter.CmbFromSelection.Text
    End Sub

#End Region

#Region "Empty Functions - Nothing to see here."
    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
        Get
            ' Save is supported while BeforeSave and AfterOpen are empty and neither default is
            ' overridden, so saving and opening follow the host's defaults.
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

    Public Sub BeforeSave(ByRef request As ConversionRequest, host As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(request As ConversionRequest, host As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        ' Returns Nothing because Convert takes no extra arguments.
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef Info As IConversionHost) Implements IConversion.DeInitialize
        ' Undoes Initialize: unlocks the box, restores the tooltip and detaches the handler.
        ' RemoveHandler matches the same method on this same instance, so it detaches exactly what
        ' this object's Initialize attached.
        My.Forms.VariableConverter.TxtFromEnter.Properties.ReadOnly = False
        AppUtilities.ShowInputTooltip()

        RemoveHandler My.Forms.VariableConverter.CmbFromSelection.SelectedIndexChanged, AddressOf OnSelectedIndexChanged
    End Sub
#End Region


End Class
End Namespace
