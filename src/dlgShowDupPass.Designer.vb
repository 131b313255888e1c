<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgShowDupPass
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgShowDupPass))
        Me.DGV_ICHIRAN = New System.Windows.Forms.DataGridView()
        Me.BTN_CANCEL = New System.Windows.Forms.Button()
        Me.PNL_SYORITYU = New System.Windows.Forms.Panel()
        Me.LBL_SYORITYU = New System.Windows.Forms.Label()
        CType(Me.DGV_ICHIRAN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_SYORITYU.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV_ICHIRAN
        '
        Me.DGV_ICHIRAN.AllowUserToAddRows = False
        Me.DGV_ICHIRAN.AllowUserToDeleteRows = False
        Me.DGV_ICHIRAN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_ICHIRAN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_ICHIRAN.Location = New System.Drawing.Point(0, 0)
        Me.DGV_ICHIRAN.Name = "DGV_ICHIRAN"
        Me.DGV_ICHIRAN.ReadOnly = True
        Me.DGV_ICHIRAN.RowTemplate.Height = 21
        Me.DGV_ICHIRAN.Size = New System.Drawing.Size(688, 261)
        Me.DGV_ICHIRAN.TabIndex = 0
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_CANCEL.Location = New System.Drawing.Point(0, 0)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.Size = New System.Drawing.Size(0, 0)
        Me.BTN_CANCEL.TabIndex = 1
        Me.BTN_CANCEL.TabStop = False
        Me.BTN_CANCEL.Text = "Cancel"
        Me.BTN_CANCEL.UseVisualStyleBackColor = True
        '
        'PNL_SYORITYU
        '
        Me.PNL_SYORITYU.BackColor = System.Drawing.Color.Brown
        Me.PNL_SYORITYU.Controls.Add(Me.LBL_SYORITYU)
        Me.PNL_SYORITYU.Location = New System.Drawing.Point(252, 101)
        Me.PNL_SYORITYU.Name = "PNL_SYORITYU"
        Me.PNL_SYORITYU.Size = New System.Drawing.Size(243, 54)
        Me.PNL_SYORITYU.TabIndex = 145
        '
        'LBL_SYORITYU
        '
        Me.LBL_SYORITYU.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LBL_SYORITYU.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_SYORITYU.ForeColor = System.Drawing.Color.Blue
        Me.LBL_SYORITYU.Location = New System.Drawing.Point(1, 1)
        Me.LBL_SYORITYU.Name = "LBL_SYORITYU"
        Me.LBL_SYORITYU.Size = New System.Drawing.Size(241, 52)
        Me.LBL_SYORITYU.TabIndex = 0
        Me.LBL_SYORITYU.Text = "データ抽出処理中です．．．"
        Me.LBL_SYORITYU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dlgShowDupPass
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.CancelButton = Me.BTN_CANCEL
        Me.ClientSize = New System.Drawing.Size(688, 261)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Controls.Add(Me.DGV_ICHIRAN)
        Me.Controls.Add(Me.PNL_SYORITYU)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 110)
        Me.Name = "dlgShowDupPass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "パスワードが使い回されているアカウント(ローカルアカウント指定、シークレットを含" &
    "みます)"
        CType(Me.DGV_ICHIRAN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_SYORITYU.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV_ICHIRAN As System.Windows.Forms.DataGridView
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents PNL_SYORITYU As System.Windows.Forms.Panel
    Friend WithEvents LBL_SYORITYU As System.Windows.Forms.Label
End Class
