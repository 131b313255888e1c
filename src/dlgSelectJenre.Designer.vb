<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSelectJenre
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
        Me.PNL_MAIN = New System.Windows.Forms.Panel()
        Me.DGV_JENRE = New System.Windows.Forms.DataGridView()
        Me.PNL_BOT = New System.Windows.Forms.Panel()
        Me.PNL_BUTTON = New System.Windows.Forms.Panel()
        Me.BTN_OK = New System.Windows.Forms.Button()
        Me.BTN_CANCEL = New System.Windows.Forms.Button()
        Me.PNL_MAIN.SuspendLayout()
        CType(Me.DGV_JENRE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_BOT.SuspendLayout()
        Me.PNL_BUTTON.SuspendLayout()
        Me.SuspendLayout()
        '
        'PNL_MAIN
        '
        Me.PNL_MAIN.Controls.Add(Me.DGV_JENRE)
        Me.PNL_MAIN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_MAIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PNL_MAIN.Location = New System.Drawing.Point(0, 0)
        Me.PNL_MAIN.Name = "PNL_MAIN"
        Me.PNL_MAIN.Size = New System.Drawing.Size(352, 351)
        Me.PNL_MAIN.TabIndex = 0
        '
        'DGV_JENRE
        '
        Me.DGV_JENRE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_JENRE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_JENRE.Location = New System.Drawing.Point(0, 0)
        Me.DGV_JENRE.Name = "DGV_JENRE"
        Me.DGV_JENRE.RowTemplate.Height = 21
        Me.DGV_JENRE.Size = New System.Drawing.Size(352, 351)
        Me.DGV_JENRE.TabIndex = 0
        '
        'PNL_BOT
        '
        Me.PNL_BOT.Controls.Add(Me.PNL_BUTTON)
        Me.PNL_BOT.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PNL_BOT.Location = New System.Drawing.Point(0, 351)
        Me.PNL_BOT.Name = "PNL_BOT"
        Me.PNL_BOT.Size = New System.Drawing.Size(352, 31)
        Me.PNL_BOT.TabIndex = 1
        '
        'PNL_BUTTON
        '
        Me.PNL_BUTTON.Controls.Add(Me.BTN_OK)
        Me.PNL_BUTTON.Dock = System.Windows.Forms.DockStyle.Right
        Me.PNL_BUTTON.Location = New System.Drawing.Point(189, 0)
        Me.PNL_BUTTON.Name = "PNL_BUTTON"
        Me.PNL_BUTTON.Size = New System.Drawing.Size(163, 31)
        Me.PNL_BUTTON.TabIndex = 0
        '
        'BTN_OK
        '
        Me.BTN_OK.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_OK.ForeColor = System.Drawing.Color.Red
        Me.BTN_OK.Location = New System.Drawing.Point(3, 2)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(156, 26)
        Me.BTN_OK.TabIndex = 0
        Me.BTN_OK.Text = "決定"
        Me.BTN_OK.UseVisualStyleBackColor = True
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.Location = New System.Drawing.Point(0, 0)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.Size = New System.Drawing.Size(0, 0)
        Me.BTN_CANCEL.TabIndex = 9
        Me.BTN_CANCEL.TabStop = False
        Me.BTN_CANCEL.Text = "Cancel"
        Me.BTN_CANCEL.UseVisualStyleBackColor = True
        '
        'dlgSelectJenre
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.BTN_CANCEL
        Me.ClientSize = New System.Drawing.Size(352, 382)
        Me.Controls.Add(Me.PNL_MAIN)
        Me.Controls.Add(Me.PNL_BOT)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(368, 600)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(368, 300)
        Me.Name = "dlgSelectJenre"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "シンプルなパスワード管理ツール２(分類選択)"
        Me.PNL_MAIN.ResumeLayout(False)
        CType(Me.DGV_JENRE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_BOT.ResumeLayout(False)
        Me.PNL_BUTTON.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PNL_MAIN As System.Windows.Forms.Panel
    Friend WithEvents PNL_BOT As System.Windows.Forms.Panel
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents PNL_BUTTON As System.Windows.Forms.Panel
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents DGV_JENRE As System.Windows.Forms.DataGridView
End Class
