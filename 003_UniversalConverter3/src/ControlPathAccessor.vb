''' <summary>
''' Reads, writes and calls members of a Windows Forms control named by a dotted path such as
''' "Controls[2].Text", using reflection. Each public method first re-runs itself on the control's
''' thread through Control.Invoke when InvokeRequired is set. It then lets doParseControlProperties
''' walk every segment before the last dot, which also trims the ByRef path down to its last
''' segment. parsePropertyString splits that tail into a name and an optional integer index, and the
''' index is resolved through the type's "Item" indexer. A Nothing at any step ends the call
''' quietly.
''' </summary>
Public Class ControlPathAccessor

    ''' <summary>
    ''' These signatures mirror the three public methods, so each method can wrap itself with
    ''' AddressOf and pass the delegate to Control.Invoke.
    ''' </summary>
    Protected Delegate Function GetControlValueDelegate(ByVal c As Control, ByVal pName As String) As [Object]
    Protected Delegate Sub SetControlValueDelegate(ByVal c As Control, ByVal pName As String, ByVal val As [Object])
    Protected Delegate Sub CallControlMethodDelegate(ByVal c As Control, ByVal pName As String, ByVal val As [Object]())

    ''' <summary>
    ''' 取得指定Control的屬性值，包含子屬性及索引
    ''' </summary>
    Public Shared Function GetControlValue(ByVal c As Control, ByVal pName As String) As [Object]
        If c Is Nothing Then
            Return Nothing
        End If

        ' Off the UI thread, the same call is run on the control's thread with the same arguments.
        ' Invoke blocks until it finishes and returns its value, so the reflection below only ever
        ' runs on the owning thread.
        If c.InvokeRequired Then
            Dim d As New GetControlValueDelegate(AddressOf GetControlValue)
            Return c.Invoke(d, New [Object]() {c, pName})
        End If

        ' After this call pName holds only the text after the last dot. For example,
        ' "Controls[2].Text" leaves o = c.Controls(2) and pName = "Text", and parsePropertyString
        ' below depends on that trimmed tail.
        Dim o As [Object] = doParseControlProperties(c, pName)
        If o Is Nothing Then
            Return Nothing
        End If
        Dim p As PropertyPathSegment = parsePropertyString(pName)

        o = getPropertyValue(o, p.PropertyName)

        If o Is Nothing Then
            Return Nothing
        End If

        ' An index in the last segment, as in "Items[0]", reads Items first and then its Item(0)
        ' indexer.
        If p.IndexValue IsNot Nothing Then
            o = getPropertyValue(o, p.IndexValue)
        End If

        Return o
    End Function

    ''' <summary>
    ''' 設定 Control Property
    ''' </summary>
    Public Shared Sub SetControlValue(ByVal c As Control, ByVal pName As String, ByVal val As [Object])
        ' A Nothing value returns without doing anything, so this method cannot set a property to
        ' Nothing.
        If c Is Nothing OrElse val Is Nothing Then
            Return
        End If

        If c.InvokeRequired Then
            Dim d As New SetControlValueDelegate(AddressOf SetControlValue)
            c.Invoke(d, New [Object]() {c, pName, val})
            Return
        End If

        Dim o As [Object] = doParseControlProperties(c, pName)
        If o Is Nothing Then
            Return
        End If
        Dim p As PropertyPathSegment = parsePropertyString(pName)

        ' With an index, the collection property is read and its element is assigned through the
        ' indexer. Without one, the trimmed tail itself is used as the property name.
        If p.IndexValue IsNot Nothing Then
            o = getPropertyValue(o, p.PropertyName)
            If o Is Nothing Then
                Return
            End If
            setPropertyValue(o, p.IndexValue, val)
        Else
            setPropertyValue(o, pName, val)
        End If
    End Sub

    ''' <summary>
    ''' 呼叫 Control 的方法
    ''' </summary>
    Public Shared Sub CallControlMethod(ByVal c As Control, ByVal val As String)
        CallControlMethodWithArgs(c, val, Nothing)
    End Sub

    Public Shared Sub CallControlMethodWithArgs(ByVal c As Control, ByVal val As String, ByVal params As [Object]())
        If c Is Nothing Then
            Return
        End If

        If c.InvokeRequired Then
            Dim d As New CallControlMethodDelegate(AddressOf CallControlMethodWithArgs)
            c.Invoke(d, New [Object]() {c, val, params})
            Return
        End If

        Dim o As [Object] = doParseControlProperties(c, val)
        If o Is Nothing Then
            Return
        End If
        Dim p As PropertyPathSegment = parsePropertyString(val)

        ' A tail with a numeric index is not treated as a method, so nothing is called. Passing
        ' Nothing for params calls a method that takes no arguments, which is what
        ' CallControlMethod does.
        If p.IndexValue Is Nothing Then
            doCallMethod(o, val, params)
        End If
    End Sub

