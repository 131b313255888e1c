' Drives the dialog that shows one account entry, either blank for a new registration or filled
' from stored data, and lets the user open its URLs, copy fields and confirm. The constructor
' builds three parallel tables of copy buttons, source text boxes and caption controls. It also
' builds a double-click guard object, which the not-updated checker is then built on. Form_Load
' hides the content panel and several menus; Form_Shown then fills or clears the fields, applies
' password masking, cancels any copy selection, and only at the end reveals the panel and sets the
' guard's Shown flag. Each click handler consults the guard flag and the guard object before
' acting, and closing the form disposes any child dialogs it still holds.
Option Explicit On

Imports System.Environment

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class dlgEntryPassword
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------
    'フォーム表示中は以下を設定しておく
    '  SET MODULEファイル、g_objActiveFormにインスタンス(このフォームのオブジェクト変数の名前
    '  SET Form_Loadに本フォームのインスタンス名を設定
    '  CALL メニュー制御、キャンセルコピー
    '  SET 現プログラムはActivate表示されることで処理を開始する
    '  SET ダブルクリック回避オブジェクト
    '  SET 更新無チェックオブジェクト
    '-----------------------------------------------------------------------

    Private g_objOmitDoubleClick As clsOmitDoubleClick2
    ''' <summary>
    ''' Passed to the guard's constructor. Every click handler in this form returns at once while
    ''' this reads False, so a click acts only when it is True and CheckDoubleClick returns False.
    ''' </summary>
    Private g_blnEnabledODC As Boolean = False

    ''' <summary>
    ''' Built in the constructor from the double-click guard and the names of the three mask
    ''' checkboxes. Form_Shown clears its FatalError flag, sets it when loading fails, and sets
    ''' NotUpdate to False once the form is ready.
    ''' </summary>
    Private g_clsNotUpdate As clsCheckNotUpdate3

    ''' <summary>
    ''' Child dialogs kept for the form's lifetime; Form_FormClosed disposes whichever one is
    ''' non-null and clears the reference.
    ''' </summary>
    Private g_objHistoryForm As dlgShowHistory = Nothing

    Private g_objSelJenreForm As dlgSelectJenre = Nothing

    ''' <summary>
    ''' Three parallel tables filled in the constructor. The same index picks a copy button, the
    ''' text box whose value it copies, and the control whose Text captions that value.
    ''' </summary>
    Dim g_tblCopyButton As Button()         'コピーボタン
    Dim g_tblCopyTextBox As TextBox()       'コピー項目フィールド
    Dim g_tblCopyLabel As Object()          'コピー項目タイトル

    Private g_swShowHistory As Boolean = False   '0:非表示中, 1:表示中

    Private g_blnDeleted As Boolean = False      '0:表示中, 1:削除中


    '===========================================================================
    Private g_intEntryMode As Integer = 0       'Form_Loadの前にメイン画面から設定される
    '                                           '0:参照モード(更新不可)
    '                                           '1:新規登録モード
    '                                           '2:参照更新モード
    '===========================================================================


    '登録モード（入力内容の上書きの有無）
    Private g_intUpdateMode As Integer = 0      '0:初期(画面項目の更新はされない)
                                                '1:一括更新有り


    '===========================================================================
    '参照の場合のみ有効な項目
    Private g_intTourokuNo As Integer           '登録済みのばあい表示されている登録ＮＯ
    Private g_objItem As g_typAccount2 = Nothing 'アカウント管理表示項目

    '===========================================================================
    Private g_blnResetComboList As Boolean = True   'コンボボックス項目の再設定


    '===========================================================================
    '     'コピーラベルの選択状態(g_intCopyItem)
    '              -1=未選択
    '                  0=コピーラベル未選択(g_intCopyItem)
    '                   1=メールアドレス
    '                   2=ｱｶｳﾝﾄID①
    '                   3=ｱｶｳﾝﾄID②
    '                   4=ｱｶｳﾝﾄID③
    '                   5=パスワード①
    '                   6=パスワード②
    Private g_intCopyItem As Integer = -1

    '         ①
    Private g_intDupCountP As Integer = 0       '同じパスワード変更回数(ｸﾘｯﾌﾟﾎﾞｰﾄﾞにコピー)
    '         ②
    Private g_intDupCountC As Integer = 0       '同じパスワード変更回数(ｸﾘｯﾌﾟﾎﾞｰﾄﾞにコピー)

    '         ①
    Private g_strPasswordEncP As String = ""    '暗号化したパスワード①(ｸﾘｯﾌﾟﾎﾞｰﾄﾞにコピーした暗号化パスワード)20181213
    '         ②
    Private g_strPasswordEncC As String = ""    '暗号化したパスワード②(ｸﾘｯﾌﾟﾎﾞｰﾄﾞにｺﾋﾟｰした暗号化パスワード)20181213

    ''' <summary>
    ''' Genre selection state; -1 in g_intMainJenre means no main genre has been set.
    ''' </summary>
    Private g_tblSelectJenre As Integer() = Nothing '選択したジャンル
    Private g_intMainJenre As Integer = -1          'メインジャンル番号


    Private g_blnUpdateJenre As Boolean = False
    Private g_intMainJenreSV As Integer = -1        '編集前のメインジャンル

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Designer controls declared WithEvents so the Handles clauses below can bind to their events;
    ''' the GRB_ group boxes use the custom ColoredGroupBox2 type.
    ''' </summary>
    Friend WithEvents BTN_GO_URL2 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TXT_PW_KIGOU As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LBL_SEQ2 As System.Windows.Forms.Label
    Friend WithEvents CHK_ENT_NAIYOU6 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_ENT_NAIYOU5 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_ENT_NAIYOU4 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_ENT_NAIYOU3 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_ENT_NAIYOU2 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_ENT_NAIYOU1 As System.Windows.Forms.CheckBox
    Friend WithEvents MNU_ADD_JENRE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CBO_JENRE As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_JENRE As System.Windows.Forms.Label
    Friend WithEvents NUD_SEQ2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CHK_LOCAL_ACCOUNT As System.Windows.Forms.CheckBox
    Friend WithEvents NUD_PASS_KETASU_MAX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GRB_ACCOUNT As ColoredGroupBox2
    Friend WithEvents GRB_PASSWORD As ColoredGroupBox2
    Friend WithEvents GRB_ACCOUNT_ID As ColoredGroupBox2
    Friend WithEvents GRB_SITE As ColoredGroupBox2
    Friend WithEvents GRB_NAIYOU As ColoredGroupBox2
    Friend WithEvents GRB_KANRI As ColoredGroupBox2
    Friend WithEvents GRB_MEMO As ColoredGroupBox2
    Friend WithEvents GRB_PW_POLICY As ColoredGroupBox2
    Friend WithEvents CHK_CLOSE_PWCOPY As System.Windows.Forms.CheckBox

    '===========================================================================
    Friend Sub New()
        'このコードはデザイナーで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        If Me.DesignMode Then Exit Sub

        ' All three tables list the six entries in the same order: mail, the three account IDs,
        ' the password and the second password. BTN_COPY_ID_Click reads the other two tables with
        ' a button's Tag, so each Tag must be that button's index here.
        g_tblCopyButton = New Button() {BTN_COPY_MAIL, BTN_COPY_ID1, BTN_COPY_ID2, BTN_COPY_ID3,
                                        BTN_COPY_PASSWORD, BTN_COPY_P_PASSWORD}
        g_tblCopyTextBox = New TextBox() {TXT_EMAIL, TXT_ACCOUNT_ID1, TXT_ACCOUNT_ID2, TXT_ACCOUNT_ID3,
                                          TXT_PASSWORD, TXT_P_PASSWORD}
        ' Declared as Object because the captions for the IDs are combo boxes while the others are
        ' labels.
        g_tblCopyLabel = New Object() {LBL_EMAIL, CBO_AC_JENRE1, CBO_AC_JENRE2, CBO_AC_JENRE3,
                                    LBL_PASSWORD, LBL_P_PASSWORD}

        '----------------------------------------------------------------------------------------
        'ダブルクリック回避オブジェクト
        Dim tbl As String() = New String() {CHK_PASSWORD.Name, CHK_P_PASSWORD.Name, CHK_MEMO.Name}

        ' Must be created before g_clsNotUpdate, because that object takes this guard as a
        ' constructor argument. The current value of g_blnEnabledODC is handed over here.
        g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)

        '----------------------------------------------------------------------------------------
        '更新なしチェックオブジェクト
        g_clsNotUpdate = New clsCheckNotUpdate3(Me, g_objOmitDoubleClick, tbl)

        '-------------------------------------------------------------------------------
        'DPI毎にフォームサイズ/コントロールのドッキングを設定する
        GP_AdjustFormSizeByDpi(Me)
    End Sub

    '**************************************************************
    'アクティベートイベント
    '**************************************************************
    Private Sub Form_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        '---------------------------------------------------------------------------------
        'アクティブフォームの設定
        '---------------------------------------------------------------------------------
        My.Application.TargetForm = Me
    End Sub

    '############################################################################
    'フォームクロースイベント
    '############################################################################
    Private Sub Form_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '【終了時の各種処理】
        If g_objHistoryForm IsNot Nothing Then
            ' Try/Finally clears the field even if Dispose throws, so no reference to a disposed
            ' dialog is kept.
            Try
                g_objHistoryForm.Dispose()
            Finally
                g_objHistoryForm = Nothing
            End Try
        End If

        If g_objSelJenreForm IsNot Nothing Then
            Try
                g_objSelJenreForm.Dispose()
            Finally
                g_objSelJenreForm = Nothing
            End Try
        End If

    End Sub
    '############################################################################
    'フォームクロージングイベント
    '############################################################################
    Private Sub Form_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels the copy state only when the status text has been changed from the default guide
        ' text.
        If STS_GUIDE.Text <> g_cnsDefaultGuide Then GP_CancelCopy()

    End Sub

    ''' <summary>
    ''' Hides the panel so a half-filled form is not seen before Form_Shown finishes. The four menus
    ''' stay hidden until Form_Shown calls GP_SetMenuVisible.
    ''' </summary>
    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Panel1.Visible = False
        MNU_DELETE.Visible = False
        MNU_HISTORY.Visible = False
        MNU_CHG_PASSWORD.Visible = False
        MNU_CANCEL_COPY.Visible = False

    End Sub

    ''' <summary>
    ''' Order matters here: fields are filled before masks, menus and the panel are set, and the
    ''' guard's Shown flag is set last, after everything else is prepared.
    ''' </summary>
    Private Sub Form_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        '---------------------------------------------------------------------------
        g_clsNotUpdate.FatalError = False

        '変更モード
        g_intUpdateMode = 0     '0:初期(画面項目の更新はされない)


        ' Combo lists are loaded on the guard's first show or when g_blnResetComboList asks for
        ' it. Both flags are cleared afterwards, so a later pass skips GP_SetFormList.
        If g_objOmitDoubleClick.FirstShown = True OrElse g_blnResetComboList Then

            'ウインドウの位置をマニュアルに設定(影響を与えるプロパティは自動で更新)
            If Me.StartPosition <> FormStartPosition.Manual Then Me.StartPosition = FormStartPosition.Manual

            'コンボボックスの項目を設定
            GP_SetFormList()

            g_objOmitDoubleClick.FirstShown = False
            g_blnResetComboList = False
        End If

        ' Entry mode 1 (new registration) starts from cleared fields; modes 0 and 2 load the
        ' stored entry through FP_ShowForm.
        If g_intEntryMode = 1 Then
            GP_ClearForm()
        Else
            '画面の表示
            Dim swRtn As Boolean
            swRtn = FP_ShowForm()
            If swRtn = False Then
                ' A failed load marks the checker fatal before closing. Exit Sub then skips the
                ' remaining setup for a form that is already closing.
                g_clsNotUpdate.FatalError = True
                '短縮バージョンの場合はここを通る
                Me.Close()
                Exit Sub
            End If
        End If

        '-----------------------------------------------------------------------


        CHK_PASSWORD.Checked = g_blnOmitMaskPass
        ' Both password boxes follow the shared g_blnOmitMaskPass setting, and their checkboxes
        ' are set to match so the mask state and the checkbox agree from the start.
        CHK_P_PASSWORD.Checked = g_blnOmitMaskPass
        If g_blnOmitMaskPass = True Then
            TXT_PASSWORD.PasswordChar = ""
            TXT_P_PASSWORD.PasswordChar = ""
        Else
            TXT_PASSWORD.PasswordChar = "●"c
            TXT_P_PASSWORD.PasswordChar = "●"c
        End If

        ' The memo mask follows the current state of CHK_MEMO instead of the shared setting used
        ' for the passwords.
        If CHK_MEMO.Checked = True Then
            TXT_MEMO.PasswordChar = ""
        Else
            TXT_MEMO.PasswordChar = "●"c
        End If
        ' The mask shows only on a single-line box; an unmasked memo is edited line by line.
        TXT_MEMO.Multiline = CHK_MEMO.Checked


        ' The same guide text serves as the tooltip for both the label and the up-down control.
        ToolTip1.SetToolTip(LBL_SEQ2, g_strGuideListSeq)
        ToolTip1.SetToolTip(NUD_SEQ2, g_strGuideListSeq)

        '---------------------------------------------------------------------------------
        '日本語入力モードの設定
        TXT_TITLE.ImeMode = Windows.Forms.ImeMode.Hiragana
        ' IME input is off for the URL, ID and mail boxes, while the title and memo boxes open in
        ' Hiragana.
        TXT_URL.ImeMode = Windows.Forms.ImeMode.Off
        TXT_URL2.ImeMode = Windows.Forms.ImeMode.Off
        TXT_ACCOUNT_ID1.ImeMode = Windows.Forms.ImeMode.Off
        TXT_ACCOUNT_ID2.ImeMode = Windows.Forms.ImeMode.Off
        TXT_ACCOUNT_ID3.ImeMode = Windows.Forms.ImeMode.Off
        TXT_EMAIL.ImeMode = Windows.Forms.ImeMode.Off
        TXT_MEMO.ImeMode = Windows.Forms.ImeMode.Hiragana

        'コピー選択をキャンセル
        GP_CancelCopy()

        'メニュー選択項目制御
        GP_SetMenuVisible()

        'アクティブフォームの設定
        g_objActiveForm = Me

        ' The panel is revealed only now, after fields, masks and menus have been set.
        Panel1.Visible = True

        ' Brings the dialog to the front; if this raises Activated, the handler above records the
        ' form as My.Application.TargetForm.
        Me.Activate()

        '更新なしチェックオブジェクトをセット(初期状態:更新あり扱いとする)
        g_clsNotUpdate.NotUpdate = False

        'ダブルクリック回避オブジェクトクリックOKとする
        g_objOmitDoubleClick.Shown = True
    End Sub
    '============================================================================
    Private Sub BTN_CANCEL_Click(sender As System.Object, e As System.EventArgs) Handles BTN_CANCEL.Click

        ' Cancel passes True to CheckDoubleClick, where the other buttons pass False. As
        ' elsewhere, nothing happens while g_blnEnabledODC is False.
        If g_blnEnabledODC = False OrElse g_objOmitDoubleClick.CheckDoubleClick(True) Then Exit Sub

        Me.Close()
        Exit Sub

    End Sub

    '============================================================================
    Private Sub BTN_GO_URL_Click(sender As System.Object, e As System.EventArgs) Handles BTN_GO_URL.Click

        If g_blnEnabledODC = False OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

        ' Trim makes a blank or whitespace-only URL count as not registered.
        Dim strURL As String = TXT_URL.Text.ToString.Trim

        If strURL.Length = 0 Then
            MessageBox2.DialogShow(Me, "URLが登録されていません。", "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If strURL.ToLower.StartsWith("http://") = False AndAlso
            strURL.ToLower.StartsWith("https://") = False Then strURL = "http://" & strURL

        Try
            ' Process.Start hands the URL to the system's default handler; any failure is shown in
            ' an error box rather than thrown.
            Process.Start(strURL)
        Catch ex As Exception
            MessageBox2.DialogShow(Me, ex.Message, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    '============================================================================
    Private Sub BTN_GO_URL2_Click(sender As System.Object, e As System.EventArgs) Handles BTN_GO_URL2.Click

        ' Same flow as BTN_GO_URL_Click, but for the second URL box with its own message.
        If g_blnEnabledODC = False OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

        Dim strURL As String = TXT_URL2.Text.ToString.Trim

        If strURL.Length = 0 Then
            MessageBox2.DialogShow(Me, "URL②が登録されていません。", "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If strURL.ToLower.StartsWith("http://") = False AndAlso
            strURL.ToLower.StartsWith("https://") = False Then strURL = "http://" & strURL

        Try
            Process.Start(strURL)
        Catch ex As Exception
            MessageBox2.DialogShow(Me, ex.Message, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    '============================================================================
    Private Sub BTN_COPY_ID_Click(sender As System.Object, e As System.EventArgs) Handles BTN_COPY_ID1.Click,
                                                                                         BTN_COPY_ID2.Click,
                                                                                         BTN_COPY_ID3.Click,
                                                                                         BTN_COPY_PASSWORD.Click,
                                                                                         BTN_COPY_P_PASSWORD.Click,
                                                                                         BTN_COPY_MAIL.Click

        If g_blnEnabledODC = False OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

        ' The Tag becomes the index into both tables. For example, a button whose Tag is 4 copies
        ' TXT_PASSWORD, captioned with LBL_PASSWORD's text, because that is entry 4 in both
        ' tables.
        Dim intItemNo As Integer = CInt(CType(sender, Button).Tag)

        ' The index is stored first; the button colours are refreshed next, and the copy is made
        ' last.
        g_intCopyItem = intItemNo
        GP_SetButtonBackColor()
        ' The caption entries are Objects, so .Text is resolved at run time; for an ID entry it is
        ' the combo box's current text.
        GP_CopyItem(g_tblCopyTextBox(intItemNo), CStr(g_tblCopyLabel(intItemNo).Text))

    End Sub
    '============================================================================
    Private Sub BTN_OK_Click(sender As System.Object, e As System.EventArgs) Handles BTN_OK.Click
        ' All OK processing happens in GP_OK_Click; this handler only applies the click guard.
        If g_blnEnabledODC = False OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

        GP_OK_Click()

    End Sub

End Class
