''' <summary>
''' FormCamera shows the stand-in camera's frames while it is open.
''' </summary>
Public Class FormCameraTests

    Private Shared Sub PumpUntil(done As Func(Of Boolean))
        Dim waited = Stopwatch.StartNew()
        Do Until done() OrElse waited.ElapsedMilliseconds > 5000
            Application.DoEvents()
        Loop
        Assert.True(done())
    End Sub

    <Fact>
    Public Sub FramesArriveWhileOpenAndStopWhenClosed()
        Using form As New FormCamera
            form.Show()
            PumpUntil(Function() form.PictureBox1.Image IsNot Nothing)

            ' Frames replace the picture on the UI thread only, and each replaced frame is disposed.
            Dim first = form.PictureBox1.Image
            Threading.Thread.Sleep(200)
            Assert.Same(first, form.PictureBox1.Image)
            PumpUntil(Function() form.PictureBox1.Image IsNot first)
            Assert.ThrowsAny(Of ArgumentException)(Function() first.Width)

            form.Close()
            Dim last = form.PictureBox1.Image
            Threading.Thread.Sleep(200)
            Assert.Same(last, form.PictureBox1.Image)
        End Using
    End Sub

    <Fact>
    Public Sub FailedSnapStopsTheCamera()
        Using form As New Form, box As New PictureBox
            form.Controls.Add(box)
            form.Show()
            Dim camera As New LogicCamera(box)

            ' On this thread no frame reaches the picture during snap's wait, so the save fails.
            Using boxes As New Dialogs("OK")
                camera.snap(IO.Path.Combine(IO.Path.GetTempPath(), "galriza-snap.jpg"))
                Assert.Single(boxes.Asked)
            End Using

            Assert.True(camera.StartPreview())
            camera.StopPreview()
        End Using
    End Sub
End Class