#Region "Private Process Method"

    Private Shared Function getPropertyValue(ByVal e As [Object], ByVal propName As String) As [Object]
        Dim subInfo As System.Reflection.PropertyInfo = e.[GetType]().GetProperty(propName)

        If subInfo Is Nothing Then
            Return Nothing
        End If

        Return subInfo.GetValue(e, Nothing)
    End Function

    ''' <summary>
    ''' Looks up an indexer named Item whose parameter type equals idx's runtime type. A boxed
    ''' Integer therefore finds an Integer indexer but not a String one, and the result is Nothing
    ''' when no such indexer exists.
    ''' </summary>
    Private Shared Function getPropertyValue(ByVal e As [Object], ByVal idx As [Object]) As [Object]
        Dim subInfo As System.Reflection.PropertyInfo = e.[GetType]().GetProperty("Item", New Type() {idx.[GetType]()})

        If subInfo Is Nothing Then
            Return Nothing
        End If

        If subInfo.GetGetMethod().GetParameters().Length > 0 Then
            Return subInfo.GetValue(e, New [Object]() {idx})
        Else
            Return Nothing
        End If
    End Function

    Private Shared Sub setPropertyValue(ByVal e As [Object], ByVal propName As String, ByVal val As [Object])
        Dim subInfo As System.Reflection.PropertyInfo = e.[GetType]().GetProperty(propName)

        If subInfo Is Nothing Then
            Return
        End If

        subInfo.SetValue(e, val, Nothing)
    End Sub

    Private Shared Sub setPropertyValue(ByVal e As [Object], ByVal idx As [Object], ByVal val As [Object])
        Dim subInfo As System.Reflection.PropertyInfo = e.[GetType]().GetProperty("Item", New Type() {idx.[GetType]()})

        If subInfo Is Nothing Then
            Return
        End If

        If subInfo.GetGetMethod().GetParameters().Length > 0 Then
            subInfo.SetValue(e, val, New [Object]() {idx})
        End If
    End Sub

    Private Shared Sub doCallMethod(ByVal e As [Object], ByVal name As String, ByVal params As [Object]())
        ' GetMethod matches by name only, so an overloaded method name makes reflection raise
        ' AmbiguousMatchException.
        Dim MethodInfo As System.Reflection.MethodInfo = e.[GetType]().GetMethod(name)

        If MethodInfo Is Nothing Then
            Return
        End If

        MethodInfo.Invoke(e, params)
    End Sub

    ''' <summary>
    ''' Cuts the string at the first dot, then takes the text between the first "[" and the final
    ''' character as the index. Trace for "Controls[2]": "[" is at 8 and the length is 11, so
    ''' Substring(9, 1) = "2", giving name Controls and index 2. Non-numeric text such as "[a]"
    ''' leaves IndexValue Nothing, and a "[" at position 0 is not read as an index.
    ''' </summary>
    Private Shared Function parsePropertyString(ByVal pName As String) As PropertyPathSegment
        Dim p As PropertyPathSegment = Nothing
        Dim idx As Integer = pName.IndexOf("."c)

        If idx > 0 Then
            pName = pName.Substring(0, idx)
        End If

        idx = pName.IndexOf("["c)
        p.PropertyName = pName

        Dim prop As String = String.Empty

        If idx > 0 Then
            prop = pName.Substring(idx + 1, pName.Length - idx - 2)
            p.PropertyName = pName.Substring(0, idx)

            Dim i As Integer = -1

            If Integer.TryParse(prop, i) Then
                p.IndexValue = i
            End If
        End If

        Return p
    End Function

    ''' <summary>
    ''' Each pass resolves one segment, with its optional index, on the previous object, then
    ''' removes that segment and its dot from pName. The loop stops when no dot remains past
    ''' position 0, or when a step yields Nothing, which is then returned.
    ''' </summary>
    Private Shared Function doParseControlProperties(ByVal c As Control, ByRef pName As String) As [Object]
        Dim o As [Object] = c
        Dim idx As Integer = pName.IndexOf("."c)

        While idx > 0
            Dim s As String = pName.Substring(0, idx)
            Dim p As PropertyPathSegment = parsePropertyString(s)

            o = getPropertyValue(o, p.PropertyName)
            If o Is Nothing Then
                Exit While
            End If

            If p.IndexValue IsNot Nothing Then
                o = getPropertyValue(o, p.IndexValue)

                If o Is Nothing Then
                    Exit While
                End If
            End If

            pName = pName.Substring(idx + 1, pName.Length - idx - 1)
            idx = pName.IndexOf("."c)
        End While

        Return o
    End Function

#End Region

#Region "Private Components"

    ''' <summary>
    ''' Because this is a Structure, a segment initialised to Nothing starts with both fields
    ''' Nothing, and a Nothing IndexValue is how "no index" is signalled.
    ''' </summary>
    Private Structure PropertyPathSegment
        Public PropertyName As String
        Public IndexValue As [Object]
        'markup the array index
    End Structure

#End Region

End Class
