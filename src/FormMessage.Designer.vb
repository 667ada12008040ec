<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMessage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMessage))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelRemoteMessage = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonSendMessage = New System.Windows.Forms.Button()
        Me.TextBoxSendMessage = New System.Windows.Forms.TextBox()
        Me.ComboBoxSendTo = New System.Windows.Forms.ComboBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(800, 450)
        Me.SplitContainer1.SplitterDistance = 385
        Me.SplitContainer1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.LabelRemoteMessage)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(385, 450)
        Me.Panel1.TabIndex = 0
        '
        'LabelRemoteMessage
        '
        Me.LabelRemoteMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelRemoteMessage.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelRemoteMessage.Location = New System.Drawing.Point(0, 0)
        Me.LabelRemoteMessage.Name = "LabelRemoteMessage"
        Me.LabelRemoteMessage.Size = New System.Drawing.Size(385, 450)
        Me.LabelRemoteMessage.TabIndex = 0
        Me.LabelRemoteMessage.Text = "Label1あああああああああああああああああああああああ"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.ButtonSendMessage)
        Me.Panel2.Controls.Add(Me.TextBoxSendMessage)
        Me.Panel2.Controls.Add(Me.ComboBoxSendTo)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(411, 450)
        Me.Panel2.TabIndex = 0
        '
        'ButtonSendMessage
        '
        Me.ButtonSendMessage.Location = New System.Drawing.Point(314, 154)
        Me.ButtonSendMessage.Name = "ButtonSendMessage"
        Me.ButtonSendMessage.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSendMessage.TabIndex = 4
        Me.ButtonSendMessage.Text = "おくる"
        Me.ButtonSendMessage.UseVisualStyleBackColor = True
        '
        'TextBoxSendMessage
        '
        Me.TextBoxSendMessage.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxSendMessage.Location = New System.Drawing.Point(18, 102)
        Me.TextBoxSendMessage.MinimumSize = New System.Drawing.Size(371, 0)
        Me.TextBoxSendMessage.Name = "TextBoxSendMessage"
        Me.TextBoxSendMessage.Size = New System.Drawing.Size(371, 36)
        Me.TextBoxSendMessage.TabIndex = 3
        '
        'ComboBoxSendTo
        '
        Me.ComboBoxSendTo.FormattingEnabled = True
        Me.ComboBoxSendTo.Location = New System.Drawing.Point(85, 26)
        Me.ComboBoxSendTo.Name = "ComboBoxSendTo"
        Me.ComboBoxSendTo.Size = New System.Drawing.Size(210, 20)
        Me.ComboBoxSendTo.TabIndex = 1
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(16, 29)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(46, 12)
        Me.LinkLabel1.TabIndex = 5
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "おくりさき"
        '
        'FormMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMessage"
        Me.Text = "Formメッセージ"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents LabelRemoteMessage As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ButtonSendMessage As Button
    Friend WithEvents TextBoxSendMessage As TextBox
    Friend WithEvents ComboBoxSendTo As ComboBox
    Friend WithEvents LinkLabel1 As LinkLabel
End Class
