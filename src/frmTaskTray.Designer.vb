<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaskTray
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTaskTray))
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_OPEN_LIST = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMS_RETURN_NORMAL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMS_QUIT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipTitle = "シンプルなパスワード管理ツール２"
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "シンプルなパスワード管理ツール２"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_OPEN_LIST, Me.ToolStripSeparator1, Me.CMS_RETURN_NORMAL, Me.ToolStripSeparator2, Me.CMS_QUIT})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(145, 82)
        Me.ContextMenuStrip1.Text = "シンプルなパスワード管理ツール２"
        '
        'CMS_OPEN_LIST
        '
        Me.CMS_OPEN_LIST.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CMS_OPEN_LIST.Name = "CMS_OPEN_LIST"
        Me.CMS_OPEN_LIST.Size = New System.Drawing.Size(144, 22)
        Me.CMS_OPEN_LIST.Text = "ミニリストを開く"
        Me.CMS_OPEN_LIST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMS_OPEN_LIST.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CMS_OPEN_LIST.ToolTipText = "ミニモードでアカウントリストを表示します。"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(141, 6)
        '
        'CMS_RETURN_NORMAL
        '
        Me.CMS_RETURN_NORMAL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CMS_RETURN_NORMAL.Name = "CMS_RETURN_NORMAL"
        Me.CMS_RETURN_NORMAL.Size = New System.Drawing.Size(144, 22)
        Me.CMS_RETURN_NORMAL.Text = "通常モードに戻る"
        Me.CMS_RETURN_NORMAL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMS_RETURN_NORMAL.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CMS_RETURN_NORMAL.ToolTipText = "タスクトレイモードを終了して通常モードに戻ります。"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(141, 6)
        '
        'CMS_QUIT
        '
        Me.CMS_QUIT.Name = "CMS_QUIT"
        Me.CMS_QUIT.Size = New System.Drawing.Size(144, 22)
        Me.CMS_QUIT.Text = "閉じる"
        Me.CMS_QUIT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMS_QUIT.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CMS_QUIT.ToolTipText = "シンプルなパスワード管理ツールを終了します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "タスクトレイモードで終了させた場合は、" & Global.Microsoft.VisualBasic.ChrW(13)  _
            & Global.Microsoft.VisualBasic.ChrW(10) & "次回の起動時にタスクトレイモードになります。"
        '
        'frmTaskTray
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(120, 23)
        Me.ControlBox = False
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTaskTray"
        Me.Opacity = 0.0R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "シンプルなパスワード管理ツール２"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMS_OPEN_LIST As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMS_RETURN_NORMAL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMS_QUIT As System.Windows.Forms.ToolStripMenuItem
End Class
