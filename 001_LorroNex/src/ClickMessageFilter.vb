' Watches the application's message loop for one kind of mouse message and, for each such click on
' an eligible form, records a ClickEvent in the shared DataStore. PreFilterMessage finds the
' target control and its form from the message's window handle. It then calls AddForm, AddControl
' and AddClickEvent in that order. The first two skip anything already recorded by name, so each
' form's screenshot and each control entry are stored once, while every click is appended. The
' IdiotProofed flag blocks re-entry while a click is handled, and it is cleared on every exit path
' after it is set. The function never returns True, so the message is always passed on.
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' Monitors user click actions in winforms
''' </summary>
Class ClickMessageFilter
    Implements IMessageFilter

    Public Delegate Function pfm(ByRef m As Message) As Boolean

    ''' <summary>
    ''' Pre filter message.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage

        'check for a click
        If m.Msg = 513 AndAlso IdiotProofed = False Then

            'click
            IdiotProofed = True 'free idiot proof! because somehow a click gets fired 27 times
            Try
                ' Control.FromHandle gives Nothing for a handle with no managed control; FindForm
                ' then throws and the Catch below clears the flag.
                Dim frm As Form = Windows.Forms.Control.FromHandle(m.HWnd).FindForm()
                ' The flag must be reset before leaving here, or every later click would be
                ' ignored.
                If frm Is Nothing Then IdiotProofed = False : Exit Function
                If Globals.IsFormEligible(frm) Then
                    'get top control
                    Dim c As Control = Control.FromHandle(m.HWnd)
                    ' The cursor's current position is converted to the form's client coordinates,
                    ' not the clicked control's.
                    Dim p As Point = frm.PointToClient(Control.MousePosition)

                    Dim clickevent As New ClickEvent
                    clickevent.HorizontalPosition = p.X
                    clickevent.VerticalPosition = p.Y
                    clickevent.TimeStamp = Date.Now
                    ' Gives text such as "Clicked Button1 on MainForm", built from the Name
                    ' properties of the control and the form.
                    clickevent.NameInterpretted = "Clicked " & c.Name & " on " & frm.Name
                    ' FormInfo is a structure, so cinfo keeps its own copy without a screenshot;
                    ' the screenshot AddForm captures goes only into the DataStore entry.
                    Dim finfo As New FormInfo(frm.Name, frm.Size)
                    Dim cinfo As New ControlInfo(c.Name, c.Size, c.Location, finfo)

                    'addthem
                    AddForm(finfo, frm)
                    AddControl(cinfo)
                    clickevent.Control = cinfo
                    AddClickEvent(clickevent)
                End If
                IdiotProofed = False
            Catch ex As Exception
                IdiotProofed = False
                Exit Function
            End Try
        End If
    End Function

    Private Sub AddClickEvent(ce As ClickEvent)
        If DataStore.ClickEvents Is Nothing Then DataStore.ClickEvents = New List(Of ClickEvent)
        DataStore.ClickEvents.Add(ce)
    End Sub

    ''' <summary>
    ''' Adds a form if it doesn't already exist
    ''' </summary>
    Private Sub AddForm(frm As FormInfo, obj As Form)
        ' Forms match by name, ignoring case and surrounding spaces, so "MainForm" and " mainform
        ' " count as one form.
        If DataStore.Forms Is Nothing Then DataStore.Forms = New List(Of FormInfo)
        For Each item In DataStore.Forms
            If item.Name.ToLower.Trim = frm.Name.ToLower.Trim Then
                Exit Sub
            End If
        Next
        Dim f As FormInfo
        f.Name = frm.Name
        ' The screenshot is taken only when a form is first seen, and it is stored as JPEG bytes.
        f.Screenshot = New ScreenCapture().CaptureWindowToByteArray(obj, Imaging.ImageFormat.Jpeg)
        Dim sz As New Size
        sz.Height = frm.Size.Height
        sz.Width = frm.Size.Width
        f.Size = sz
        DataStore.Forms.Add(f)
    End Sub

    ''' <summary>
    ''' Adds a new control if it doesn't already exist
    ''' </summary>
    Private Sub AddControl(c As ControlInfo)
        If DataStore.Controls Is Nothing Then DataStore.Controls = New List(Of ControlInfo)
        For Each item In DataStore.Controls
            ' A control is a duplicate only when both its name and its parent form's name match,
            ' so Button1 on two different forms gives two entries.
            If item.Name.ToLower.Trim = c.Name.ToLower.Trim Then
                Dim frm = item.ParentForm
                If frm.Name.ToLower.Trim = c.ParentForm.Name.ToLower.Trim Then
                    Exit Sub
                End If
            End If
        Next
        DataStore.Controls.Add(c)
    End Sub

    ''' <summary>
    ''' get all controls on a form
    ''' </summary>
    Private Shared Function GetControls(ByVal parent As Form) As List(Of Control)
        ' Breadth-first walk: each control that has children is queued, and the head is removed
        ' after its children are listed, so controls at any depth are returned.
        GetControls = New List(Of Control)
        Dim ContainerList = New List(Of Control) From {parent}

        While ContainerList.Count > 0
            For Each ctrl As Control In ContainerList(0).Controls
                If ctrl.Controls.Count > 0 Then ContainerList.Add(ctrl)
                GetControls.Add(ctrl)
            Next
            ContainerList.Remove(ContainerList(0))
        End While
    End Function

End Class
