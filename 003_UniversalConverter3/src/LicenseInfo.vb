Imports System.ComponentModel

#Region "Activation System"

''' <summary>
''' License holding a key and its details
''' </summary>
Public NotInheritable Class LicenseInfo : Inherits License

    Dim _key As String
    Dim _level As Integer
    Dim _licensee As String

    ''' <summary>
    ''' Stores the three values as given, unchecked; a Nothing key or licensee is kept and later
    ''' returned unchanged.
    ''' </summary>
    Public Sub New(ByVal licenseKey As String, ByVal level As Integer,
                   ByVal licensee As String)
        _key = licenseKey
        _level = level
        _licensee = licensee
    End Sub

    ''' <summary>
    ''' Gets the current licence key
    ''' </summary>
    Public Overrides ReadOnly Property LicenseKey() As String
        Get
            ' Overrides License.LicenseKey so callers get the key passed to the constructor.
            Return _key
        End Get
    End Property

    ''' <summary>
    ''' Return the licensee of the licence
    ''' </summary>
    Public Function GetLicensee() As String
        Return _licensee
    End Function

    ''' <summary>
    ''' Get the level of the licence
    ''' </summary>
    Public Function GetLevel() As Integer
        Return _level
    End Function

    ''' <summary>
    ''' Dispose license
    ''' </summary>
    Public Overrides Sub Dispose()

    End Sub
End Class

#End Region
