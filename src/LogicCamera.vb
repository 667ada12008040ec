Imports AForge.Video.DirectShow
Imports System.Drawing.Imaging
Imports System.Threading

''' <summary>
''' Shows frames from the first DirectShow video input device in the given PictureBox and saves
''' snapshots.
''' </summary>
Public Class LogicCamera

    Dim _videoSource As AForge.Video.DirectShow.VideoCaptureDevice = Nothing
    Dim _pictureBox As PictureBox = Nothing
    ''' <summary>
    ''' Guards start and stop. Starting twice or stopping while not running throws.
    ''' </summary>
    Dim _running As Boolean
    ''' <summary>
    ''' Held while a frame replaces the picture and while snap saves it.
    ''' </summary>
    Dim _frameLock As New Object

    Public Sub New(pictureBox As PictureBox)
        _pictureBox = pictureBox
        _running = False
    End Sub

    ''' <summary>
    ''' カメラを起動して映像をピクチャーボックスに反映する
    ''' </summary>
    Friend Function StartPreview() As Boolean
        ' False when no video input device exists.
        Return startCamera()
    End Function

    ''' <summary>
    ''' カメラを停止する
    ''' </summary>
    Friend Sub StopPreview()
        endCamera()
    End Sub

    ''' <summary>
    ''' 撮影
    ''' </summary>
    ''' <param name="filePath">保存先のファイルパス</param>
    Friend Sub snap(filePath As String)

        ' The wait lets frames arrive first; they reach the picture through the UI thread, so call
        ' snap from another thread. Before the first frame, Image is Nothing and the save raises the
        ' NullReferenceException caught here. The "in use" exception from startCamera is not caught.
        ' When the save fails, Finally stops the camera that this call started.
        Dim started As Boolean = False
        Try
            ' カメラを起動
            started = startCamera()

            ' 1秒スリープ
            Thread.Sleep(1000)

            ' 保存
            SyncLock _frameLock
                _pictureBox.Image.Save(filePath, ImageFormat.Jpeg)
            End SyncLock

            ' カメラを停止
            endCamera()

            ' 1秒スリープ
            Thread.Sleep(1000)
        Catch ex As NullReferenceException
            Console.WriteLine(filePath)
            Console.WriteLine(ex)
            MsgBox(ex.ToString())
        Finally
            If started AndAlso _running Then
                endCamera()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' カメラを起動する
    ''' </summary>
    Private Function startCamera() As Boolean
        If _running Then
            Throw New Exception("カメラは使用中です")
        End If

        ' カメラを利用してビデオキャプチャを行う
        Dim videoDevices As New FilterInfoCollection(FilterCategory.VideoInputDevice)

        Dim videosource As String

        ' With no device, _running stays False.
        If videoDevices.Count = 0 Then
            Return False
        Else
            ' デバイスの１番目ののカメラ
            videosource = videoDevices(0).MonikerString
        End If

        ' カメラのモニターをする
        ' VideoCaptureDeviceの初期化   
        _videoSource = New VideoCaptureDevice(videosource)

        ' モニターのイベントを定義
        AddHandler _videoSource.NewFrame, New AForge.Video.NewFrameEventHandler(AddressOf Video_NewFrame)

        ' モニター開始
        _videoSource.Start()
        _running = True

        Return True
    End Function

    ''' <summary>
    ''' カメラを停止する
    ''' </summary>
    Private Sub endCamera()
        If Not _running Then
            Throw New Exception("カメラは起動していません")
        End If

        If _videoSource Is Nothing Then
            Throw New Exception("_videoSource is Nothing")
        End If

        If _videoSource.IsRunning Then
            _videoSource.SignalToStop()
            ' Blocks until the capture thread ends, so no frame handler runs afterwards. Frames it
            ' already handed to the UI thread are still shown there.
            _videoSource.WaitForStop()
            _videoSource = Nothing
        End If
        ' Cleared even when the source had already stopped by itself.
        _running = False
    End Sub

    ''' <summary>
    ''' カメラが起動されたら実行される
    ''' </summary>
    Private Sub Video_NewFrame(sender As Object, eventArgs As AForge.Video.NewFrameEventArgs)
        ' AForgeより受け取った映像をPictureBoxに表示
        Dim img As Bitmap = DirectCast(eventArgs.Frame.Clone(), Bitmap)
        ' Runs on the capture thread. The frame is cloned because AForge disposes its bitmap after
        ' the handler returns. The picture is replaced on the UI thread, and the frame it showed
        ' before is disposed there.
        _pictureBox.BeginInvoke(Sub()
                                    SyncLock _frameLock
                                        Dim old As Image = _pictureBox.Image
                                        _pictureBox.Image = img
                                        If old IsNot Nothing Then
                                            old.Dispose()
                                        End If
                                    End SyncLock
                                End Sub)
    End Sub
End Class
