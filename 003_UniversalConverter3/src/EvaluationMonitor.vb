''' <summary>
''' The trial check. A subclass keeps the start date, the expiry date and the number of uses in its
''' store; each instance reads them, counts one use, writes them back and, when asked, ends the
''' program once the evaluation has expired or the clock was set back before its start.
''' </summary>
Public MustInherit Class EvaluationMonitor
    Implements IDisposable

    ''' <summary>
    ''' Days from the first start to the end of the evaluation.
    ''' </summary>
    Public Const EvaluationDays As Integer = 30

    Private _uses As Integer
    Private _expired As Boolean

    Protected Sub New(ByVal filename As String, ByVal checkSystemDate As Boolean, ByVal killOnExpire As Boolean)
        Dim start, expires As Date
        ' A store that holds nothing yet leaves the dates at Date.MinValue: a fresh evaluation.
        ReadData(filename, start, expires, _uses)
        If start = Date.MinValue Then
            start = Date.Now
            expires = start.AddDays(EvaluationDays)
            _uses = 0
        End If

        _expired = Date.Now > expires OrElse (checkSystemDate AndAlso Date.Now < start)
        _uses += 1
        WriteData(filename, start, expires, _uses)

        If _expired AndAlso killOnExpire Then
            MessageBox.Show("The evaluation period of this program has ended.", "Evaluation", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End
        End If
    End Sub

    Public Function GetUses() As Integer
        Return _uses
    End Function

    Public Function IsExpired() As Boolean
        Return _expired
    End Function

    Protected MustOverride Sub ReadData(ByVal file As String, ByRef start As Date, ByRef exp As Date, ByRef life As Integer)
    Protected MustOverride Sub WriteData(ByVal file As String, ByVal start As Date, ByVal exp As Date, ByVal life As Integer)
    Protected MustOverride Sub DeleteData(ByVal file As String)

    Public MustOverride Sub Dispose() Implements IDisposable.Dispose

End Class
