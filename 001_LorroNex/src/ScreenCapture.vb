' Captures a form's window as a bitmap or as encoded image bytes. CaptureWindowToByteArray calls
' CaptureWindow, which hands the form's handle to Capture_hWndToBitmap; that sizes a bitmap from
' the window rectangle and has PrintWindow paint the window into it. Failures come back as
' Nothing, not exceptions.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Friend Class ScreenCapture


    Public Sub New()


    End Sub

    Public Function CaptureWindow(ByVal frm As Form) As Bitmap
        Return Capture_hWndToBitmap(frm.Handle)
    End Function

    Public Function CaptureWindowToByteArray(ByVal frm As Form, ByVal format As ImageFormat) As Byte()
        Dim image As Image = CaptureWindow(frm)
        If image Is Nothing Then
            Return Nothing
        End If
        Dim ms As New MemoryStream()
        image.Save(ms, format)
        image.Dispose()
        Return ms.ToArray()
    End Function


    Private Function Capture_hWndToBitmap(ByVal WindowHandle As IntPtr) As Bitmap
        Dim Window_Bitmap As Bitmap = Nothing
        Try
            Dim window_rectangle As New RECT()
            Dim hDC As IntPtr
            Dim hDest As Graphics
            Dim PrintWindow_Res As Integer

            GetWindowRect(WindowHandle, window_rectangle)


            ' A rectangle from (100,50) to (900,650) gives an 800 by 600 bitmap.
            Window_Bitmap = New Bitmap(window_rectangle.right - window_rectangle.left, window_rectangle.bottom - window_rectangle.top)

            hDest = Graphics.FromImage(Window_Bitmap)
            hDC = hDest.GetHdc

            PrintWindow_Res = PrintWindow(WindowHandle, hDC, 0)

            hDest.ReleaseHdc(hDC)
            hDest.Dispose()

            ' PrintWindow returns zero on failure, so the unfilled bitmap is freed rather than
            ' returned.
            If PrintWindow_Res = 0 Then
                Window_Bitmap.Dispose()
                Return Nothing
            End If

            Return Window_Bitmap
        Catch
            If Window_Bitmap IsNot Nothing Then
                Window_Bitmap.Dispose()
            End If
            Return Nothing
        End Try
    End Function

End Class
