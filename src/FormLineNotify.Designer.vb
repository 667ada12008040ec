<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLineNotify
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormLineNotify))
        Me.ComboBoxSendTo = New System.Windows.Forms.ComboBox()
        Me.ButtonNew = New System.Windows.Forms.Button()
        Me.ButtonSelect = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonReg = New System.Windows.Forms.Button()
        Me.ButtonTest = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.TextBoxToken = New System.Windows.Forms.TextBox()
        Me.TextBoxUrl = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ComboBoxSendTo
        '
        Me.ComboBoxSendTo.FormattingEnabled = True
        Me.ComboBoxSendTo.Location = New System.Drawing.Point(12, 70)
        Me.ComboBoxSendTo.Name = "ComboBoxSendTo"
        Me.ComboBoxSendTo.Size = New System.Drawing.Size(210, 20)
        Me.ComboBoxSendTo.TabIndex = 2
        '
        'ButtonNew
        '
        Me.ButtonNew.Location = New System.Drawing.Point(12, 41)
        Me.ButtonNew.Name = "ButtonNew"
        Me.ButtonNew.Size = New System.Drawing.Size(372, 23)
        Me.ButtonNew.TabIndex = 3
        Me.ButtonNew.Text = "新規追加"
        Me.ButtonNew.UseVisualStyleBackColor = True
        '
        'ButtonSelect
        '
        Me.ButtonSelect.Location = New System.Drawing.Point(228, 68)
        Me.ButtonSelect.Name = "ButtonSelect"
        Me.ButtonSelect.Size = New System.Drawing.Size(156, 23)
        Me.ButtonSelect.TabIndex = 4
        Me.ButtonSelect.Text = "選択"
        Me.ButtonSelect.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(147, 199)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDelete.TabIndex = 5
        Me.ButtonDelete.Text = "削除"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonReg
        '
        Me.ButtonReg.Location = New System.Drawing.Point(303, 199)
        Me.ButtonReg.Name = "ButtonReg"
        Me.ButtonReg.Size = New System.Drawing.Size(81, 23)
        Me.ButtonReg.TabIndex = 6
        Me.ButtonReg.Text = "登録"
        Me.ButtonReg.UseVisualStyleBackColor = True
        '
        'ButtonTest
        '
        Me.ButtonTest.Location = New System.Drawing.Point(228, 199)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.Size = New System.Drawing.Size(69, 23)
        Me.ButtonTest.TabIndex = 7
        Me.ButtonTest.Text = "試す"
        Me.ButtonTest.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(53, 115)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(33, 12)
        Me.LinkLabel1.TabIndex = 8
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "なまえ"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(10, 141)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(76, 12)
        Me.LinkLabel2.TabIndex = 9
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "アクセストークン"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(59, 166)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(27, 12)
        Me.LinkLabel3.TabIndex = 10
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "URL"
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(92, 112)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(100, 19)
        Me.TextBoxName.TabIndex = 11
        '
        'TextBoxToken
        '
        Me.TextBoxToken.Location = New System.Drawing.Point(92, 138)
        Me.TextBoxToken.Name = "TextBoxToken"
        Me.TextBoxToken.Size = New System.Drawing.Size(292, 19)
        Me.TextBoxToken.TabIndex = 12
        '
        'TextBoxUrl
        '
        Me.TextBoxUrl.Location = New System.Drawing.Point(92, 163)
        Me.TextBoxUrl.Name = "TextBoxUrl"
        Me.TextBoxUrl.Size = New System.Drawing.Size(292, 19)
        Me.TextBoxUrl.TabIndex = 13
        '
        'FormLineNotify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 245)
        Me.Controls.Add(Me.TextBoxUrl)
        Me.Controls.Add(Me.TextBoxToken)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.ButtonTest)
        Me.Controls.Add(Me.ButtonReg)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonSelect)
        Me.Controls.Add(Me.ButtonNew)
        Me.Controls.Add(Me.ComboBoxSendTo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormLineNotify"
        Me.Text = "Line通知設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ComboBoxSendTo As ComboBox
    Friend WithEvents ButtonNew As Button
    Friend WithEvents ButtonSelect As Button
    Friend WithEvents ButtonDelete As Button
    Friend WithEvents ButtonReg As Button
    Friend WithEvents ButtonTest As Button
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents TextBoxName As TextBox
    Friend WithEvents TextBoxToken As TextBox
    Friend WithEvents TextBoxUrl As TextBox
End Class
