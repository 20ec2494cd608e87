Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Text

Partial Friend Module StringTable

    Private cache As InternTable
    Private fixedKey As Byte()
    Private tokenKey As Byte()
    Private seed As Integer
    Private state As Integer
    Private callerKind As CallerFlags
    Private checksum As Integer
    Private reader As BinaryStreamReader
    Private keyLength As Short

    <MethodImpl(MethodImplOptions.NoInlining)>
    Sub New()
        Dim result As Integer
        Dim baseValue As Long = -1577341268
        Dim method As MethodBase
        Dim frame As StackFrame
        Dim frameIndex As Integer
        Dim callerType As Type
        Dim offset As Long = 1343793795 - baseValue
        cache = New InternTable(Wrap(baseValue + -1343787785 + offset))
        frameIndex = 1
        Dim trace As New StackTrace(frameIndex, False)
        frameIndex -= 1
        frame = trace.GetFrame(frameIndex)
        result = Wrap((Not (-(-(Not (Not (-(-(Not (Not (-(Not ((1884602253 Xor baseValue) - offset)))))))))))) Xor (-(Not (-(Not (Not (-(Not (-(Not (-(Not (baseValue + -1657997417 + offset)))))))))))))
        method = If(frame Is Nothing, Nothing, frame.GetMethod())
        If frame IsNot Nothing Then
            result = Wrap(result Xor (-(Not (-(Not (-(Not (Not (-(Not (-492743302 Xor baseValue Xor offset)))))))))))
        End If
        callerType = If(method Is Nothing, Nothing, method.DeclaringType)
        If callerType Is GetType(RuntimeMethodHandle) Then
            callerKind = CallerFlags.RemotingServices Or callerKind
            result = Wrap(result Xor (-1343792988 + baseValue + offset + frameIndex))
        ElseIf callerType Is Nothing Then
            callerKind = callerKind Or CallerFlags.Assembly
            result = Wrap(result Xor (-(Not (-(Not (-(Not (Not (-(Not (1343756750 - baseValue - offset)))))))))))
        ElseIf callerType.Assembly IsNot GetType(StringTable).Assembly Then
            result = Wrap(result Xor baseValue Xor 617424786 Xor offset)
            callerKind = callerKind Or CallerFlags.Delegates
        Else
            result = Wrap(result Xor ((-(Not (-(Not (Not (-(-(Not (Not (baseValue + -1343817830 + offset)))))))))) - frameIndex))
            callerKind = CallerFlags.UnmanagedMemory Or callerKind
        End If
        checksum = Wrap(CLng(checksum) + result)
    End Sub

    Private Function Wrap(ByVal value As Long) As Integer
        Dim low As Long = value And &HFFFFFFFFL
        If low > Integer.MaxValue Then
            low -= &H100000000L
        End If
        Return CInt(low)
    End Function

    Private Function WrapShort(ByVal value As Long) As Short
        Dim low As Long = value And &HFFFFL
        If low > Short.MaxValue Then
            low -= &H10000L
        End If
        Return CShort(low)
    End Function

    Private Function ToChar(ByVal value As Long) As Char
        Return ChrW(CInt(value And &HFFFFL))
    End Function

    Private Sub Decompress(ByVal source() As Byte, ByVal offset As Integer, ByVal output() As Byte)
        Dim position As Integer = 0
        Dim flags As Integer = 0
        Dim mask As Integer = 128
        Dim length As Integer = output.Length
        While position < length
            mask = mask << 1
            If mask = 256 Then
                mask = 1
                flags = source(offset)
                offset += 1
            End If
            If (flags And mask) <> 0 Then
                Dim count As Integer = (CInt(source(offset)) >> 2) + 3
                Dim distance As Integer = ((CInt(source(offset)) << 8) Or CInt(source(offset + 1))) And 1023
                offset += 2
                Dim copyFrom As Integer = position - distance
                If copyFrom < 0 Then
                    Return
                End If
                count -= 1
                While count >= 0 AndAlso position < length
                    output(position) = output(copyFrom)
                    position += 1
                    copyFrom += 1
                    count -= 1
                End While
            Else
                output(position) = source(offset)
                position += 1
                offset += 1
            End If
        End While
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Function LookupString(ByVal id As Integer) As String
        Dim baseKey As Long = 439743836
        Dim offsetKey As Long = -565670366 - baseKey
        Dim text As String
        Dim key As Byte()
        Dim mixKey As Integer
        Dim position As Integer
        Dim header As Integer
        SyncLock cache
            Do
                text = cache.Find(id)
                If text IsNot Nothing Then
                    Return text
                End If
                If reader Is Nothing Then
                    Dim executingAssembly As Assembly = Assembly.GetExecutingAssembly()
                    Dim targetAssembly As Assembly = Assembly.GetCallingAssembly()
                    state = state Or Wrap(baseKey + -1443547668 - offsetKey)
                    Dim nameBuilder As New StringBuilder()
                    Dim chunk As Integer = Wrap(baseKey Xor -31437413 Xor offsetKey)
                    nameBuilder.Append(ToChar(chunk)).Append(ToChar(chunk >> 16))
                    chunk = Wrap(baseKey + -907885708 - offsetKey)
                    nameBuilder.Append(ToChar(chunk >> 16)).Append(ToChar(chunk))
                    chunk = Wrap(-31437412 Xor baseKey Xor offsetKey)
                    nameBuilder.Append(ToChar(chunk >> 16)).Append(ToChar(chunk))
                    chunk = Wrap(baseKey + -907623573 - offsetKey)
                    nameBuilder.Append(ToChar(chunk)).Append(ToChar(chunk >> 16))
                    chunk = Wrap((1103131239 Xor baseKey) + offsetKey)
                    nameBuilder.Append(ToChar(chunk)).Append(ToChar(chunk >> 16))
                    chunk = Wrap(-28725723 - baseKey - offsetKey)
                    nameBuilder.Append(ToChar(chunk)).Append(ToChar(chunk >> 16))
                    Dim resourceStream As Stream = executingAssembly.GetManifestResourceStream(nameBuilder.ToString())
                    Dim frameIndex As Integer = 1
                    Dim trace As New StackTrace(frameIndex, False)
                    state = Wrap(state Xor (((baseKey + -1445163996) Xor offsetKey) Or frameIndex))
                    frameIndex -= 1
                    Dim frame As StackFrame = trace.GetFrame(frameIndex)
                    Dim method As MethodBase = If(frame Is Nothing, Nothing, frame.GetMethod())
                    state = Wrap(state Xor (frameIndex + ((-567841766 Xor baseKey) - offsetKey)))
                    Dim callerType As Type = If(method Is Nothing, Nothing, method.DeclaringType)
                    If frame Is Nothing Then
                        state = Wrap(state Xor (1445377353 - baseKey + offsetKey))
                    End If
                    Dim isUntraced As Boolean = callerType Is GetType(RuntimeMethodHandle)
                    state = Wrap(state Xor ((-567841734 Xor baseKey) - offsetKey))
                    If Not isUntraced Then
                        isUntraced = callerType Is Nothing
                        If isUntraced Then
                            state = Wrap(state Xor ((-565725775 - baseKey) Xor offsetKey))
                        End If
                    End If
                    If isUntraced = (trace IsNot Nothing) Then
                        state = 32 Xor state
                    End If
                    state = Wrap(state Xor (((567834108 Xor baseKey) + offsetKey) Or (frameIndex + 1)))
                    reader = New BinaryStreamReader(resourceStream)
                    Dim headerLength As Short = reader.ReadInt16() Xor WrapShort(Not (-(Not (-(-(Not (Not (-(Not (-565701311 - baseKey - offsetKey))))))))))
                    If headerLength = 0 Then
                        keyLength = reader.ReadInt16() Xor WrapShort(-(Not (-(Not (-(Not (Not (-(Not ((565665974 + baseKey) Xor offsetKey))))))))))
                    Else
                        fixedKey = reader.ReadBytes(headerLength)
                    End If
                    targetAssembly = executingAssembly
                    Dim ownerName As AssemblyName
                    Try
                        ownerName = targetAssembly.GetName()
                    Catch
                        ownerName = New AssemblyName(targetAssembly.FullName)
                    End Try
                    tokenKey = ownerName.GetPublicKeyToken()
                    If tokenKey IsNot Nothing AndAlso tokenKey.Length = 0 Then
                        tokenKey = Nothing
                    End If
                    mixKey = checksum
                    checksum = 0
                    Dim fingerprint As Long = d.fb()
                    mixKey = mixKey Xor Wrap(fingerprint)
                    mixKey = Wrap(mixKey Xor ((1633427519 Xor baseKey) + offsetKey))
                    mixKey = Wrap(mixKey Xor (baseKey + -1239126307 - offsetKey))
                    mixKey = Wrap(mixKey Xor (-(Not (Not (-(-(Not (Not (-(-(Not (Not (1469470314 Xor baseKey Xor offsetKey)))))))))))))
                    seed = mixKey
                    state = Wrap((state And (1713593352 - baseKey + offsetKey)) Xor ((-1445163802 + baseKey) Xor offsetKey))
                    If (CInt(callerKind) And Wrap(Not (-(-(Not (-(Not (Not (-(-(Not (Not (1445158022 - baseKey + offsetKey))))))))))))) = 0 Then
                        state = Wrap(-567818720 Xor baseKey Xor offsetKey)
                    End If
                Else
                    mixKey = seed
                End If
                If state = Wrap(baseKey + -1445114076 - offsetKey) Then
                    Dim fallback(2) As Char
                    fallback(0) = ToChar(1445158126 - baseKey + offsetKey)
                    fallback(1) = "0"c
                    fallback(2) = ToChar(baseKey Xor -567841342 Xor offsetKey)
                    text = New String(fallback)
                    Return text
                End If
                position = Wrap(id Xor (488619632 - baseKey - offsetKey) Xor mixKey)
                position = Wrap(position Xor (766338701 + baseKey + offsetKey))
                reader.GetStream().Position = position
                If fixedKey IsNot Nothing Then
                    key = fixedKey
                Else
                    Dim entryKeyLength As Short
                    If keyLength = -1 Then
                        entryKeyLength = WrapShort(reader.ReadInt16() Xor (-565653908 - baseKey - offsetKey) Xor position)
                    Else
                        entryKeyLength = keyLength
                    End If
                    If entryKeyLength = 0 Then
                        key = Nothing
                    Else
                        key = reader.ReadBytes(entryKeyLength)
                        For index As Integer = 0 To key.Length - 1
                            key(index) = key(index) Xor CByte((seed >> ((3 And index) << 3)) And &HFF)
                        Next
                    End If
                End If
                header = Wrap(reader.ReadInt32() Xor position Xor (Not (-(Not (-(-(Not (Not (-(Not ((baseKey Xor -1463510180) + offsetKey)))))))))) Xor mixKey)
                If header <> Wrap((baseKey + 565670364) Or offsetKey) Then
                    Exit Do
                End If
                Dim redirect As Byte() = reader.ReadBytes(4)
                id = Wrap(((1463510177 Xor baseKey) - offsetKey) Xor mixKey)
                id = Wrap((CInt(redirect(2)) Or (CInt(redirect(3)) << 16) Or (CInt(redirect(0)) << 8) Or (CInt(redirect(1)) << 24)) Xor -CLng(id))
            Loop
            Dim isAscii As Boolean = (header And Wrap((-28799454 - baseKey) Xor offsetKey)) <> 0
            Dim noIntern As Boolean = (header And Wrap(-1641583206 Xor baseKey Xor offsetKey)) <> 0
            Dim isCompressed As Boolean = (header And Wrap(702325610 + baseKey - offsetKey)) <> 0
            header = header And Wrap(-297234911 - baseKey - offsetKey)
            Dim decoded As Byte() = ad.lx(key, reader.ReadBytes(header))
            If (tokenKey IsNot Nothing) <> (state <> Wrap(baseKey + 567278180 + offsetKey)) Then
                For index As Integer = 0 To header - 1
                    Dim tokenByte As Byte = tokenKey(7 And index)
                    tokenByte = CByte(((CInt(tokenByte) << 3) Or (CInt(tokenByte) >> 5)) And &HFF)
                    decoded(index) = decoded(index) Xor tokenByte
                Next
            End If
            Dim marker As Integer = Wrap(CLng(state) - 12)
            Dim plain As Byte()
            Dim length As Integer
            If Not isCompressed Then
                plain = decoded
                length = header
            Else
                length = CInt(decoded(2)) Or (CInt(decoded(0)) << 16) Or (CInt(decoded(3)) << 8) Or (CInt(decoded(1)) << 24)
                plain = New Byte(length - 1) {}
                Decompress(decoded, 4, plain)
            End If
            If isAscii AndAlso marker = Wrap(-564062564 - baseKey - offsetKey) Then
                Dim chars As Char() = New Char(length - 1) {}
                For index As Integer = 0 To length - 1
                    chars(index) = ChrW(plain(index))
                Next
                text = New String(chars)
            Else
                text = Encoding.Unicode.GetString(plain, 0, plain.Length)
            End If
            marker = Wrap(marker + (((567841509 Xor baseKey) + offsetKey + (3 And marker)) << 5))
            If marker <> Wrap((-566233672 - baseKey) Xor offsetKey) Then
                Dim number As Integer = Wrap((CLng(header) + id) Xor ((-569043358 Xor baseKey) - offsetKey) Xor (marker And ((-1445156753 + baseKey) Xor offsetKey)))
                Dim formatBuilder As New StringBuilder()
                Dim formatChar As Integer = Wrap(-565670278 - baseKey - offsetKey)
                formatBuilder.Append(ToChar(formatChar And &HFF))
                text = number.ToString(formatBuilder.ToString())
            End If
            If Not noIntern Then
                text = String.Intern(text)
                cache.Insert(id, text)
                If cache.GetEntryCount() = Wrap((baseKey Xor 567839720) + offsetKey) Then
                    reader.Close()
                    reader = Nothing
                    tokenKey = Nothing
                    fixedKey = Nothing
                End If
            End If
            Return text
        End SyncLock
    End Function

    Friend NotInheritable Class InternTable

        Private entries As Entry()
        Private count As Integer

        Public Sub New()
            entries = New Entry(15) {}
        End Sub

        Public Sub New(ByVal capacity As Integer)
            Dim size As Integer = 16
            capacity <<= 1
            While size < capacity AndAlso size > 0
                size <<= 1
            End While
            If size < 0 Then
                size = 16
            End If
            entries = New Entry(size - 1) {}
        End Sub

        Public Function GetEntryCount() As Integer
            Return count
        End Function

        Private Sub Grow()
            Dim oldEntries As Entry() = entries
            Dim oldLength As Integer = oldEntries.Length
            Dim newLength As Integer = oldLength * 2
            If newLength <= 0 Then
                Return
            End If
            Dim newEntries As Entry() = New Entry(newLength - 1) {}
            Dim newCount As Integer = 0
            For index As Integer = 0 To oldLength - 1
                Dim value As String = oldEntries(index).Value
                If value IsNot Nothing Then
                    Dim entryKey As Integer = oldEntries(index).Key
                    Dim slot As Integer = entryKey And (newLength - 1)
                    Do
                        If newEntries(slot).Value Is Nothing Then
                            newEntries(slot).Value = value
                            newEntries(slot).Key = entryKey
                            newCount += 1
                            Exit Do
                        End If
                        slot += 1
                        If slot >= newLength Then
                            slot = 0
                        End If
                    Loop
                End If
            Next
            entries = newEntries
            count = newCount
        End Sub

        Public Function Find(ByVal key As Integer) As String
            Dim table As Entry() = entries
            Dim length As Integer = table.Length
            Dim slot As Integer = key And (length - 1)
            Dim value As String = Nothing
            Do
                If table(slot).Key = key Then
                    value = table(slot).Value
                    Exit Do
                End If
                If table(slot).Value Is Nothing Then
                    Exit Do
                End If
                slot += 1
                If slot >= length Then
                    slot = 0
                End If
            Loop
            Return value
        End Function

        Public Sub Insert(ByVal key As Integer, ByVal value As String)
            Dim table As Entry() = entries
            Dim length As Integer = table.Length
            Dim limit As Integer = length >> 1
            Dim slot As Integer = key And (length - 1)
            Do
                Dim existingKey As Integer = table(slot).Key
                Dim isEmpty As Boolean = table(slot).Value Is Nothing
                If existingKey = key OrElse isEmpty Then
                    table(slot).Value = value
                    If isEmpty Then
                        table(slot).Key = key
                        count += 1
                        If count > limit Then
                            Grow()
                        End If
                    End If
                    Return
                End If
                slot += 1
                If slot >= length Then
                    slot = 0
                End If
            Loop
        End Sub

        Friend Structure Entry
            Public Key As Integer
            Public Value As String
        End Structure
    End Class

    Private NotInheritable Class BinaryStreamReader

        Private source As Stream
        Private scratch As Byte()

        Public Sub New(ByVal input As Stream)
            source = input
            scratch = New Byte(3) {}
        End Sub

        Public Function GetStream() As Stream
            Return source
        End Function

        Public Function ReadInt16() As Short
            FillBuffer(2)
            Return WrapShort(CInt(scratch(0)) Or (CInt(scratch(1)) << 8))
        End Function

        Public Function ReadInt32() As Integer
            FillBuffer(4)
            Return CInt(scratch(0)) Or (CInt(scratch(1)) << 8) Or (CInt(scratch(2)) << 16) Or (CInt(scratch(3)) << 24)
        End Function

        Private Sub ThrowEndOfStream()
            Throw New EndOfStreamException()
        End Sub

        Private Sub FillBuffer(ByVal count As Integer)
            Dim offset As Integer = 0
            Dim bytesRead As Integer = 0
            If count = 1 Then
                bytesRead = source.ReadByte()
                If bytesRead = -1 Then
                    ThrowEndOfStream()
                End If
                scratch(0) = CByte(bytesRead)
                Return
            End If
            Do
                bytesRead = source.Read(scratch, offset, count - offset)
                If bytesRead = 0 Then
                    ThrowEndOfStream()
                End If
                offset += bytesRead
            Loop While offset < count
        End Sub

        Public Sub Close()
            Dim closing As Stream = source
            source = Nothing
            If closing IsNot Nothing Then
                closing.Close()
            End If
            scratch = Nothing
        End Sub

        Public Function ReadBytes(ByVal count As Integer) As Byte()
            If count < 0 Then
                Throw New ArgumentOutOfRangeException()
            End If
            Dim data As Byte() = New Byte(count - 1) {}
            Dim total As Integer = 0
            Do
                Dim bytesRead As Integer = source.Read(data, total, count)
                If bytesRead = 0 Then
                    Exit Do
                End If
                total += bytesRead
                count -= bytesRead
            Loop While count > 0
            If total <> data.Length Then
                Dim trimmed As Byte() = New Byte(total - 1) {}
                Buffer.BlockCopy(data, 0, trimmed, 0, total)
                data = trimmed
            End If
            Return data
        End Function
    End Class
