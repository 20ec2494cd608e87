''' <summary>
''' The conversion picker: ConversionHelper lays out one button per conversion, thirty to a tab
''' page; the search box above filters them by name. Choosing one selects it on the main screen,
''' which closes this form.
''' </summary>
Public Class frmSelectConversion
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly _tabs As New DevExpress.XtraTab.XtraTabControl
    Private WithEvents _search As New DevExpress.XtraEditors.TextEdit

    Public Sub New()
        Text = "Select a conversion"
        ClientSize = New Size(588, 340)
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        _tabs.Dock = DockStyle.Fill
        _search.Dock = DockStyle.Top
        Controls.Add(_tabs)
        Controls.Add(_search)
    End Sub

    Public Function GetTabControl() As DevExpress.XtraTab.XtraTabControl
        Return _tabs
    End Function

    Private Sub ShowConversions(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ConversionHelper.SetSelectionForm(Me)
        AppUtilities.FilterConversionButtons(Me, String.Empty)
    End Sub

    Private Sub FilterConversions(ByVal sender As Object, ByVal e As EventArgs) Handles _search.TextChanged
        AppUtilities.FilterConversionButtons(Me, _search.Text)
    End Sub

    Private Sub ForgetSelectionForm(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ConversionHelper.SetSelectionForm(Nothing)
    End Sub

End Class
