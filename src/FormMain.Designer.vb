<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ButtonMain = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LINEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ICカードToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ログアウトToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.リセットToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.メッセージToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LabelMainMessage = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonMain
        '
        Me.ButtonMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMain.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonMain.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonMain.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonMain.Location = New System.Drawing.Point(48, 116)
        Me.ButtonMain.Name = "ButtonMain"
        Me.ButtonMain.Size = New System.Drawing.Size(416, 80)
        Me.ButtonMain.TabIndex = 0
        Me.ButtonMain.Text = "ただいま！"
        Me.ButtonMain.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 200)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(513, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.設定ToolStripMenuItem, Me.メッセージToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(513, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LINEToolStripMenuItem, Me.ICカードToolStripMenuItem, Me.ログアウトToolStripMenuItem, Me.リセットToolStripMenuItem})
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.設定ToolStripMenuItem.Text = "オプション"
        '
        'LINEToolStripMenuItem
        '
        Me.LINEToolStripMenuItem.Name = "LINEToolStripMenuItem"
        Me.LINEToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.LINEToolStripMenuItem.Text = "LINE"
        '
        'ICカードToolStripMenuItem
        '
        Me.ICカードToolStripMenuItem.Name = "ICカードToolStripMenuItem"
        Me.ICカードToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ICカードToolStripMenuItem.Text = "ICカード"
        '
        'ログアウトToolStripMenuItem
        '
        Me.ログアウトToolStripMenuItem.Name = "ログアウトToolStripMenuItem"
        Me.ログアウトToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ログアウトToolStripMenuItem.Text = "ログアウト"
        '
        'リセットToolStripMenuItem
        '
        Me.リセットToolStripMenuItem.Name = "リセットToolStripMenuItem"
        Me.リセットToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.リセットToolStripMenuItem.Text = "リセット"
        '
        'メッセージToolStripMenuItem
        '
        Me.メッセージToolStripMenuItem.Name = "メッセージToolStripMenuItem"
        Me.メッセージToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.メッセージToolStripMenuItem.Text = "メッセージ"
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(42, 176)
        Me.Panel1.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(471, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(42, 176)
        Me.Panel2.TabIndex = 4
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.LabelMainMessage)
        Me.Panel3.Location = New System.Drawing.Point(48, 27)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(417, 83)
        Me.Panel3.TabIndex = 5
        '
        'LabelMainMessage
        '
        Me.LabelMainMessage.AutoSize = True
        Me.LabelMainMessage.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMainMessage.Location = New System.Drawing.Point(3, 5)
        Me.LabelMainMessage.Name = "LabelMainMessage"
        Me.LabelMainMessage.Size = New System.Drawing.Size(69, 28)
        Me.LabelMainMessage.TabIndex = 0
        Me.LabelMainMessage.Text = "・・・"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 222)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ButtonMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormMain"
        Me.Text = "おかエリ"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonMain As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents 設定ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents LabelMainMessage As Label
    Friend WithEvents リセットToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ログアウトToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ICカードToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents メッセージToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LINEToolStripMenuItem As ToolStripMenuItem
End Class
