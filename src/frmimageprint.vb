Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
''' <summary>
''' On each timer tick, shrinks the caption until its vertical scroll bar goes away, snapshots the
''' panel, prints the snapshot, then closes this form.
''' </summary>
Public Class frmimageprint
    Private memoryImage As Bitmap

    ' P/Invoke constants
    Public Const GWL_STYLE As Integer = -16
    Public Const WS_VSCROLL As Integer = &H200000
    Public Const WS_HSCROLL As Integer = &H100000

    ' P/Invoke declarations
    <DllImport("gdi32.dll", EntryPoint:="BitBlt")> _
    Public Shared Function BitBlt(ByVal hdcDest As IntPtr, _
        ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, _
        ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, _
        ByVal nYSrc As Integer, ByVal dwRop As Integer) As Long
    End Function

    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Int32) As Int32
    Public Declare Function GetSystemMetrics Lib "user32.dll" (ByVal nIndex As Integer) As Integer

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Dim savedZoom As Integer = rtfcaption.ZoomFactor
            ' Only the vertical scroll bar is tested, read from the WS_VSCROLL bit of the
            ' caption's window style. Mono's GetWindowLong is a stub giving 0 (and its ZoomFactor does not zoom).
            Dim hasScrolls As Boolean = (GetWindowLong(rtfcaption.Handle, GWL_STYLE) And WS_VSCROLL) = WS_VSCROLL
            If hasScrolls = True Then
                ' At most 9 passes of 0.1 each, so zoom drops from 1.0 to no less than 0.1 (the box
                ' refuses a zoom of zero); if the bar remains, the page prints anyway.
                For x As Integer = 0 To 8
                    rtfcaption.ZoomFactor = rtfcaption.ZoomFactor - 0.1
                    hasScrolls = (GetWindowLong(rtfcaption.Handle, GWL_STYLE) And WS_VSCROLL) = WS_VSCROLL
                    If hasScrolls = False Then
                        Exit For
                    End If
                Next
            End If
            ' The snapshot must follow the shrinking and come before the zoom is restored, or the
            ' print shows the unshrunk caption.
            CaptureScreen()
            PrintDocument1.DefaultPageSettings.Margins.Left = 1400
            ' Print the current view.
            PrintDocument1.Print()
            ' Restore the zoom factor for the rich text box.
            rtfcaption.ZoomFactor = savedZoom
        Catch ex As Exception
            ' The timer stops first, or it ticks again under the message.
            Timer1.Enabled = False
            MsgBox("frmimageprint_Timer1_Tick :" + ex.Message)
            getfunction.createLogFile("frmimageprint_Timer1_Tick :" + ex.Message)
        End Try

        ' Reached whether printing succeeded or threw.
        Me.Close()
    End Sub

    Private Sub CaptureScreen()
        Dim myGraphics As Graphics = Me.Panel1.CreateGraphics()
        Dim s As Size = Me.Panel1.Size
        memoryImage = New Bitmap(s.Width, s.Height, myGraphics)
        Dim memoryGraphics As Graphics = Graphics.FromImage(memoryImage)
        Dim dc1 As IntPtr = myGraphics.GetHdc
        Dim dc2 As IntPtr = memoryGraphics.GetHdc
        myGraphics.ReleaseHdc(dc1)
        memoryGraphics.ReleaseHdc(dc2)
        ' BitBlt of the screen copies nothing under Mono: the panel's controls draw themselves into the bitmap.
        For Each c As Control In Me.Panel1.Controls
            c.DrawToBitmap(memoryImage, c.Bounds)
        Next
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, _
    ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The bitmap is drawn at the page origin; its left margin setting does not shift it.
        e.Graphics.DrawImage(memoryImage, 0, 0)
    End Sub
End Class
