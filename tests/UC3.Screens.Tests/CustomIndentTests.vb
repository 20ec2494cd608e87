Imports Universal_Converter_3

''' <summary>
''' The custom indent dialog of the template editor and the report viewer, whose callers read its
''' text as a whole number.
''' </summary>
Public Class CustomIndentTests

    <Fact>
    Public Sub TheIndentTakesUpToThreeDigitsAndNothingElse()
        Using dialog As New frmCustomIndent
            Dim box As DevExpress.XtraEditors.TextEdit = dialog.GetTbIndentValue()
            box.Text = "120"
            box.Text = "ab1234"
            Assert.Equal("120", box.Text)
            box.Text = "1234"
            Assert.Equal("120", box.Text)
        End Using
    End Sub

End Class
