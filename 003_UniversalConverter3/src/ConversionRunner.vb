' Reads the main screen's precision, units, input text and extra control values into a request,
' runs the current conversion on it, stores the response globally and writes a formatted result
' into the notes memo. ExecuteConversion sets the global precision before it builds the request or
' formats anything, so the formatting calls use the new precision. BuildRequest gathers extra
' arguments from "control.path" strings that the conversion defines.
Imports DevExpress.XtraEditors

''' <summary>
''' Runs a conversion with the values entered on the main screen.
''' </summary>
''' <remarks></remarks>
Public Module ConversionRunner

    ''' <summary>
    ''' Converts the input of the main screen and shows the formatted result.
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ExecuteConversion(ByRef frm As frmMainScreen) As ConversionResponse
        Globals.SetPrecision(CInt(frm.GetPrecisionEdit().Value))
        Dim request As ConversionRequest = BuildRequest(frm)
        Dim succeeded As Boolean = False
        ' Arguments are evaluated left to right, so the response receives succeeded as it stands
        ' after Convert has returned.
        Dim response As New ConversionResponse(request, request.GetConversion().Convert(frm, request.GetData(), request.GetConvertFrom(), request.GetConvertTo(), request.GetOtherArgs(), succeeded), succeeded)
        Globals.SetResponse(response)
        With frm
            ' The checkboxes are tested in order and the first checked one wins. The rounding
            ' setting is used only when none of them is checked, and if nothing matches the memo
            ' keeps its old text.
            If .GetSecondCheckBox().Checked Then
                .GetNotesMemo().Text = Globals.GetResponse().FormatRoundedWithUnit(-1)
            ElseIf .GetThirdCheckBox().Checked Then
                .GetNotesMemo().Text = Globals.GetResponse().FormatGroupedWithUnit(-1)
            ElseIf .GetFourthCheckBox().Checked Then
                .GetNotesMemo().Text = Globals.GetResponse().FormatFullyGroupedWithUnit(-1)
            ElseIf Globals.GetUserSettings().GetRoundingType() = Globals.RoundingType.DecimalPlaces Then
                .GetNotesMemo().Text = Globals.GetResponse().FormatDecimalPlaces(-1)
            ElseIf Globals.GetUserSettings().GetRoundingType() = Globals.RoundingType.SignificantFigures Then
                .GetNotesMemo().Text = Globals.GetResponse().FormatSignificant(-1)
            End If
        End With
        Return response
    End Function

    ''' <summary>
    ''' Builds the conversion request from the values on the main screen.
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function BuildRequest(ByVal frm As frmMainScreen) As ConversionRequest
        Dim request As ConversionRequest
        request = New ConversionRequest()
        request.SetConversion(Globals.GetCurrentConversion())
        request.SetConvertFrom(frm.GetFromUnitComboBox().SelectedItem)
        request.SetConvertTo(frm.GetToUnitComboBox().SelectedItem)
        request.SetData(frm.GetInputButtonEdit().Text)
        If request.GetConversion().DefineOtherArgs() Is Nothing Then
            request.SetOtherArgs(Nothing)
        Else
            Dim otherArgs As New List(Of Object)
            ' Each entry is split on '.', so "txtBase.Value" reads path "Value" from control
            ' "txtBase". Anything after a second dot is ignored.
            For Each argPath As String In request.GetConversion().DefineOtherArgs()
                Try
                    Dim argControl As Control = frm.GetControlByName(argPath.Split("."c)(0))
                    otherArgs.Add(ControlPathAccessor.GetControlValue(argControl, argPath.Split("."c)(1)))
                Catch ex As Exception
                End Try
            Next
            request.SetOtherArgs(otherArgs.ToArray())
        End If
        Return request
    End Function

End Module
