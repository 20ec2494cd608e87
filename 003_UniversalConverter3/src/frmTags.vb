Imports DevExpress.XtraEditors

''' <summary>
''' Lists the tags that a template may hold, which the merge (TemplateHelper) fills in.
''' </summary>
Public Class frmTags
    Inherits XtraForm

    Private Shared ReadOnly TagIds As Integer() = {73456702, 73456754, 73457090, 73456914, 73456998, 73456287,
        73456349, 73456179, 73456531, 73456630, 73456459, 73455760, 73455837, 73455667, 73456016, 73456087,
        73455906, 73455993, 73455300, 73455133, 73455223, 73455582, 73455422, 73454751, 73454827}

    Public Sub New()
        Text = "Template Tags"
        ClientSize = New Size(260, 320)
        StartPosition = FormStartPosition.CenterParent
        Dim tags As New ListBoxControl With {.Dock = DockStyle.Fill}
        For Each id As Integer In TagIds
            tags.Items.Add(StringTable.LookupString(id))
        Next
        Controls.Add(tags)
    End Sub

End Class
