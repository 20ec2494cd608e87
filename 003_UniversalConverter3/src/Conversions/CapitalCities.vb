' Converts between the two sides of a fixed, in-memory table of name pairs, held in a dictionary
' whose keys and values are all read from StringTable by numeric id. The constructor registers two
' list items, one for each side, and then fills the table. Convert reads which side to search from
' the value argument and matches the selected text against that side, ignoring case and
' surrounding spaces. It returns the paired entry from the other side. Problems are reported
' through the IConversionHost passed in, and the ByRef failed flag is raised. GetExtraInfo lists
' every key and every value for display, and the remaining IConversion members mostly return fixed
' answers or do nothing.
Namespace Conversions
''' <summary>
''' Because the class is marked Serializable, the populated countryCityList, the only field declared
''' here, is serialized along with each instance.
''' </summary>
<Serializable> Public NotInheritable Class CapitalCities
    Inherits NonNumericalConversion
    Implements IConversion

    ''' <summary>
    ''' The constructor fills this key-to-value table once, and later code only reads it. Keys must
    ''' be distinct because Dictionary.Add throws ArgumentException on a repeated key. Values may
    ''' repeat, but a repeated value makes the reverse lookup in Convert fail.
    ''' </summary>
    Private countryCityList As New Dictionary(Of String, String)

    ''' <summary>
    ''' Registers the two direction items and then loads the whole table, so both exist before
    ''' Convert can be called on the instance.
    ''' </summary>
    Sub New()
        ' The two items name the two sides of the table. Convert compares the incoming value and
        ' the chosen output against these same two lookup ids, so changing either id here means
        ' changing it in Convert as well. Both items receive the same -1 and Nothing arguments.
        CreateListConversion(New List(Of ConversionItem) From {New ConversionItem(StringTable.LookupString(73567214), -1, Nothing),
                                                              New ConversionItem(StringTable.LookupString(73567228), -1, Nothing)})

        ' Each Add pairs a key lookup with a value lookup. Insertion order does not affect
        ' Convert, which scans every pair.
        With countryCityList
            .Add(StringTable.LookupString(73566991), StringTable.LookupString(73567001))
            .Add(StringTable.LookupString(73567021), StringTable.LookupString(73567027))
            .Add(StringTable.LookupString(73567040), StringTable.LookupString(73567062))
            .Add(StringTable.LookupString(73567076), StringTable.LookupString(73567082))
            .Add(StringTable.LookupString(73566337), StringTable.LookupString(73566358))
            .Add(StringTable.LookupString(73566363), StringTable.LookupString(73566397))
            .Add(StringTable.LookupString(73566408), StringTable.LookupString(73566424))
            .Add(StringTable.LookupString(73566443), StringTable.LookupString(73566457))
            .Add(StringTable.LookupString(73566223), StringTable.LookupString(73566239))
            .Add(StringTable.LookupString(73566254), StringTable.LookupString(73566268))
            .Add(StringTable.LookupString(73566273), StringTable.LookupString(73566290))
            .Add(StringTable.LookupString(73566309), StringTable.LookupString(73566327))
            .Add(StringTable.LookupString(73566596), StringTable.LookupString(73566602))
            .Add(StringTable.LookupString(73566623), StringTable.LookupString(73566632))
            .Add(StringTable.LookupString(73566652), StringTable.LookupString(73566659))
            .Add(StringTable.LookupString(73566684), StringTable.LookupString(73566690))
            .Add(StringTable.LookupString(73566710), StringTable.LookupString(73566468))
            .Add(StringTable.LookupString(73566475), StringTable.LookupString(73566488))
            .Add(StringTable.LookupString(73566511), StringTable.LookupString(73566515))
            .Add(StringTable.LookupString(73566540), StringTable.LookupString(73566545))
            .Add(StringTable.LookupString(73566567), StringTable.LookupString(73566581))
            .Add(StringTable.LookupString(73565824), StringTable.LookupString(73565861))
            .Add(StringTable.LookupString(73565876), StringTable.LookupString(73565883))
            .Add(StringTable.LookupString(73565898), StringTable.LookupString(73565919))
            .Add(StringTable.LookupString(73565934), StringTable.LookupString(73565939))
            .Add(StringTable.LookupString(73565717), StringTable.LookupString(73565732))
            .Add(StringTable.LookupString(73565736), StringTable.LookupString(73565755))
            .Add(StringTable.LookupString(73565781), StringTable.LookupString(73565785))
            .Add(StringTable.LookupString(73565801), StringTable.LookupString(73565823))
            .Add(StringTable.LookupString(73566095), StringTable.LookupString(73566110))
            .Add(StringTable.LookupString(73566127), StringTable.LookupString(73566142))
            .Add(StringTable.LookupString(73566156), StringTable.LookupString(73566161))
            .Add(StringTable.LookupString(73566182), StringTable.LookupString(73566199))
            .Add(StringTable.LookupString(73566203), StringTable.LookupString(73565978))
            .Add(StringTable.LookupString(73565999), StringTable.LookupString(73566002))
            .Add(StringTable.LookupString(73566018), StringTable.LookupString(73566038))
            .Add(StringTable.LookupString(73566053), StringTable.LookupString(73566057))
            .Add(StringTable.LookupString(73566079), StringTable.LookupString(73565326))
            .Add(StringTable.LookupString(73565331), StringTable.LookupString(73565345))
            .Add(StringTable.LookupString(73565366), StringTable.LookupString(73565386))
            .Add(StringTable.LookupString(73565412), StringTable.LookupString(73565187))
            .Add(StringTable.LookupString(73565202), StringTable.LookupString(73565219))
            .Add(StringTable.LookupString(73565234), StringTable.LookupString(73565262))
            .Add(StringTable.LookupString(73565273), StringTable.LookupString(73565295))
            .Add(StringTable.LookupString(73565308), StringTable.LookupString(73565575))
            .Add(StringTable.LookupString(73565588), StringTable.LookupString(73565593))
            .Add(StringTable.LookupString(73565615), StringTable.LookupString(73565636))
            .Add(StringTable.LookupString(73565641), StringTable.LookupString(73565663))
            ' The key and the value use the same lookup id here, so this entry converts to
            ' identical text in either direction. Several later entries do the same.
            .Add(StringTable.LookupString(73565672), StringTable.LookupString(73565672))
            .Add(StringTable.LookupString(73565695), StringTable.LookupString(73565454))
            .Add(StringTable.LookupString(73565459), StringTable.LookupString(73565492))
            .Add(StringTable.LookupString(73565504), StringTable.LookupString(73565543))
            .Add(StringTable.LookupString(73565546), StringTable.LookupString(73565560))
            .Add(StringTable.LookupString(73564812), StringTable.LookupString(73564816))
            .Add(StringTable.LookupString(73564836), StringTable.LookupString(73564854))
            .Add(StringTable.LookupString(73564865), StringTable.LookupString(73564889))
            .Add(StringTable.LookupString(73564910), StringTable.LookupString(73564924))
            .Add(StringTable.LookupString(73564673), StringTable.LookupString(73564695))
            .Add(StringTable.LookupString(73564709), StringTable.LookupString(73564724))
            .Add(StringTable.LookupString(73564742), StringTable.LookupString(73564745))
            .Add(StringTable.LookupString(73564764), StringTable.LookupString(73564770))
            .Add(StringTable.LookupString(73564785), StringTable.LookupString(73565062))
            .Add(StringTable.LookupString(73565066), StringTable.LookupString(73565086))
            .Add(StringTable.LookupString(73565103), StringTable.LookupString(73565112))
            .Add(StringTable.LookupString(73565133), StringTable.LookupString(73565139))
            .Add(StringTable.LookupString(73565153), StringTable.LookupString(73565175))
            .Add(StringTable.LookupString(73564932), StringTable.LookupString(73564936))
            .Add(StringTable.LookupString(73564956), StringTable.LookupString(73564961))
            .Add(StringTable.LookupString(73564982), StringTable.LookupString(73564996))
            .Add(StringTable.LookupString(73565009), StringTable.LookupString(73565025))
            .Add(StringTable.LookupString(73565054), StringTable.LookupString(73564291))
            .Add(StringTable.LookupString(73564305), StringTable.LookupString(73564333))
            .Add(StringTable.LookupString(73564338), StringTable.LookupString(73564359))
            .Add(StringTable.LookupString(73564368), StringTable.LookupString(73564388))
            .Add(StringTable.LookupString(73564401), StringTable.LookupString(73564160))
            .Add(StringTable.LookupString(73564178), StringTable.LookupString(73564192))
            .Add(StringTable.LookupString(73564215), StringTable.LookupString(73564229))
            .Add(StringTable.LookupString(73564245), StringTable.LookupString(73564249))
            .Add(StringTable.LookupString(73564265), StringTable.LookupString(73564281))
            .Add(StringTable.LookupString(73564559), StringTable.LookupString(73564562))
            .Add(StringTable.LookupString(73564583), StringTable.LookupString(73564586))
            .Add(StringTable.LookupString(73564600), StringTable.LookupString(73564622))
            .Add(StringTable.LookupString(73564627), StringTable.LookupString(73564640))
            .Add(StringTable.LookupString(73564656), StringTable.LookupString(73564420))
            .Add(StringTable.LookupString(73564431), StringTable.LookupString(73564445))
            .Add(StringTable.LookupString(73564460), StringTable.LookupString(73564464))
            .Add(StringTable.LookupString(73564484), StringTable.LookupString(73564489))
            .Add(StringTable.LookupString(73564509), StringTable.LookupString(73564526))
            .Add(StringTable.LookupString(73564531), StringTable.LookupString(73596551))
            .Add(StringTable.LookupString(73596565), StringTable.LookupString(73596580))
            .Add(StringTable.LookupString(73596599), StringTable.LookupString(73596609))
            .Add(StringTable.LookupString(73596625), StringTable.LookupString(73596643))
            .Add(StringTable.LookupString(73596663), StringTable.LookupString(73596420))
            .Add(StringTable.LookupString(73596427), StringTable.LookupString(73596440))
            .Add(StringTable.LookupString(73596458), StringTable.LookupString(73596475))
            .Add(StringTable.LookupString(73596489), StringTable.LookupString(73596508))
            .Add(StringTable.LookupString(73596524), StringTable.LookupString(73596529))
            .Add(StringTable.LookupString(73596804), StringTable.LookupString(73596810))
            .Add(StringTable.LookupString(73596831), StringTable.LookupString(73596845))
            .Add(StringTable.LookupString(73596850), StringTable.LookupString(73596864))
            .Add(StringTable.LookupString(73596887), StringTable.LookupString(73596891))
            .Add(StringTable.LookupString(73596905), StringTable.LookupString(73596677))
            .Add(StringTable.LookupString(73596681), StringTable.LookupString(73596697))
            .Add(StringTable.LookupString(73596719), StringTable.LookupString(73596719))
            .Add(StringTable.LookupString(73596728), StringTable.LookupString(73596744))
            .Add(StringTable.LookupString(73596765), StringTable.LookupString(73596782))
            .Add(StringTable.LookupString(73596793), StringTable.LookupString(73596046))
            .Add(StringTable.LookupString(73596061), StringTable.LookupString(73596076))
            .Add(StringTable.LookupString(73596095), StringTable.LookupString(73596110))
            .Add(StringTable.LookupString(73596113), StringTable.LookupString(73596132))
            .Add(StringTable.LookupString(73596137), StringTable.LookupString(73596157))
            .Add(StringTable.LookupString(73595916), StringTable.LookupString(73595931))
            .Add(StringTable.LookupString(73595944), StringTable.LookupString(73595961))
            .Add(StringTable.LookupString(73595978), StringTable.LookupString(73595994))
            .Add(StringTable.LookupString(73596011), StringTable.LookupString(73596024))
            .Add(StringTable.LookupString(73596298), StringTable.LookupString(73596343))
            .Add(StringTable.LookupString(73596357), StringTable.LookupString(73596363))
            .Add(StringTable.LookupString(73596378), StringTable.LookupString(73596378))
            .Add(StringTable.LookupString(73596399), StringTable.LookupString(73596414))
            .Add(StringTable.LookupString(73596168), StringTable.LookupString(73596185))
            .Add(StringTable.LookupString(73596201), StringTable.LookupString(73596223))
            .Add(StringTable.LookupString(73596227), StringTable.LookupString(73596252))
            .Add(StringTable.LookupString(73596257), StringTable.LookupString(73596279))
            .Add(StringTable.LookupString(73595526), StringTable.LookupString(73595530))
            .Add(StringTable.LookupString(73595546), StringTable.LookupString(73595568))
            .Add(StringTable.LookupString(73595584), StringTable.LookupString(73595602))
            .Add(StringTable.LookupString(73595619), StringTable.LookupString(73595635))
            .Add(StringTable.LookupString(73595393), StringTable.LookupString(73595413))
            .Add(StringTable.LookupString(73595418), StringTable.LookupString(73595432))
            .Add(StringTable.LookupString(73595452), StringTable.LookupString(73595457))
            .Add(StringTable.LookupString(73595476), StringTable.LookupString(73595487))
            .Add(StringTable.LookupString(73595500), StringTable.LookupString(73595507))
            .Add(StringTable.LookupString(73595779), StringTable.LookupString(73595799))
            .Add(StringTable.LookupString(73595814), StringTable.LookupString(73595819))
            .Add(StringTable.LookupString(73595845), StringTable.LookupString(73595868))
            .Add(StringTable.LookupString(73595887), StringTable.LookupString(73595902))
            .Add(StringTable.LookupString(73595661), StringTable.LookupString(73595664))
            .Add(StringTable.LookupString(73595675), StringTable.LookupString(73595701))
            .Add(StringTable.LookupString(73595706), StringTable.LookupString(73595727))
            .Add(StringTable.LookupString(73595740), StringTable.LookupString(73595747))
            .Add(StringTable.LookupString(73595760), StringTable.LookupString(73595012))
            .Add(StringTable.LookupString(73595023), StringTable.LookupString(73595037))
            .Add(StringTable.LookupString(73595053), StringTable.LookupString(73595058))
            .Add(StringTable.LookupString(73595079), StringTable.LookupString(73595092))
            .Add(StringTable.LookupString(73595097), StringTable.LookupString(73595133))
            .Add(StringTable.LookupString(73594894), StringTable.LookupString(73594904))
            .Add(StringTable.LookupString(73594927), StringTable.LookupString(73594966))
            .Add(StringTable.LookupString(73594982), StringTable.LookupString(73594986))
            .Add(StringTable.LookupString(73595005), StringTable.LookupString(73595005))
            .Add(StringTable.LookupString(73595278), StringTable.LookupString(73595298))
            .Add(StringTable.LookupString(73595313), StringTable.LookupString(73595340))
            .Add(StringTable.LookupString(73595345), StringTable.LookupString(73595367))
            .Add(StringTable.LookupString(73595371), StringTable.LookupString(73595384))
            .Add(StringTable.LookupString(73595151), StringTable.LookupString(73595160))
            .Add(StringTable.LookupString(73595183), StringTable.LookupString(73595194))
            .Add(StringTable.LookupString(73595209), StringTable.LookupString(73595209))
            .Add(StringTable.LookupString(73595225), StringTable.LookupString(73595240))
            .Add(StringTable.LookupString(73595257), StringTable.LookupString(73594504))
            .Add(StringTable.LookupString(73594520), StringTable.LookupString(73594550))
            .Add(StringTable.LookupString(73594564), StringTable.LookupString(73594570))
            .Add(StringTable.LookupString(73594586), StringTable.LookupString(73594613))
            .Add(StringTable.LookupString(73594372), StringTable.LookupString(73594376))
            .Add(StringTable.LookupString(73594397), StringTable.LookupString(73594413))
            .Add(StringTable.LookupString(73594419), StringTable.LookupString(73594439))
            .Add(StringTable.LookupString(73594454), StringTable.LookupString(73594469))
            .Add(StringTable.LookupString(73594486), StringTable.LookupString(73594758))
            .Add(StringTable.LookupString(73594772), StringTable.LookupString(73594777))
            .Add(StringTable.LookupString(73594793), StringTable.LookupString(73594811))
            .Add(StringTable.LookupString(73594830), StringTable.LookupString(73594834))
            .Add(StringTable.LookupString(73594849), StringTable.LookupString(73594870))
            .Add(StringTable.LookupString(73594875), StringTable.LookupString(73594644))
            .Add(StringTable.LookupString(73594651), StringTable.LookupString(73594666))
            .Add(StringTable.LookupString(73594687), StringTable.LookupString(73594702))
            .Add(StringTable.LookupString(73594707), StringTable.LookupString(73594726))
            .Add(StringTable.LookupString(73594729), StringTable.LookupString(73594749))
            .Add(StringTable.LookupString(73593998), StringTable.LookupString(73594016))
            .Add(StringTable.LookupString(73594044), StringTable.LookupString(73594050))
            .Add(StringTable.LookupString(73594070), StringTable.LookupString(73594075))
            .Add(StringTable.LookupString(73594088), StringTable.LookupString(73594107))
            .Add(StringTable.LookupString(73593866), StringTable.LookupString(73593887))
            .Add(StringTable.LookupString(73593902), StringTable.LookupString(73593907))
            .Add(StringTable.LookupString(73593921), StringTable.LookupString(73593943))
            ' This key and the two after it are also the targets of the alias groups in Convert's
            ' Select Case, so renaming or removing them breaks those aliases.
            .Add(StringTable.LookupString(73593946), StringTable.LookupString(73593981))
            .Add(StringTable.LookupString(73594253), StringTable.LookupString(73594266))
            .Add(StringTable.LookupString(73594287), StringTable.LookupString(73594318))
            .Add(StringTable.LookupString(73594340), StringTable.LookupString(73594346))
            .Add(StringTable.LookupString(73594363), StringTable.LookupString(73594132))
            .Add(StringTable.LookupString(73594139), StringTable.LookupString(73594153))
            .Add(StringTable.LookupString(73594169), StringTable.LookupString(73594169))
            .Add(StringTable.LookupString(73594196), StringTable.LookupString(73594212))
            .Add(StringTable.LookupString(73594218), StringTable.LookupString(73594232))
            .Add(StringTable.LookupString(73593484), StringTable.LookupString(73593488))
            .Add(StringTable.LookupString(73593508), StringTable.LookupString(73593513))
            ' If any pair's key repeated an earlier key, the constructor would throw and no
            ' instance could be created.
            .Add(StringTable.LookupString(73593534), StringTable.LookupString(73593549))
        End With
    End Sub

    ''' <summary>
    ''' The value argument picks the direction, selectedItem supplies the text to look up, and
    ''' selectedOutput only serves to reject choosing the same side twice; otherArgs is not read. On
    ''' success it returns a ConversionResult holding the matched text and leaves failed as the
    ''' caller set it. On every failure it sets failed to True and returns either Nothing after a
    ''' cast problem or a ConversionResult with two Nothing parts.
    ''' </summary>
    Public Function Convert(addLine As IConversionHost, selectedItem As Object, value As Object, selectedOutput As Object, otherArgs() As Object, ByRef failed As Boolean) As ConversionResult Implements IConversion.Convert

        ' These empty-string starts keep the three locals assigned even if a cast below throws,
        ' although every Catch branch returns before they are used.
        Dim valueStr As String = String.Empty
        Dim convertTo As String = String.Empty
        Dim selectedItemString As String = String.Empty

        ' Only the three casts are inside the Try; the lookups below run outside it.
        Try
            ' CType to String throws InvalidCastException for an object that has no String
            ' conversion. The first Catch handles that case, and any other exception goes to
            ' ErrorReporter.
            valueStr = CType(value, String)
            convertTo = CType(selectedOutput, String)
            selectedItemString = CType(selectedItem, String)

        Catch ex As InvalidCastException
            ' A failed cast goes to the host's invalid-entry display, which is separate from the
            ' general error path below.
            addLine.ShowInvalidEntryError(Me)
            failed = True
            Return Nothing

        Catch ex As Exception
            ' Any other exception from the casts lands here. Catch clauses are tried in order, so
            ' placing this general clause first would also capture the InvalidCastException case.
            ErrorReporter.ShowError(Me, ex)
            failed = True
            Return Nothing
        End Try

        ' The value is lower-cased and compared to the first direction item's text. Anything else,
        ' including the second item's text or unexpected input, falls to the Else branch, which
        ' searches the values instead of the keys.
        If valueStr.ToLower = StringTable.LookupString(73567214) Then 'find country

            ' Asking for the same side as output is rejected with a Warning before any lookup, so
            ' no table search runs.
            If convertTo.ToLower = StringTable.LookupString(73567214) Then
                ' Warning rather than Error, and the result carries two Nothing parts.
                addLine.ShowFeedback(StringTable.LookupString(73593554), StringTable.LookupString(73568149), IConversionHost.FeedbackCallback.Warning)
                failed = True
                Return New ConversionResult(Nothing, Nothing)
            End If

            ' Runs on the lower-cased, trimmed text. Each Case group folds several alternative
            ' strings onto one existing table key; for example, any of the three strings in the
            ' first group becomes the key stored from lookup 73593946. Text that matches no Case
            ' is left exactly as entered, because the search below lower-cases and trims it
            ' anyway.
            Select Case selectedItemString.ToLower().Trim()
                Case StringTable.LookupString(73593353), StringTable.LookupString(73593363), StringTable.LookupString(73593383)
                    ' Replaces the input with a key that exists in the table, so the search below
                    ' finds exactly one match for these aliases.
                    selectedItemString = StringTable.LookupString(73593946)
                Case StringTable.LookupString(73593396), StringTable.LookupString(73593405), StringTable.LookupString(73593415),
                     StringTable.LookupString(73593418), StringTable.LookupString(73593427), StringTable.LookupString(73593445)
                    selectedItemString = StringTable.LookupString(73594253)
                ' This group has seven alternatives and the previous one six. A string listed in
                ' two groups would only ever be caught by the first.
                Case StringTable.LookupString(73593448), StringTable.LookupString(73593732), StringTable.LookupString(73593741),
                     StringTable.LookupString(73593751), StringTable.LookupString(73593753), StringTable.LookupString(73593773),
                     StringTable.LookupString(73593776)
                    selectedItemString = StringTable.LookupString(73594287)
            End Select

            ' A LINQ query over every pair that compares keys lower-cased and trimmed on both
            ' sides, so " ABC " and "abc" select the same key. The query is lazy and runs when
            ' Count and the index below enumerate it.
            Dim searchList = From pair In countryCityList Where pair.Key.ToLower().Trim() = selectedItemString.ToLower().Trim()

            ' Exactly one match is required. Zero matches means the text is not a key. Two or more
            ' can occur when keys differ only by case or outer spaces, because the dictionary
            ' itself compares keys exactly.
            If searchList IsNot Nothing AndAlso searchList.Count = 1 Then
                ' Index 0 is the only matching pair, and its value is the answer.
                Dim result = searchList(0).Value
                Return New ConversionResult(result, Nothing)
            Else
                ' A lookup miss is reported as an Error, unlike the same-side Warning, and failed
                ' is raised.
                addLine.ShowFeedback(StringTable.LookupString(73593797), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                failed = True
                Return New ConversionResult(Nothing, Nothing)
            End If

        Else 'find city

            ' Mirrors the earlier check for the second side: while searching values, asking for
            ' the value side as output is rejected with a Warning.
            If convertTo.ToLower = StringTable.LookupString(73567228) Then
                addLine.ShowFeedback(StringTable.LookupString(73593672), StringTable.LookupString(73568149), IConversionHost.FeedbackCallback.Warning)
                failed = True
                Return New ConversionResult(Nothing, Nothing)
            End If

            ' Uses the same lower-cased, trimmed comparison, but against values and without the
            ' alias folding of the other branch, so only the stored text matches, apart from case
            ' and outer spaces.
            Dim searchList = From pair In countryCityList Where pair.Value.ToLower().Trim() = selectedItemString.ToLower().Trim()
            ' Values are not unique by construction. A value shared by two keys yields two
            ' matches, and this branch then reports an error instead of picking one.
            If searchList IsNot Nothing AndAlso searchList.Count = 1 Then
                ' The key of the single matching pair is returned.
                Dim result = searchList(0).Key
                Return New ConversionResult(result, Nothing)
            Else
                ' Same failure handling as the key branch, with its own message lookup.
                addLine.ShowFeedback(StringTable.LookupString(73593722), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                failed = True
                Return New ConversionResult(Nothing, Nothing)
            End If
        End If

    End Function

    ''' <summary>
    ''' Title of the conversion; GetConversionInfo reuses it as the source name.
    ''' </summary>
    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            'title of conversion system
            Return StringTable.LookupString(73592834)
        End Get
    End Property

    ''' <summary>
    ''' Bundles the title, a description text and the option list into a ConversionPair for the
    ''' host.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair()
        Dim about As String = StringTable.LookupString(73592863)
        info.SetSourceName(Name)
        info.SetTargetName(about)
        ' ToList turns the display-name array into the list that SetOptions takes. The options are
        ' the same ones GetConvertFromList offers.
        info.SetOptions(GetConvertFromList().ToList())
        Return info
    End Function

    ''' <summary>
    ''' Display names come from ConversionItem.BuildDisplayNames applied to the inherited GetList().
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetList())
    End Function

    ''' <summary>
    ''' Returns the same names as the from list, so both sides offer both direction items. This is
    ''' why Convert checks that value and output differ.
    ''' </summary>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Nothing to prepare here, because the table is already built in the constructor.
    ''' </summary>
    Public Sub Initialize(ByRef addLine As IConversionHost) Implements IConversion.Initialize

    End Sub

    ''' <summary>
    ''' Builds one text from an intro lookup, all keys, a middle lookup and all values, with each
    ''' list joined by the separator lookup. Both lists come from enumerating the same unchanged
    ''' dictionary, so the nth key and the nth value belong to the same pair.
    ''' </summary>
    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get

            ' Intro text placed before the key list.
            Dim capitalCities As String = StringTable.LookupString(73593206)

            Dim countryList As String = String.Join(StringTable.LookupString(73592470), countryCityList.Select(Function(pair) pair.Key))
            ' Strips any commas and spaces from both ends of the joined text, so ", A, B, " would
            ' become "A, B"; separators inside the text are left alone.
            countryList = countryList.Trim(","c, " "c)

            ' Text placed between the key list and the value list.
            Dim extraA As String = StringTable.LookupString(73592479)

            Dim cityList As String = String.Join(StringTable.LookupString(73592470), countryCityList.Select(Function(pair) pair.Value))
            ' Same end trimming for the value list.
            cityList = cityList.Trim(","c, " "c)

            ' Plain concatenation, so any spacing between the parts must come from the intro and
            ' middle lookups themselves.
            Dim extra As String = capitalCities & countryList & extraA & cityList

            Return extra
        End Get
    End Property

    ''' <summary>
    ''' Saving is allowed. BeforeSave and AfterOpen do nothing and both override flags are False, so
    ''' this class adds no steps of its own to saving or opening.
    ''' </summary>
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

    ''' <summary>
    ''' Empty, so the request is saved as received, with no changes made here.
    ''' </summary>
    Public Sub BeforeSave(ByRef conversion As ConversionRequest, addLine As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(conversion As ConversionRequest, addLine As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    ''' <summary>
    ''' False because every lookup reads the in-memory table built by the constructor.
    ''' </summary>
    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Nothing means no extra arguments are requested, which matches Convert never reading
    ''' otherArgs.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    ''' <summary>
    ''' Nothing to release; the table stays with the instance.
    ''' </summary>
    Public Sub DeInitialize(ByRef addLine As IConversionHost) Implements IConversion.DeInitialize

    End Sub


End Class
End Namespace
