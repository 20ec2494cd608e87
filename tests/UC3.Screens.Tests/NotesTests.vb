Imports System.IO
Imports Universal_Converter_3

''' <summary>
''' My Notes through its own toolbar: a note is saved under a name, listed, renamed and deleted.
''' </summary>
Public Class NotesTests
    Implements IDisposable

    ''' <summary>
    ''' The tests look for the note files in this folder directly.
    ''' </summary>
    Private ReadOnly m_folder As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes")
    ' The name box's mask asks for a name that begins with "!".
    Private ReadOnly m_name As String = "!test " & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private ReadOnly m_notes As New frmMyNotes

    Public Sub New()
        m_notes.Show()
    End Sub

    Private Function Notes() As ListBox
        Return Member(Of ListBox)(m_notes, "lstNotes")
    End Function

    Private Sub Click(ByVal button As String, ParamArray answers As Action(Of Form)())
        Answering(Sub() Member(Of ToolStripButton)(m_notes, button).PerformClick(), answers)
    End Sub

    Private Sub AddNote(ByVal text As String)
        ' No answers are given, so any dialog that New opens is cancelled.
        Answering(Sub() Member(Of ToolStripButton)(m_notes, "tsbNew").PerformClick())
        Member(Of TextBox)(m_notes, "tbNotes").Text = text
        ' Save opens the name dialog first, which is answered with the name, and then a second
        ' dialog, which is answered Yes; the order of answers matters.
        Click("tsbSave", Named(m_name), Yes)
    End Sub

    <Fact>
    Public Sub ASavedNoteIsListedUnderItsNameAndReopens()
        AddNote("milk, eggs")
        Assert.True(File.Exists(Path.Combine(m_folder, "Note - " & m_name & ".note")))
        Click("tsbRefresh")
        Assert.Contains(m_name, Notes().Items.Cast(Of String)())
        ' Selecting the name in the list loads the note's text into the editor.
        Notes().SelectedItem = m_name
        Assert.Equal("milk, eggs", Member(Of TextBox)(m_notes, "tbNotes").Text)
    End Sub

    <Fact>
    Public Sub ARenamedNoteKeepsItsTextUnderTheNewName()
        AddNote("call Sam")
        Notes().SelectedItem = m_name
        Dim renamed As String = m_name & " renamed"
        Click("tsbRename", Named(renamed))
        Assert.False(File.Exists(Path.Combine(m_folder, "Note - " & m_name & ".note")))
        Assert.Equal(renamed, Notes().SelectedItem)
        Assert.Equal("call Sam", Member(Of TextBox)(m_notes, "tbNotes").Text)
        ' The renamed file is deleted here because Dispose deletes only the file under the
        ' original name.
        File.Delete(Path.Combine(m_folder, "Note - " & renamed & ".note"))
    End Sub

    <Fact>
    Public Sub ADeletedNoteLeavesTheListAndTheFolder()
        AddNote("draft")
        Notes().SelectedItem = m_name
        Click("tsbDelete", Yes)
        Assert.DoesNotContain(m_name, Notes().Items.Cast(Of String)())
        Assert.False(File.Exists(Path.Combine(m_folder, "Note - " & m_name & ".note")))
    End Sub

    ' A note never saved: cancelling its name keeps it counted as changed, so closing still asks,
    ' and Yes saves it under the name then given.
    <Fact>
    Public Sub ANewNoteIsNotDroppedUnasked()
        Answering(Sub() Member(Of ToolStripButton)(m_notes, "tsbNew").PerformClick())
        Dim editor As TextBox = Member(Of TextBox)(m_notes, "tbNotes")
        editor.Text = "new idea"
        ' Modified is set by hand because assigning Text from code does not set it.
        editor.Modified = True
        ' With no answers given, the name dialog is cancelled, and the note must stay marked as
        ' changed.
        Click("tsbSave")
        Assert.True(editor.Modified)
        ' Closing meets three dialogs in turn: Yes to save, the name, then Yes.
        Answering(Sub() m_notes.Close(), Yes, Named(m_name), Yes)
        Assert.Equal("new idea", File.ReadAllText(Path.Combine(m_folder, "Note - " & m_name & ".note")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Path.Combine(m_folder, "Note - " & m_name & ".note"))
        ' Modified is cleared so the form holds no unsaved note when it is disposed.
        Member(Of TextBox)(m_notes, "tbNotes").Modified = False
        m_notes.Dispose()
    End Sub

End Class
