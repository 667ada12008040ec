<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMainSelect
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMainSelect))
        Me.Buttonカメラ = New System.Windows.Forms.Button()
        Me.Buttonライン = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Buttonカメラ
        '
        Me.Buttonカメラ.Enabled = False
        Me.Buttonカメラ.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonカメラ.Location = New System.Drawing.Point(12, 127)
        Me.Buttonカメラ.Name = "Buttonカメラ"
        Me.Buttonカメラ.Size = New System.Drawing.Size(332, 55)
        Me.Buttonカメラ.TabIndex = 0
        Me.Buttonカメラ.Text = "カメラでみまもる"
        Me.Buttonカメラ.UseVisualStyleBackColor = True
        '
        'Buttonライン
        '
        Me.Buttonライン.Font = New System.Drawing.Font("メイリオ", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonライン.Location = New System.Drawing.Point(12, 12)
        Me.Buttonライン.Name = "Buttonライン"
        Me.Buttonライン.Size = New System.Drawing.Size(332, 113)
        Me.Buttonライン.TabIndex = 1
        Me.Buttonライン.Text = "ラインをおくる"
        Me.Buttonライン.UseVisualStyleBackColor = True
        '
        'FormMainSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(356, 194)
        Me.Controls.Add(Me.Buttonライン)
        Me.Controls.Add(Me.Buttonカメラ)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMainSelect"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Buttonカメラ As Button
    Friend WithEvents Buttonライン As Button
End Class
