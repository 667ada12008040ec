' Stand-in for AForge.Video and AForge.Video.DirectShow, which no registry here serves; the camera is
' a device. Only the members that LogicCamera calls: one video input device whose frames are blank
' bitmaps, raised on its own thread until it is stopped.
Imports System.Drawing
Imports System.Threading

Namespace AForge.Video

    Public Class NewFrameEventArgs
        Inherits EventArgs

        Public Sub New(frame As Bitmap)
            Me.Frame = frame
        End Sub

        Public ReadOnly Property Frame As Bitmap
    End Class

    Public Delegate Sub NewFrameEventHandler(sender As Object, eventArgs As NewFrameEventArgs)

End Namespace

Namespace AForge.Video.DirectShow

    Public Class FilterCategory
        Public Shared ReadOnly VideoInputDevice As New Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86")
    End Class

    Public Class FilterInfo
        Public Sub New(monikerString As String)
            Me.MonikerString = monikerString
        End Sub

        Public ReadOnly Property MonikerString As String
    End Class

    ''' <summary>
    ''' The devices of a category: the one blank camera for video input, none for any other.
    ''' </summary>
    Public Class FilterInfoCollection
        Inherits List(Of FilterInfo)

        Public Sub New(category As Guid)
            If category = FilterCategory.VideoInputDevice Then
                Add(New FilterInfo(VideoCaptureDevice.BlankCamera))
            End If
        End Sub
    End Class

    Public Class VideoCaptureDevice
        Friend Const BlankCamera As String = "@device:stand-in\blank-camera"

        Private ReadOnly _stop As New ManualResetEvent(False)
        Private _thread As Thread

        Public Event NewFrame As NewFrameEventHandler

        Public Sub New(deviceMoniker As String)
            If deviceMoniker <> BlankCamera Then
                Throw New ArgumentException("No such video input device: " & deviceMoniker)
            End If
        End Sub

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return _thread IsNot Nothing AndAlso _thread.IsAlive
            End Get
        End Property

        Public Sub Start()
            If IsRunning Then Return
            _stop.Reset()
            _thread = New Thread(AddressOf Capture) With {.IsBackground = True}
            _thread.Start()
        End Sub

        Public Sub SignalToStop()
            _stop.Set()
        End Sub

        Public Sub WaitForStop()
            If _thread IsNot Nothing Then _thread.Join()
        End Sub

        ''' <summary>
        ''' About 30 frames a second; each frame is disposed once the handlers have returned.
        ''' </summary>
        Private Sub Capture()
            Do
                Using frame As New Bitmap(320, 240)
                    RaiseEvent NewFrame(Me, New NewFrameEventArgs(frame))
                End Using
            Loop Until _stop.WaitOne(33)
        End Sub
    End Class

End Namespace
