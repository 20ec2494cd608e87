' Looks up wedding anniversary names by year, and years by anniversary name, in a fixed
' text-to-text table rather than by numeric factors. The constructor registers two units, the
' anniversary unit and the year unit, and fills the year-to-anniversary dictionary. Convert picks
' a direction from the source and target unit names, then searches that dictionary by value or by
' key. Several years share one anniversary text, so the name-to-year direction can return a
' comma-separated list. GetExtraInfo renders the whole table as text, and the other interface
' members return fixed settings.
Imports System.Linq

Namespace Conversions
    <Serializable()> _
    Public NotInheritable Class WeddingAnniversary
        Inherits NonNumericalConversion
        Implements IConversion


#Region "Properties"

        ''' <summary>
        ''' Maps each year key text to its anniversary text. Keys must be distinct because
        ''' Dictionary.Add throws on a duplicate key. Values may repeat, and four texts are stored
        ''' under two years each, which is what lets a reverse lookup find several years.
        ''' </summary>
        Private anniversaryList As New Dictionary(Of String, String)

#End Region

#Region "Methods"

        ''' <summary>
        ''' The parameter names do not match their use: the source unit name arrives in base, the
        ''' target unit name in iterationCount, and the entered text in rate. otherArgs is ignored.
        ''' Each feedback path sets errorFlag and returns a ConversionResult with both parts
        ''' Nothing, whereas a failed cast returns Nothing itself.
        ''' </summary>
        Public Function Convert(ByVal cr As IConversionHost, ByVal rate As Object, ByVal base As Object, ByVal iterationCount As Object, ByVal otherArgs() As Object, ByRef errorFlag As Boolean) As ConversionResult Implements IConversion.Convert

            Dim from As String = String.Empty
            Dim [to] As String = String.Empty
            Dim value As String = String.Empty
            Dim requiredUnit As String = String.Empty

            ' CType from Object to String throws InvalidCastException when the boxed value has no
            ' String conversion, and that case shows the host's invalid-entry message. Any other
            ' exception goes to the error reporter.
            Try
                from = CType(base, String)
                [to] = CType(iterationCount, String)
                value = CType(rate, String)
            Catch ex As InvalidCastException
                cr.ShowInvalidEntryError(Me)
                errorFlag = True
                Return Nothing
            Catch ex As Exception
                ErrorReporter.ShowError(Me, ex)
                errorFlag = True
                Return Nothing
            End Try

            ' An anniversary source means the entered text is an anniversary name to be turned
            ' into years.
            If from.ToLower = Anniversary_Type Then
                If [to].ToLower = Anniversary_Type Then
                    cr.ShowFeedback(Name_Same, Res_Same, IConversionHost.FeedbackCallback.Info)
                    errorFlag = True
                    Return New ConversionResult(Nothing, Nothing)
                End If
                ' Both each value and the input are trimmed and lowercased before comparing, so "
                ' Tin " and "tin" match.
                Dim result = From r In Me.anniversaryList Where r.Value.ToLower.Trim = value.ToLower.Trim

                If result IsNot Nothing Then
                    ' The query is deferred, so each Count and ElementAt call runs it again over
                    ' the dictionary.
                    If result.Count = 1 Then
                        Return New ConversionResult(result.ElementAt(0).Key, Nothing)
                    ElseIf result.Count > 1 Then
                        ' With several matches, the keys are joined with ", ". For example, the
                        ' text stored under both Year_Key_17 and Year_Key_33 returns those two
                        ' keys joined in dictionary enumeration order. Trim strips commas or
                        ' spaces only at the very ends, which Join itself never adds.
                        Dim rsl = String.Join(", ", (From r In result Select r.Key)).Trim(","c, " "c)
                        Return New ConversionResult(rsl, Nothing)
                    End If
                End If
                cr.ShowFeedback(Name_NoResult, Res_NoResult, IConversionHost.FeedbackCallback.Warning)
                errorFlag = True
                Return New ConversionResult(Nothing, Nothing)
            ElseIf [to].ToLower = Y_Type Then
                cr.ShowFeedback(Name_Invalid, Res_Same, IConversionHost.FeedbackCallback.Info)
                errorFlag = True
                Return New ConversionResult(Nothing, Nothing)
            Else
                ' Year to anniversary. TryParse only gates the input: text such as "ten" or an
                ' empty string gets the NoResultForYear warning.
                Dim val As Integer = 0
                If Not Integer.TryParse(value, val) Then
                    cr.ShowFeedback(Name_NoResultForYear, Res_NoResult, IConversionHost.FeedbackCallback.Warning)
                    errorFlag = True
                    Return New ConversionResult(Nothing, Nothing)
                Else
                    ' The lookup compares the entered text, not the parsed val. So "025", which
                    ' parses as 25, matches only a key written "025", while surrounding spaces are
                    ' ignored.
                    Dim result = From r In Me.anniversaryList Where r.Key.ToLower.Trim = value.ToLower.Trim

                    If result IsNot Nothing Then
                        ' Keys are distinct, so this matches one entry unless none match or two
                        ' keys differ only in case or surrounding spaces. Both of those cases fall
                        ' through to the NoAnniversaryForYear warning.
                        If result.Count = 1 Then
                            Return New ConversionResult(result.ElementAt(0).Value, Nothing)
                        End If
                    End If
                    cr.ShowFeedback(Name_NoAnniversaryForYear, Res_NoResult, IConversionHost.FeedbackCallback.Warning)
                    errorFlag = True
                    Return New ConversionResult(Nothing, Nothing)
                End If
            End If
        End Function

#End Region

#Region " Constructor "

        ''' <summary>
        ''' Both units are registered with factor -1.0 and no third argument. Convert decides by
        ''' unit name and never reads these factors.
        ''' </summary>
        Public Sub New()
            With Me
                .SetExtraUnitList_Must_Be_Called_From_Derived( _
                            New List(Of ConversionItem) From { _
                            New ConversionItem(Anniversary_Type, -1.0, Nothing), _
                            New ConversionItem(Y_Type, -1.0, Nothing)
                                                 }
                                            )
            End With

            With anniversaryList
                .Add(Year_Key_1, Anniversary_Text_1)
                .Add(Year_Key_2, Anniversary_Text_2)
                .Add(Year_Key_3, Anniversary_Text_3)
                .Add(Year_Key_4, Anniversary_Text_4)
                .Add(Year_Key_5, Anniversary_Text_5)
                .Add(Year_Key_6, Anniversary_Text_6)
                .Add(Year_Key_7, Anniversary_Text_7)
                .Add(Year_Key_8, Anniversary_Text_8)
                .Add(Year_Key_9, Anniversary_Text_9)
                .Add(Year_Key_10, Anniversary_Text_10)
                .Add(Year_Key_11, Anniversary_Text_11)
                .Add(Year_Key_12, Anniversary_Text_12)
                .Add(Year_Key_13, Anniversary_Text_13)
                .Add(Year_Key_14, Anniversary_Text_14)
                .Add(Year_Key_15, Anniversary_Text_15)
                .Add(Year_Key_16, Anniversary_Text_16)
                .Add(Year_Key_17, Anniversary_Text_17)
                .Add(Year_Key_18, Anniversary_Text_18)
                .Add(Year_Key_19, Anniversary_Text_19)
                .Add(Year_Key_20, Anniversary_Text_20)
                .Add(Year_Key_21, Anniversary_Text_21)
                .Add(Year_Key_22, Anniversary_Text_22)
                .Add(Year_Key_23, Anniversary_Text_23)
                .Add(Year_Key_24, Anniversary_Text_24)
                .Add(Year_Key_25, Anniversary_Text_25)
                .Add(Year_Key_26, Anniversary_Text_26)
                .Add(Year_Key_27, Anniversary_Text_27)
                .Add(Year_Key_28, Anniversary_Text_28)
                .Add(Year_Key_29, Anniversary_Text_29)
                .Add(Year_Key_30, Anniversary_Text_30)
                .Add(Year_Key_31, Anniversary_Text_31)
                .Add(Year_Key_32, Anniversary_Text_32)
                ' Year_Key_33 reuses Anniversary_Text_17, so a reverse lookup of that text returns
                ' both years. The same holds for 36 with 20, 39 with 13, and 54 with 52.
                .Add(Year_Key_33, Anniversary_Text_17)
                .Add(Year_Key_34, Anniversary_Text_34)
                .Add(Year_Key_35, Anniversary_Text_35)
                .Add(Year_Key_36, Anniversary_Text_20)
                .Add(Year_Key_37, Anniversary_Text_37)
                .Add(Year_Key_38, Anniversary_Text_38)
                .Add(Year_Key_39, Anniversary_Text_13)
                .Add(Year_Key_40, Anniversary_Text_40)
                .Add(Year_Key_41, Anniversary_Text_41)
                .Add(Year_Key_42, Anniversary_Text_42)
                .Add(Year_Key_43, Anniversary_Text_43)
                .Add(Year_Key_44, Anniversary_Text_44)
                .Add(Year_Key_45, Anniversary_Text_45)
                .Add(Year_Key_46, Anniversary_Text_46)
                .Add(Year_Key_47, Anniversary_Text_47)
                .Add(Year_Key_48, Anniversary_Text_48)
                .Add(Year_Key_49, Anniversary_Text_49)
                .Add(Year_Key_50, Anniversary_Text_50)
                .Add(Year_Key_51, Anniversary_Text_51)
                .Add(Year_Key_52, Anniversary_Text_52)
                .Add(Year_Key_53, Anniversary_Text_53)
                .Add(Year_Key_54, Anniversary_Text_52)
            End With
        End Sub

#End Region

        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return Name_WeddingAnniversaries
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim info As New ConversionPair
            Dim desc As String = Description_WeddingAnniversaries
            info.SetSourceName(Name)
            info.SetTargetName(desc)
            info.SetOptions(GetConvertFromList.ToList)
            Return info
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(Me.ExtraUnitList)
        End Function

        ''' <summary>
        ''' Targets are the same two units as sources, so either unit can be picked on either side,
        ''' and Convert works out the direction.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef Cr As IConversionHost) Implements IConversion.Initialize

        End Sub

        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                ' The text is rebuilt on every read: the first description part, then all keys
                ' joined, then the second part, then all values joined. Shared texts therefore
                ' appear once per year that uses them.
                Dim str1 As String = Description_WeddingAnniversaries1
                Dim iStr = String.Join(", ", (From e In anniversaryList Select e.Key)).Trim(","c, " "c)
                Dim str2 As String = Description_WeddingAnniversaries2
                Dim jstr = String.Join(", ", (From e In anniversaryList Select e.Value)).Trim(","c, " "c)
                Return str1 + iStr + str2 + jstr
            End Get
        End Property

        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef cr As ConversionRequest, ByVal outputController As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(ByVal cr As ConversionRequest, ByVal outputController As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' No extra arguments are defined, which fits Convert ignoring otherArgs.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef cr As IConversionHost) Implements IConversion.DeInitialize
        End Sub
    End Class
End Namespace
