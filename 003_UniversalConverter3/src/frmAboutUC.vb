Public NotInheritable Class frmAboutUC

    Private Sub LoadForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = "Version " & AppUtilities.GetAppVersionText()

        ' Substring(2, 2) keeps the last two digits of the current four-digit year, placed between
        ' two looked-up strings.
        LabelCopyright.Text = StringTable.LookupString(73625473) & Now.Year.ToString.Substring(2, 2) & StringTable.LookupString(73625497)

        lblTotalConversions.Text = ConversionHelper.GetConversionCount().ToString & " (Succesful: " & ConversionHelper.CountConvertFromOptions().ToString & StringTable.LookupString(73616351)

        tbInformation.Text = tbInformation.Text.Replace(StringTable.LookupString(73616364), Now.Year.ToString.Substring(2, 2))
        tbInformation.Text = tbInformation.Text.Replace(StringTable.LookupString(73616133), Now.Year.ToString)
        ' With an empty license type, a fixed looked-up label is shown; otherwise the type is
        ' appended to a prefix.
        If Globals.GetLicenseType() = String.Empty = True Then

            lblLicense.Text = StringTable.LookupString(73616145)
        Else

            lblLicense.Text = StringTable.LookupString(73616188) & Globals.GetLicenseType()
        End If

        ' Both lists are filled once here, so later toggling only shows or hides them.
        AppUtilities.LoadAssemblyList(lstLoadedAssemblies)
        AppUtilities.FillSystemInfo(lstTechInfo)

        btnMoreInfo.Checked = False
        tabLoadedAssemblies.PageVisible = False
        tabTechnicalInfo.PageVisible = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub

    Private Sub btnMoreInfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoreInfo.CheckedChanged
        ' Both tabs always share the toggle's visibility.
        If btnMoreInfo.Checked = True Then

            tabLoadedAssemblies.PageVisible = True
            tabTechnicalInfo.PageVisible = True
        Else

            tabLoadedAssemblies.PageVisible = False
            tabTechnicalInfo.PageVisible = False
        End If
    End Sub

End Class
