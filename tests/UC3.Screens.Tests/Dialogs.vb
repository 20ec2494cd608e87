Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reaches a screen's controls and answers, in order, the modal dialogs that an action opens.
''' </summary>
Friend Module Dialogs

    Public Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        ' The member is looked up as an instance property, public or not, so a control reached
        ' this way must be exposed as a property. A name that matches no property throws
        ' NullReferenceException.
        Return CType(owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(owner), T)
    End Function

    Public Sub Answering(ByVal action As Action, ParamArray answers As Action(Of Form)())
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim seen As New HashSet(Of Form)
        ' Tick runs on the UI thread, and the modal loop inside action keeps pumping messages, so
        ' every 50 ms newly shown modal forms are answered.
        Using tick As New Timer With {.Interval = 50}
            AddHandler tick.Tick, Sub()
                                      For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          If f.Modal AndAlso f.Visible AndAlso seen.Add(f) Then
                                              ' The seen set answers each form only once. A dialog
                                              ' beyond the given answers is cancelled.
                                              If pending.Count = 0 Then f.DialogResult = DialogResult.Cancel Else pending.Dequeue()(f)
                                          End If
                                      Next
                                  End Sub
            tick.Start()
            action()
        End Using
        ' Every answer must have been used, so a dialog that never appeared fails the test.
        Assert.Empty(pending)
    End Sub

    Public ReadOnly Yes As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.Yes

    Public Function Named(ByVal name As String) As Action(Of Form)
        Return Sub(f)
                   Member(Of TextBox)(f, "tbNoteName").Text = name
                   Member(Of Button)(f, "btnOK").PerformClick()
               End Sub
    End Function

End Module
