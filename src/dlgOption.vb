' Options dialog form, in the partial that declares its controls, two helper objects and two
' working tables, and releases its components. The WithEvents control fields let handler methods
' declared with Handles clauses bind to their events. Several groups use the custom
' ColoredGroupBox2 type instead of the standard GroupBox. The working tables hold option data for
' the dialog to edit. Dispose releases the component container before handing off to the base
' Form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class dlgOption
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each field is declared WithEvents, so reassigning one detaches handlers bound through
    ''' Handles from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CHK_HIDE_SECRET As System.Windows.Forms.CheckBox
    Friend WithEvents PNL_GUIDE_BASE As System.Windows.Forms.Panel
    Friend WithEvents PNL_DupPassword As System.Windows.Forms.Panel
    Friend WithEvents PNL_DupPasswordNon As System.Windows.Forms.Panel
    Friend WithEvents LBL_DupPasswordNon As System.Windows.Forms.Label
    Friend WithEvents DGV_DupPassword As System.Windows.Forms.DataGridView
    Friend WithEvents LNK_HELP3 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents PNL_TabPage6 As System.Windows.Forms.Panel
    Friend WithEvents PNL_GUIDE_BASE6 As System.Windows.Forms.Panel
    Friend WithEvents LBL_GUIDE6 As System.Windows.Forms.Label
    Friend WithEvents TXT_LIST_SEQ As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NUD_SECRET_MAX As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_SECRET_MIN As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' These group boxes are typed as WinSimplePasswordManager.ColoredGroupBox2, so swapping one
    ''' for a standard GroupBox changes the declared type that any code using these fields depends
    ''' on.
    ''' </summary>
    Friend WithEvents GRB_DEF_PW_POLICY As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_DEF_EMAIL As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_LOGIN As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_SHOW_DEFAULT As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_DUP_PASS As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_BACKUP As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_DATABASE As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_MIDASHI As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_CLOUD As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CHK_NO_MASK_MEMO As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CHK_CLOSE_PWCOPY As System.Windows.Forms.CheckBox
    Friend WithEvents GRB_DEFAULT_JENRE As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CHK_FIRST_JENRE As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_FIRST_SECRET As System.Windows.Forms.Label
    Friend WithEvents CHK_FIRST_SECRET As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMS_FOLDER As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Neither helper object is created in this declaration, so each stays Nothing until code
    ''' assigns it.
    ''' </summary>
    Private g_objOmitDoubleClick As clsOmitDoubleClick2
    Private g_clsNotUpdate As clsCheckNotUpdate3

    '-- オプション設定は一旦変数に退避させておく
    ''' <summary>
    ''' Each table is held together with its own Integer counterpart (g_intJenreMaxC,
    ''' g_intIdSyuMaxC), so resizing the array without updating that value leaves the two out of
    ''' step.
    ''' </summary>
    Private g_tblJenreC() As modWinSimplePasswordManager.g_typJenre
    ''' <summary>
    ''' This table uses the same g_typJenre structure as g_tblJenreC, so code written for one
    ''' table's elements fits the other's.
    ''' </summary>
    Private g_tblIdSyuC() As modWinSimplePasswordManager.g_typJenre

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if disposing the component container
        ' throws.
        Try
            ' Managed components are released only when disposing is True, and only if the
            ' container was ever created, so a Nothing container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal runs last, after the components this form owns have been
            ' released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
