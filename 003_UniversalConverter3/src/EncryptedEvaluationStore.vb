Imports System.IO
Imports System.IO.IsolatedStorage
Imports System.Security.Cryptography
Imports System.Xml

''' <summary>
''' Keeps a trial's start date, expiry date and use count in a Triple DES–encrypted XML file in
''' machine-scoped isolated storage for the application domain. ReadData must run before the other
''' members, because it opens the store and builds the cipher provider that WriteData, DeleteData
''' and Dispose use. Dates and counts are written and parsed with the invariant culture, so a file
''' reads back the same under any locale.
''' </summary>
Public NotInheritable Class EncryptedEvaluationStore : Inherits Universal_Converter_3.EvaluationMonitor

    ''' <summary>
    ''' Shared by every instance. Triple DES takes a 24-byte key and an 8-byte IV.
    ''' </summary>
    Private Shared Key() As Byte = New Byte() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}
    Private Shared IV() As Byte = New Byte() {1, 2, 3, 4, 5, 6, 7, 8}
    Private Provider As TripleDESCryptoServiceProvider
    Private Storage As IsolatedStorageFile

    Public Sub New(ByVal filename As String, ByVal CheckSysDateCor As Boolean, ByVal KillOnExpire As Boolean)
        MyBase.New(filename, CheckSysDateCor, KillOnExpire)
    End Sub

    ''' <summary>
    ''' Defaults to no system-date check and to killing on expiry.
    ''' </summary>
    Public Sub New(ByVal filename As String)
        MyBase.New(filename, False, True)
    End Sub

    Protected Overrides Sub ReadData(ByVal file As String, ByRef start As Date, ByRef exp As Date, ByRef life As Integer)
        Storage = IsolatedStorageFile.GetMachineStoreForDomain()
        Provider = New TripleDESCryptoServiceProvider()
        Provider.Key = Key
        Provider.IV = IV

        ' If the file is absent, the ByRef arguments keep the values the caller passed in.
        If Storage.GetFileNames(file).Length > 0 Then
            Using fs As New IsolatedStorageFileStream(file, FileMode.Open, Storage)
                Using cs As New CryptoStream(fs, Provider.CreateDecryptor(), CryptoStreamMode.Read)
                    Using r As New XmlTextReader(cs, XmlNodeType.Element, Nothing)
                        r.DtdProcessing = DtdProcessing.Prohibit
                        ' The elements must come in the order WriteData writes them. A missing or
                        ' reordered element makes the reader throw.
                        r.ReadStartElement("Evaluation")
                        start = Date.Parse(r.ReadElementString("StartDate"), Globalization.CultureInfo.InvariantCulture)
                        exp = Date.Parse(r.ReadElementString("ExpireDate"), Globalization.CultureInfo.InvariantCulture)
                        life = Integer.Parse(r.ReadElementString("Uses"), Globalization.CultureInfo.InvariantCulture)
                        r.ReadEndElement()
                    End Using
                End Using
            End Using
        End If
    End Sub

    Protected Overrides Sub WriteData(ByVal file As String, ByVal start As Date, ByVal exp As Date, ByVal life As Integer)
        ' FileMode.Create replaces any earlier file, so each write stores exactly one record.
        Using fs As New IsolatedStorageFileStream(file, FileMode.Create, Storage)
            Using cs As New CryptoStream(fs, Provider.CreateEncryptor(), CryptoStreamMode.Write)
                ' The nested Using blocks close innermost first. The writer flushes into the
                ' CryptoStream before that stream writes its final padded block.
                Using w As New XmlTextWriter(cs, System.Text.Encoding.UTF8)
                    w.WriteStartElement("Evaluation")
                    w.WriteElementString("StartDate", start.ToString(Globalization.CultureInfo.InvariantCulture))
                    w.WriteElementString("ExpireDate", exp.ToString(Globalization.CultureInfo.InvariantCulture))
                    w.WriteElementString("Uses", life.ToString(Globalization.CultureInfo.InvariantCulture))
                    w.WriteEndElement()
                End Using
            End Using
        End Using
    End Sub

    Protected Overrides Sub DeleteData(ByVal file As String)
        Storage.DeleteFile(file)
    End Sub

    Public Overrides Sub Dispose()
        Storage.Close()
    End Sub

End Class
