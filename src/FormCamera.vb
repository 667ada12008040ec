''' <summary>
''' カメラの映像を表示する画面。開いている間だけ LogicCamera のプレビューを動かす。
''' </summary>
Public Class FormCamera

    Private _logicCamera As LogicCamera

    ' プレビュー中かどうか。カメラがないときは False のまま
    Private _previewing As Boolean = False

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        Common.FormNewCommon(Me)

        ' The LogicCamera draws into PictureBox1; it is made once per form, and its preview only
        ' starts at Load.
        _logicCamera = New LogicCamera(PictureBox1)
    End Sub

    Private Sub FormCamera_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The result of StartPreview is kept so that FormClosed calls StopPreview only when a
        ' preview actually started.
        _previewing = _logicCamera.StartPreview()
        If Not _previewing Then
            UtilMessageBox.OkOnly("カメラが見つかりません。")
        End If
    End Sub

    Private Sub FormCamera_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If _previewing Then
            _logicCamera.StopPreview()
            _previewing = False
        End If
    End Sub
End Class
