' Stand-ins for the helper classes that the hidden-string table (Resources.Designer.vb) calls and
' that the tree does not hold. They only compile: there is no decoder here, so every
' StringTable.LookupString call fails at them.
<Flags()>
Friend Enum CallerFlags
    None = 0
    Assembly = 1
    Delegates = 2
    RemotingServices = 4
    UnmanagedMemory = 8
End Enum

Friend NotInheritable Class d
    Public Shared Function fb() As Long
        Throw New NotSupportedException("The hidden strings cannot be read: their decoder is not part of this program.")
    End Function
End Class

Friend NotInheritable Class ad
    Public Shared Function lx(ByVal key As Byte(), ByVal data As Byte()) As Byte()
        Throw New NotSupportedException("The hidden strings cannot be read: their decoder is not part of this program.")
    End Function
End Class
