Imports Universal_Converter_3

''' <summary>
''' The find and replace dialog working on a rich text box.
''' </summary>
Public Class FindReplaceTests
    Implements IDisposable

    Private ReadOnly m_box As New RichTextBox
    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets a fresh box and a dialog bound
    ''' to it.
    ''' </summary>
    Private ReadOnly m_dialog As New frmReplace(m_box)

    Public Sub New()
        ' The dialog is shown because Button.PerformClick does nothing on a control that cannot be
        ' selected, and a hidden button cannot be selected.
        m_dialog.Show()
    End Sub

    Private Sub Search(ByVal term As String, Optional ByVal replacement As String = "")
        Member(Of TextBox)(m_dialog, "tbSearchTerm").Text = term
        Member(Of TextBox)(m_dialog, "tbReplacementText").Text = replacement
    End Sub

    Private Sub Click(ByVal button As String, ParamArray answers As Action(Of Form)())
        Answering(Sub() Member(Of Button)(m_dialog, button).PerformClick(), answers)
    End Sub

    <Fact>
    Public Sub FindSelectsTheFirstMatchWhateverItsCase()
        m_box.Text = "One cat, two Cats"
        Search("CAT")
        Click("btnFind")
        ' "CAT" matches "cat" at index 4 in spite of the case, and the selection covers its 3
        ' characters.
        Assert.Equal(4, m_box.SelectionStart)
        Assert.Equal(3, m_box.SelectionLength)
    End Sub

    <Fact>
    Public Sub FindNextStopsAtEachMatchIncludingTheAdjacentOne()
        m_box.Text = "aab a"
        Search("a")
        Click("btnFind")
        Click("btnFindNext")
        ' "aab a" has matches at 0, 1 and 4. After the last one, Find Next raises a message, which
        ' is answered Yes, and the button is disabled.
        Assert.Equal(1, m_box.SelectionStart)
        Click("btnFindNext")
        Assert.Equal(4, m_box.SelectionStart)
        Click("btnFindNext", Yes)
        Assert.False(Member(Of Button)(m_dialog, "btnFindNext").Enabled)
    End Sub

    <Fact>
    Public Sub MatchCaseSkipsOtherCases()
        m_box.Text = "Cat cat"
        Search("cat")
        Member(Of CheckBox)(m_dialog, "chkMatchCase").Checked = True
        Click("btnFind")
        ' With Match Case on, "Cat" at 0 is skipped and "cat" at 4 is selected.
        Assert.Equal(4, m_box.SelectionStart)
    End Sub

    <Fact>
    Public Sub ReplaceChangesTheFirstMatchOnly()
        m_box.Text = "cat and cat"
        Search("cat", "dog")
        Click("btnReplace")
        Assert.Equal("dog and cat", m_box.Text)
    End Sub

    <Fact>
    Public Sub ReplaceAllChangesEveryMatchOnce()
        m_box.Text = "cat, cat and cat"
        Search("cat", "cats")
        Click("btnReplaceALl")
        ' The replacement contains the term, yet each match changes only once: the result has
        ' "cats", never "catss".
        Assert.Equal("cats, cats and cats", m_box.Text)
    End Sub

    ' A term that equals the replacement, and an empty term, each end in one message with the
    ' text unchanged.
    <Theory>
    <InlineData("Cat ", "cat")>
    <InlineData("", "cat")>
    Public Sub ATermThatCannotBeReplacedIsRefused(ByVal term As String, ByVal replacement As String)
        m_box.Text = "cat"
        Search(term, replacement)
        ' The single message is answered Yes, and the text must stay as it was.
        Click("btnReplaceALl", Yes)
        Assert.Equal("cat", m_box.Text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_dialog.Dispose()
        m_box.Dispose()
    End Sub

End Class
