''' <summary>
''' All logic lives in the designer part; its mask allows 0-999.
''' </summary>
Public Class frmCustomIndent

End Class
