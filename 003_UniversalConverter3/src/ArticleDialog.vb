''' <summary>
''' Dialog that, when constructed, fills its heading label and description box with text chosen by a
''' MessageKind value, and opens a help page in the default browser when its link label is clicked.
''' </summary>
Public Class ArticleDialog

    Public Enum MessageKind
        Digit
        Microsoft
        Writer
        ThinkFree
        Other
        Prank
        Bouncy
        GoatMan
        Spiderman
    End Enum

    ''' <summary>
    ''' InitializeComponent must run first so that lblMain and tbMainDesc exist before their Text is
    ''' set. Prank, Bouncy, GoatMan and Spiderman have no case, so for those kinds both controls
    ''' keep the text the designer gave them.
    ''' </summary>
    Public Sub New(ByVal status As MessageKind)
        InitializeComponent()

        Select Case status
            Case Is = MessageKind.Digit
                Me.lblMain.Text = "目前所指定的 Digit Office 版本中, 尚未安裝巨集所需要的物件庫."

                Me.tbMainDesc.Text = "巨集所需要的物件庫版本至少需要 Digit Office 10 (Digit XP) 或者 Digit Office 11 (Digit 2003). "

            Case Is = MessageKind.Microsoft
                Me.lblMain.Text = "目前所指定的 Microsoft Office 版本中, 尚未安裝巨集所需要的物件庫."

                Me.tbMainDesc.Text = "巨集所需要的物件庫版本至少需要 Microsoft Office 10 (Office XP) 或者 Microsoft Office 11 (Office 2003). "

            Case Is = MessageKind.Writer
                Me.lblMain.Text = "目前所指定的 Microsoft Office Writer 版本中, 尚未安裝巨集所需要的物件庫."

                Me.tbMainDesc.Text = "巨集所需要的物件庫版本至少需要 Microsoft Office Writer 10 (Writer XP) 或者 Microsoft Office Writer 11 (Writer 2003). "

            Case Is = MessageKind.ThinkFree
                Me.lblMain.Text = "目前所指定的 ThinkFree Office 版本中, 尚未安裝巨集所需要的物件庫."

                Me.tbMainDesc.Text = "巨集所需要的物件庫版本至少需要 ThinkFree Office 8.x, 請確實安裝 ThinkFree Office 8 以上的版本, 或者利用 Microsoft Office, Digit Office, Microsoft Office, ThinkFree 的版本資訊進行更新. "

            Case Is = MessageKind.Other
                ' Only Other takes its text from StringTable by numeric key rather than from a
                ' literal.
                Me.lblMain.Text = StringTable.LookupString(73458133)

                Me.tbMainDesc.Text = StringTable.LookupString(73458175)
        End Select

        ' Clears any selection in tbMainDesc after its text has been replaced, so the description
        ' does not show as highlighted.
        Me.tbMainDesc.DeselectAll()
    End Sub

    Private Sub lnkMainArticle_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMainArticle.LinkClicked
        Try
            ' Process.Start hands the address to the shell, which opens it in the default browser.
            ' If the launch fails, the Catch shows a message box instead of letting the exception
            ' escape the click handler.
            System.Diagnostics.Process.Start("http://www.office-help.example/faq/article/?num=54")

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Error setting the version of Digit Office.", "Digit Office", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
