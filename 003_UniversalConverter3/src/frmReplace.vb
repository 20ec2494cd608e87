Public Class frmReplace
    '-- Define class varaibles
    Private _RichTextBox As RichTextBox = New RichTextBox

    ''' <summary>
    ''' The dialog edits the caller's box directly, and the field's initial box is replaced here.
    ''' FindText and ReplaceText return quietly when it is Nothing.
    ''' </summary>
    Public Sub New(ByVal RichTextBox As RichTextBox)
        '-- Call form init method
        InitializeComponent()

        '-- Copy class and update variables
        Me.RichTextBox = RichTextBox
    End Sub

    Public Property RichTextBox() As RichTextBox
        Get
            '-- Return private variable
            Return _RichTextBox
        End Get
        Set(ByVal value As RichTextBox)
            '-- Save private variabel
            _RichTextBox = value
        End Set
    End Property

    Private Sub FindText()
        '-- Make sure there's a valid text box
        If RichTextBox Is Nothing Then Exit Sub

        '-- Deselect anything in the textbox
        RichTextBox.DeselectAll()
        ' Taken after the Nothing check. Every way out of the Try, including Exit Sub, reaches the
        ' Finally that passes IntPtr.Zero to release it.
        LockWindowUpdate(RichTextBox.Handle)

        Try
            '-- Set the compare method to be used
            Dim oCompMethod As StringComparison
            ' Ordinal compares character codes without culture rules, and OrdinalIgnoreCase only
            ' adds case folding. The match length therefore always equals the term length used for
            ' the selection.
            If chkMatchCase.Checked = True Then
                oCompMethod = StringComparison.Ordinal
            Else
                oCompMethod = StringComparison.OrdinalIgnoreCase
            End If

            '-- Try to find term
            Dim intPosition As Integer = RichTextBox.Text.IndexOf(tbSearchTerm.Text, oCompMethod)

            '-- Check to see if we have any results
            If intPosition < 0 Then  '-- no items found
                DevExpress.XtraEditors.XtraMessageBox.Show("No occurences of '" & tbSearchTerm.Text.ToString & "' found.", "Universal Converter", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Leaving here still runs the Finally, so the window is unlocked.
                Exit Sub
            End If

            '-- select the first found item
            RichTextBox.Select(intPosition, tbSearchTerm.Text.Length)
            RichTextBox.ScrollToCaret()
            RichTextBox.Focus()
            ' Find Next is offered only once Find has placed a match for it to continue from.
            btnFindNext.Enabled = True
        Catch
            DevExpress.XtraEditors.XtraMessageBox.Show("Error trying to find text!", "Universal Converter", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            LockWindowUpdate(IntPtr.Zero)
        End Try
    End Sub

    ''' <summary>
    ''' Continues from the match that FindText or a previous call left selected.
    ''' </summary>
    Private Sub FindNextText()
        '-- Deselect anything in the textbox
        RichTextBox.DeselectAll()
        LockWindowUpdate(RichTextBox.Handle)

        Try
            '-- Set the compare method to be used
            Dim oCompMethod As StringComparison
            If chkMatchCase.Checked = True Then
                oCompMethod = StringComparison.Ordinal
            Else
                oCompMethod = StringComparison.OrdinalIgnoreCase
            End If

            '-- Get the current selected start (+1 to skip over one character space - incase it's the same character we searched for before)
            Dim intCurrentStart As Integer = RichTextBox.SelectionStart + 1
            ' DeselectAll leaves SelectionStart on the previous match, and the search resumes 1
            ' past it. Example: a match selected at 10 resumes the search at 11, so a match
            ' starting at 11 is found.
            Dim intPosition As Integer = RichTextBox.Text.IndexOf(tbSearchTerm.Text, intCurrentStart, oCompMethod)

            '-- Check to see if we have any results
            If intPosition < 0 Then  '-- no items found
                DevExpress.XtraEditors.XtraMessageBox.Show("No more occurences of '" & tbSearchTerm.Text.ToString & "' found.", "Universal Converter", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Stays disabled until the next successful Find, because the search never wraps
                ' back to the start.
                btnFindNext.Enabled = False
                Exit Sub
            End If

            '-- select the first found item
            RichTextBox.Select(intPosition, tbSearchTerm.Text.Length)
            RichTextBox.ScrollToCaret()
            RichTextBox.Focus()
        Catch
            DevExpress.XtraEditors.XtraMessageBox.Show("Error trying to find text!", "Universal Converter", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            LockWindowUpdate(IntPtr.Zero)
        End Try
    End Sub

    ''' <summary>
    ''' Each call searches from the start of the text and replaces the first match, wherever the
    ''' caret is.
    ''' </summary>
    Private Sub ReplaceText()
        '-- Make sure there's a valid text box
        If RichTextBox Is Nothing Then Exit Sub

        '-- Check to make sure search term is different from replcement
        If tbSearchTerm.Text.Trim.ToLower = tbReplacementText.Text.Trim.ToLower Then
            ' This check ignores case and surrounding spaces even when Match Case is ticked, so
            ' 'Cat ' against 'cat' is refused.
            DevExpress.XtraEditors.XtraMessageBox.Show("Search term cannot be the same as replacement text!", "Universal Converter", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '-- Lock window update during changes
        LockWindowUpdate(RichTextBox.Handle)

        '-- Deselect anything in the textbox
        RichTextBox.DeselectAll()

        '-- Try to replace text
        Try
            '-- If current selection is not nothing, maybe user has highlighted something, replace it
            If RichTextBox.SelectedText.Length <> 0 Then
                RichTextBox.SelectedText = tbReplacementText.Text
            End If

            '-- Set the compare method to be used
            Dim oCompMethod As StringComparison
            If chkMatchCase.Checked = True Then
                oCompMethod = StringComparison.Ordinal
            Else
                oCompMethod = StringComparison.OrdinalIgnoreCase
            End If

            '-- Try to find term
            Dim intPosition As Integer = RichTextBox.Text.IndexOf(tbSearchTerm.Text, oCompMethod)

            '-- Check to see if we have any results
            If intPosition < 0 Then  '-- no items found
                DevExpress.XtraEditors.XtraMessageBox.Show("No occurences of '" & tbSearchTerm.Text.ToString & "' found.", "Universal Converter", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            '-- select the first found item
            RichTextBox.Select(intPosition, tbSearchTerm.Text.Length)
            RichTextBox.SelectedText = tbReplacementText.Text
            RichTextBox.ScrollToCaret()
            RichTextBox.Focus()
        Catch
            DevExpress.XtraEditors.XtraMessageBox.Show("Error trying to replace text!", "Universal Converter", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            '-- Allow back window update
            LockWindowUpdate(IntPtr.Zero)
        End Try
    End Sub

    ''' <summary>
    ''' Each pass searches the text as already changed by the earlier replacements.
    ''' </summary>
    Private Sub ReplaceAllText()
        '-- Check to make sure search term is different from replcement
        If tbSearchTerm.Text.Trim.ToLower = tbReplacementText.Text.Trim.ToLower Then
            ' Same case- and space-insensitive check as in ReplaceText.
            DevExpress.XtraEditors.XtraMessageBox.Show("Search term cannot be the same as replacement text!", "Universal Converter", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '-- Lock window update during changes
        LockWindowUpdate(RichTextBox.Handle)

        '-- Deselect anything in the textbox
        RichTextBox.DeselectAll()
        '-- Try to replace text
        Try
            '-- Set the compare method to be used
            Dim bFoundWord As Boolean = False
            Dim intStart As Integer = 0
            Do
                Dim oCompMethod As StringComparison
                If chkMatchCase.Checked = True Then '-- If they've ticked it
                    oCompMethod = StringComparison.Ordinal
                Else '-- If not ticked
                    oCompMethod = StringComparison.OrdinalIgnoreCase
                End If

                '-- Try to find term after the last replacement. An empty term would match at every
                ' position and never run out, so it counts as not found.
                Dim intPosition As Integer = If(tbSearchTerm.Text.Length = 0, -1, RichTextBox.Text.IndexOf(tbSearchTerm.Text, intStart, oCompMethod))

                '-- Check to see if we have any results
                If intPosition < 0 And bFoundWord = False Then  '-- no items found
                    ' bFoundWord tells an empty search apart from a finished one, so this message
                    ' shows only when the first pass finds nothing.
                    DevExpress.XtraEditors.XtraMessageBox.Show("No occurences of '" & tbSearchTerm.Text.ToString & "' found.", "Universal Converter", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Do
                ElseIf intPosition < 0 Then '-- They've found all the searches
                    Exit Do
                End If

                '-- select the first found item
                RichTextBox.Select(intPosition, tbSearchTerm.Text.Length)
                RichTextBox.SelectedText = tbReplacementText.Text
                RichTextBox.ScrollToCaret()
                RichTextBox.Focus()
                bFoundWord = True
                ' Resume just past the inserted text, so a replacement that contains the search
                ' term is never matched again. Example: replacing 'a' with 'ab' at 4 resumes the
                ' search at 6.
                intStart = intPosition + tbReplacementText.Text.Length
            Loop
        Catch
            DevExpress.XtraEditors.XtraMessageBox.Show("Error trying to find text!", "Universal Converter", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            '-- Allow back window update
            LockWindowUpdate(IntPtr.Zero)
        End Try
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        FindText()
    End Sub

    Private Sub btnFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindNext.Click
        FindNextText()
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        ReplaceText()
    End Sub

    Private Sub btnReplaceALl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceALl.Click
        ReplaceAllText()
    End Sub

    Private Sub tbSearchTerm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSearchTerm.TextChanged
        ' Find Next continues from the last Find, so a changed term has to go through Find before
        ' Find Next is offered again.
        btnFindNext.Enabled = False
    End Sub
End Class
