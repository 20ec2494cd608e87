' Orders DevExpress SimpleButtons by caption, after trimming, lowercasing and passing each caption
' through AppUtilities.StripPattern, so it can be used with sorting methods.
Imports DevExpress.XtraEditors

Public Class SimpleButtonTextComparer
    Implements IComparer(Of SimpleButton)

    Public Function Compare(ByVal x As SimpleButton, ByVal y As SimpleButton) As Integer Implements IComparer(Of SimpleButton).Compare
        Dim item1 As String = AppUtilities.StripPattern(x.Text.Trim().ToLower())
        Dim item2 As String = AppUtilities.StripPattern(y.Text.Trim().ToLower())

        ' String comparison here follows the file's Option Compare setting.
        If item1 < item2 Then
            Return -1
        ElseIf item1 > item2 Then
            Return 1
        Else
            Return 0
        End If
    End Function
End Class
