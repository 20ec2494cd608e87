''' <summary>
''' Brings the result of a conversion into view on the main screen.
''' </summary>
Public Module ResultDisplay

    ''' <summary>
    ''' The formatted result is in the notes memo (ConversionHelper.ConvertAndShow writes it); its
    ''' tab is selected so the user sees it. A conversion that failed leaves the screen as it is.
    ''' </summary>
    Public Sub ShowResults(ByVal frm As frmMainScreen, ByVal response As ConversionResponse)
        If response.HasError() Then Return
        Dim page = TryCast(frm.GetNotesMemo().Parent, DevExpress.XtraTab.XtraTabPage)
        If page IsNot Nothing Then frm.GetMainTabs().SelectedTabPage = page
    End Sub

End Module
