''' <summary>
''' Each repaint builds an LED display bitmap the size of the client area, draws "8.0" into it,
''' copies it to the form at the top-left corner and then frees it, while resizing requests a
''' repaint.
''' </summary>
Public Class frmTest
Private Sub frmTest_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    Dim led As New LedDisplay(Me.ClientSize.Width, Me.ClientSize.Height, Me.BackColor, 5)
    Dim canvas As New MyCanvasII(Me.ClientSize.Width, Me.ClientSize.Height, DE5000PubFun.optColorBackground)
    Dim seg As New SevenSegment With {.a = True, .b = True, .c = True, .d = True, .e = True, .f = True, .g = True, .dot = True}
    canvas.CustomTop = 0
    canvas.CustomWidth = 100 'Width
    canvas.CustomHeight = 60
    canvas.CustomLeft = 0
    led.DrawLedDisplay("8.0")
    e.Graphics.DrawImage(led.Mybmp, 0, 0)
    ' New bitmaps are built on every paint, so releasing them here keeps repaints from piling up
    ' undisposed graphics objects.
    led.MyGraphic.Dispose()
    led.Mybmp.Dispose()
    canvas.MyGraphic.Dispose()
    canvas.Mybmp.Dispose()
End Sub

Private Sub frmTest_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    ' Invalidate queues a Paint event, which rebuilds the display at the new client size.
    Me.Invalidate()
End Sub
End Class