End Module

<DebuggerNonUserCode(),
 Global.System.CodeDom.Compiler.GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")>
Friend NotInheritable Class LocalizedStrings

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
        MyBase.New()
    End Sub

    '<summary>
    '  Returns the cached ResourceManager instance used by this class.
    '</summary>
    Friend Shared Function GetResourceManager() As Global.System.Resources.ResourceManager
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringTable.LookupString(73449727), GetType(LocalizedStrings).Assembly)
            resourceMan = temp
        End If
        Return resourceMan
    End Function

    Friend Shared Function GetCulture() As Global.System.Globalization.CultureInfo
        Return resourceCulture
    End Function

    '<summary>
    '  Overrides the current thread's CurrentUICulture property for all
    '  resource lookups using this strongly typed resource class.
    '</summary>
    Friend Shared Sub SetCulture(ByVal value As Global.System.Globalization.CultureInfo)
        resourceCulture = value
    End Sub

    Friend Shared Function GetLocalizedString01() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449516), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString02() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449540), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString03() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449561), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString04() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449592), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString05() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449881), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString06() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449907), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString07() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449943), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString08() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449960), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString09() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449731), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString10() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449766), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString11() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449792), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString12() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73449836), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString13() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416325), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString14() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416338), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString15() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416366), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString16() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416388), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString17() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416414), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString18() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416438), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString19() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416200), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString20() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416218), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString21() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416242), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString22() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416276), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString23() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416291), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString24() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416583), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString25() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416594), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString26() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416623), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString27() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416645), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString28() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416668), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString29() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416700), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString30() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416468), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString31() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416494), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString32() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416518), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString33() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416532), resourceCulture)
    End Function

    Friend Shared Function GetLocalizedString34() As String
        Return GetResourceManager().GetString(StringTable.LookupString(73416544), resourceCulture)
    End Function
End Class
