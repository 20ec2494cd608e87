''' <summary>
''' Hands out the tbIndentValue text edit control itself, not its text, to outside callers.
''' </summary>
Public Class frmCustomIndent

    Public Function GetTbIndentValue() As DevExpress.XtraEditors.TextEdit
        Return tbIndentValue
    End Function

End Class
