''' <summary>
''' FormCamera shows the stand-in camera's frames while it is open.
''' </summary>
Public Class FormCameraTests

    <Fact>
    Public Sub FramesArriveWhileOpenAndStopWhenClosed()
        Using form As New FormCamera
            form.Show()
            Dim waited = Stopwatch.StartNew()
            Do While form.PictureBox1.Image Is Nothing AndAlso waited.ElapsedMilliseconds < 5000
                Application.DoEvents()
            Loop
            Assert.NotNull(form.PictureBox1.Image)

            form.Close()
            Dim last = form.PictureBox1.Image
            Threading.Thread.Sleep(200)
            Assert.Same(last, form.PictureBox1.Image)
        End Using
    End Sub
End Class
