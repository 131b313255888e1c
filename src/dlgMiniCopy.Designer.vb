<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgMiniCopy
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
        Me.components = New System.ComponentModel.Container()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.STS_GUIDE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LBL_TITLE = New System.Windows.Forms.Label()
        Me.BTN_COPY_ID1 = New System.Windows.Forms.Button()
        Me.BTN_COPY_ID2 = New System.Windows.Forms.Button()
        Me.BTN_COPY_ID3 = New System.Windows.Forms.Button()
        Me.BTN_COPY_PW = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BTN_CANCEL = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BTN_CANCEL_COPY = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BTN_GO_URL = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StatusStrip1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.STS_GUIDE})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 162)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(304, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'STS_GUIDE
        '
        Me.STS_GUIDE.Name = "STS_GUIDE"
        Me.STS_GUIDE.Size = New System.Drawing.Size(9, 17)
        Me.STS_GUIDE.Text = " "
        '
        'LBL_TITLE
        '
        Me.LBL_TITLE.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LBL_TITLE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_TITLE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_TITLE.ForeColor = System.Drawing.Color.Blue
        Me.LBL_TITLE.Location = New System.Drawing.Point(5, 5)
        Me.LBL_TITLE.Name = "LBL_TITLE"
        Me.LBL_TITLE.Size = New System.Drawing.Size(292, 20)
        Me.LBL_TITLE.TabIndex = 223
        Me.LBL_TITLE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BTN_COPY_ID1
        '
        Me.BTN_COPY_ID1.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_ID1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_ID1.ForeColor = System.Drawing.Color.Blue
        Me.BTN_COPY_ID1.Location = New System.Drawing.Point(4, 26)
        Me.BTN_COPY_ID1.Name = "BTN_COPY_ID1"
        Me.BTN_COPY_ID1.Size = New System.Drawing.Size(259, 34)
        Me.BTN_COPY_ID1.TabIndex = 0
        Me.BTN_COPY_ID1.TabStop = False
        Me.BTN_COPY_ID1.Tag = "0"
        Me.BTN_COPY_ID1.Text = "○○をコピー"
        Me.BTN_COPY_ID1.UseVisualStyleBackColor = False
        '
        'BTN_COPY_ID2
        '
        Me.BTN_COPY_ID2.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_ID2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_ID2.ForeColor = System.Drawing.Color.Blue
        Me.BTN_COPY_ID2.Location = New System.Drawing.Point(4, 59)
        Me.BTN_COPY_ID2.Name = "BTN_COPY_ID2"
        Me.BTN_COPY_ID2.Size = New System.Drawing.Size(259, 34)
        Me.BTN_COPY_ID2.TabIndex = 1
        Me.BTN_COPY_ID2.TabStop = False
        Me.BTN_COPY_ID2.Tag = "1"
        Me.BTN_COPY_ID2.Text = "○○をコピー"
        Me.BTN_COPY_ID2.UseVisualStyleBackColor = False
        '
        'BTN_COPY_ID3
        '
        Me.BTN_COPY_ID3.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_ID3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_ID3.ForeColor = System.Drawing.Color.Blue
        Me.BTN_COPY_ID3.Location = New System.Drawing.Point(4, 92)
        Me.BTN_COPY_ID3.Name = "BTN_COPY_ID3"
        Me.BTN_COPY_ID3.Size = New System.Drawing.Size(259, 34)
        Me.BTN_COPY_ID3.TabIndex = 2
        Me.BTN_COPY_ID3.TabStop = False
        Me.BTN_COPY_ID3.Tag = "2"
        Me.BTN_COPY_ID3.Text = "○○をコピー"
        Me.BTN_COPY_ID3.UseVisualStyleBackColor = False
        '
        'BTN_COPY_PW
        '
        Me.BTN_COPY_PW.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_PW.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_PW.ForeColor = System.Drawing.Color.Red
        Me.BTN_COPY_PW.Location = New System.Drawing.Point(4, 125)
        Me.BTN_COPY_PW.Name = "BTN_COPY_PW"
        Me.BTN_COPY_PW.Size = New System.Drawing.Size(259, 34)
        Me.BTN_COPY_PW.TabIndex = 3
        Me.BTN_COPY_PW.TabStop = False
        Me.BTN_COPY_PW.Tag = "3"
        Me.BTN_COPY_PW.Text = "パスワードをコピー(&P)"
        Me.ToolTip1.SetToolTip(Me.BTN_COPY_PW, "●●●●●●●●●●●●●")
        Me.BTN_COPY_PW.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 7000
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_CANCEL.Location = New System.Drawing.Point(0, 0)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.Size = New System.Drawing.Size(0, 0)
        Me.BTN_CANCEL.TabIndex = 4
        Me.BTN_CANCEL.TabStop = False
        Me.BTN_CANCEL.Text = "Cancel"
        Me.BTN_CANCEL.UseVisualStyleBackColor = True
        '
        'BTN_CANCEL_COPY
        '
        Me.BTN_CANCEL_COPY.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_CANCEL_COPY.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_CANCEL_COPY.ForeColor = System.Drawing.Color.Green
        Me.BTN_CANCEL_COPY.Location = New System.Drawing.Point(262, 26)
        Me.BTN_CANCEL_COPY.Name = "BTN_CANCEL_COPY"
        Me.BTN_CANCEL_COPY.Size = New System.Drawing.Size(37, 134)
        Me.BTN_CANCEL_COPY.TabIndex = 4
        Me.BTN_CANCEL_COPY.TabStop = False
        Me.BTN_CANCEL_COPY.Tag = "4"
        Me.BTN_CANCEL_COPY.Text = "Ｃ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ｏ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ｐ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ｙ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "解" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "除"
        Me.ToolTip1.SetToolTip(Me.BTN_CANCEL_COPY, "コピーモードを解除します。")
        Me.BTN_CANCEL_COPY.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.BTN_GO_URL)
        Me.Panel1.Controls.Add(Me.BTN_CANCEL_COPY)
        Me.Panel1.Controls.Add(Me.LBL_TITLE)
        Me.Panel1.Controls.Add(Me.BTN_COPY_PW)
        Me.Panel1.Controls.Add(Me.BTN_COPY_ID1)
        Me.Panel1.Controls.Add(Me.BTN_COPY_ID3)
        Me.Panel1.Controls.Add(Me.BTN_COPY_ID2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(304, 162)
        Me.Panel1.TabIndex = 0
        '
        'BTN_GO_URL
        '
        Me.BTN_GO_URL.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_GO_URL.ForeColor = System.Drawing.Color.Blue
        Me.BTN_GO_URL.Location = New System.Drawing.Point(273, 5)
        Me.BTN_GO_URL.Name = "BTN_GO_URL"
        Me.BTN_GO_URL.Size = New System.Drawing.Size(25, 22)
        Me.BTN_GO_URL.TabIndex = 5
        Me.BTN_GO_URL.TabStop = False
        Me.BTN_GO_URL.Text = "⇒"
        Me.ToolTip1.SetToolTip(Me.BTN_GO_URL, "登録URLに移動します。")
        Me.BTN_GO_URL.UseVisualStyleBackColor = True
        '
        'dlgMiniCopy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.BTN_CANCEL
        Me.ClientSize = New System.Drawing.Size(304, 184)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgMiniCopy"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "シンプルなパスワード管理ツール２"
        Me.TopMost = True
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents STS_GUIDE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LBL_TITLE As System.Windows.Forms.Label
    Friend WithEvents BTN_COPY_ID1 As System.Windows.Forms.Button
    Friend WithEvents BTN_COPY_ID2 As System.Windows.Forms.Button
    Friend WithEvents BTN_COPY_ID3 As System.Windows.Forms.Button
    Friend WithEvents BTN_COPY_PW As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BTN_CANCEL_COPY As System.Windows.Forms.Button
    Friend WithEvents BTN_GO_URL As System.Windows.Forms.Button
End Class
