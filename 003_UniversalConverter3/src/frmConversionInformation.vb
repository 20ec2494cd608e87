''' <summary>
''' Lets the user browse conversions by name, see a chosen conversion's SI unit and target name, and
''' apply that choice to the main screen. Loading fills the combobox with no selection and a blank
''' SI label. Picking an item looks the conversion up by name and refreshes the display. The use
''' button passes the selected name to the main screen form, stores that form back in the shared
''' instances and closes this form.
''' </summary>
Public Class frmConversionInformation

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Load conversions into combobox.
        LoadUnits()
    End Sub

    Private Sub cmbConversions_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbConversions.SelectedIndexChanged
        ' An index of -1 means nothing is selected, as after LoadUnits resets the list, so no
        ' lookup is attempted.
        If Me.cmbConversions.SelectedIndex <> -1 Then
            UpdateConversionInfo(CStr(Me.cmbConversions.SelectedItem))
        End If
    End Sub

    Private Sub UpdateConversionInfo(conversion As String)
        Dim temp As String = conversion

        Dim val As IConversion = ConversionHelper.FindConversion(temp, False)

        ' If no conversion matches the name, the previous display is left as it was.
        If Not val Is Nothing Then
            UpdateInfoDisplay(val.GetConversionInfo())
        End If
    End Sub

    Private Sub btnUseConversion_Click(sender As System.Object, e As System.EventArgs) Handles btnUseConversion.Click
        UseConversion()
    End Sub

    Private Sub UseConversion()
        ' Load up the conversion information.

        If Not cmbConversions.SelectedItem Is Nothing Then
            ' Update the main screen.
            Dim c As MyInstances.FormInstances = MyInstances.GetForms()
            Dim mainForm As frmMainScreen = c.GetMainScreenForm()
            ConversionHelper.SelectConversionByName(mainForm, cmbConversions.SelectedItem.ToString)
            ' The main screen form is fetched, updated and then stored back, so other code reading
            ' the shared instances sees the new selection.
            c.SetMainScreenForm(mainForm)
            Me.Close()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MESSAGE_NO_CONVERSION, "Conversion Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Public Sub UpdateInfoDisplay(info As ConversionPair)

        ' Information
        Me.lblSIUnit.Text = If(info.GetItem IsNot Nothing, info.GetItem.GetAbbreviation & " " & AppUtilities.FormatUnit(info.GetItem.GetBaseType).TrimStart() & StringTable.LookupString(73575681), MESSAGE_NO_SI_UNIT)
        Me.tbInformation.Text = info.GetTargetName

    End Sub

    Private Sub LoadUnits()
        ' Add our units
        Me.cmbConversions.Properties.Items.Clear()
        Me.cmbConversions.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        ' The list starts with no selection, so nothing is displayed until the user picks an item.
        Me.cmbConversions.SelectedIndex = -1

        ' Start with a blank display.
        Me.lblSIUnit.Text = String.Empty
    End Sub

End Class
