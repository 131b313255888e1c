' Shows a dialog where the user picks four options and then either confirms or cancels an upgrade.
' When OK is pressed, the handler copies each check box state into a private field, sets the
' upgrade flag and closes the form. The caller reads the results through the read-only properties
' after the dialog closes. Form_Shown resets the upgrade flag, so each showing starts out as "no
' upgrade". Every button and the link first pass through the double-click check, and the link
' opens a guide file from the application folder.
Option Strict On
Option Explicit On

Imports System.IO

Friend Class dlgConvertMdb
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '　定数の定義
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '説明資料
    Private Const g_cnsDocumentFile3 As String = "Ver1⇒Ver2バージョンアップについて.txt"

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '　変数の定義
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'ダブルクリック無効オブジェクト
    Private g_objOmitDoubleClick As clsOmitDoubleClick2 'ダブルクリック無効オブジェクト
    ''' <summary>
    ''' Starts False and is passed to the double-click object's constructor. Every click handler
    ''' below returns at once while it is False, so the buttons and the link act only when this flag
    ''' is True.
    ''' </summary>
    Private g_blnEnabledODC As Boolean = False  'ダブルクリック無効有効
    'フォームの更新可否監視オブジェクト
    Private g_clsNotUpdate As clsCheckNotUpdate3

    ''' <summary>
    ''' These four fields hold the check box values captured when OK was pressed. Form_Shown does
    ''' not clear them, so after a later Cancel they still hold the values from an earlier OK.
    ''' </summary>
    Private g_blnFirstJenre As Boolean = False
    Private g_blnFirstSecret As Boolean = False
    Private g_blnNoMaskMemo As Boolean = False
    Private g_blnClosePwCopy As Boolean = False
    ''' <summary>
    ''' Set to True only by OK. Cancel and closing the window leave it False, because Form_Shown
    ''' reset it.
    ''' </summary>
    Private g_blnUpgrade As Boolean = False

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '　イベントハンドラの定義
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    '*********************************************************************************
    'プロシージャ名  : フォームの生成
    'プロシージャID  : Friend Sub New()
    '機能            :
    '引数            :
    '戻り値          :
    '*********************************************************************************
    Friend Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If Me.DesignMode = False Then
            'DoubleClick無効オブジェクトの定義
            Dim strName() As String = {Me.CHK_FIRST_JENRE.Name _
                                     , Me.CHK_FIRST_SECRET.Name _
                                     , Me.CHK_NO_MASK_MEMO.Name _
                                     , Me.CHK_CLOSE_PWCOPY.Name _
                                      }
            '※一番最後にDoubleClick無効処理                    
            Me.g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, Me.g_blnEnabledODC)

            'フォームの更新可否監視オブジェクト
            Me.g_clsNotUpdate = New clsCheckNotUpdate3(Me, Me.g_objOmitDoubleClick, strName)

            'DPIに応じた画面の再調整
            GP_AdjustFormSizeByDpi(Me)
        End If

    End Sub

    '*********************************************************************************
    'プロシージャ名  : フォームのアクティベート
    'プロシージャID  : Private Sub Form_Activated ()
    '機能            :
    '引数            :
    '戻り値          : 
    '*********************************************************************************
    Private Sub Form_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Runs each time the form becomes active, so TargetForm points back to this dialog
        ' whenever the user returns to it.
        My.Application.TargetForm = Me
    End Sub

    '*********************************************************************************
    'プロシージャ名  : フォームの表示
    'プロシージャID  : Private Sub Form_Shown()
    '機能            :
    '引数            :
    '戻り値          :
    '*********************************************************************************
    Private Sub Form_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.g_clsNotUpdate.FatalError = False
        ' Resetting here keeps a second showing of the same instance from reporting an upgrade
        ' left over from an earlier OK.
        Me.g_blnUpgrade = False

        'アクティブフォームの設定
        g_objActiveForm = Me
        ' Activate can raise the Activated event, so TargetForm is set along with g_objActiveForm
        ' before the double-click control is released on the last line.
        Me.Activate()
        Me.g_clsNotUpdate.NotUpdate = False

        'ダブルクリック制御解除
        Me.g_objOmitDoubleClick.Shown = True
    End Sub

    '*********************************************************************************
    'プロシージャ名  : キャンセルボタンイベント
    'プロシージャID  : Private Sub BTN_CANCEL_Click()
    '機能            :
    '引数            :
    '戻り値          :
    '*********************************************************************************
    Private Sub BTN_CANCEL_Click(sender As Object, e As EventArgs) Handles BTN_CANCEL.Click
        'ダブルクリックチェック
        If (g_blnEnabledODC = False) OrElse (Me.g_objOmitDoubleClick.CheckDoubleClick(True) = True) Then
            ' The handler stops without closing when the flag is off or CheckDoubleClick(True)
            ' returns True.
            Exit Sub
        End If

        Me.Close()
    End Sub

    '*********************************************************************************
    'プロシージャ名  : アップグレードボタン
    'プロシージャID  : Private Sub BTN_OK_Click()
    '機能            :
    '引数            :
    '戻り値          :
    '*********************************************************************************
    Private Sub BTN_OK_Click(sender As Object, e As EventArgs) Handles BTN_OK.Click

        'ダブルクリックチェック
        If (g_blnEnabledODC = False) OrElse (Me.g_objOmitDoubleClick.CheckDoubleClick(True) = True) Then
            Exit Sub
        End If

        ' The check boxes are read here rather than in the property getters, so the caller gets
        ' the state as it was at OK even after the form has closed.
        Me.g_blnFirstJenre = Me.CHK_FIRST_JENRE.Checked
        Me.g_blnFirstSecret = Me.CHK_FIRST_SECRET.Checked
        Me.g_blnNoMaskMemo = Me.CHK_NO_MASK_MEMO.Checked
        Me.g_blnClosePwCopy = Me.CHK_CLOSE_PWCOPY.Checked
        ' This is set before Close so that it is already True when the caller's ShowDialog
        ' returns.
        Me.g_blnUpgrade = True
        Me.Close()
    End Sub

    '*********************************************************************************
    'プロシージャ名  : 説明資料表示
    'プロシージャID  : Private Sub LNK_VerUpGuide_LinkClicked()
    '機能            :
    '引数            :
    '戻り値          :
    '*********************************************************************************
    Private Sub LNK_VerUpGuide_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_VerUpGuide.LinkClicked
        'ダブルクリックチェック
        If (g_blnEnabledODC = False) OrElse (Me.g_objOmitDoubleClick.CheckDoubleClick(True) = True) Then
            Exit Sub
        End If

        ' The guide file is looked up in the application's own directory, not the current working
        ' directory.
        Dim strDir As String = My.Application.Info.DirectoryPath
        Try
            System.Diagnostics.Process.Start(Path.Combine(strDir, g_cnsDocumentFile3))
        Catch ex As Exception
            ' Any exception from Process.Start, for example a missing file, is caught here. Its
            ' message goes to MessageBox2.DialogShow with this form as the first argument instead
            ' of escaping the event handler.
            MessageBox2.DialogShow(Me, ex.Message, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Friend ReadOnly Property prpFirstJenre As Boolean
        Get
            Return g_blnFirstJenre
        End Get
    End Property
    Friend ReadOnly Property prpFirstSecret As Boolean
        Get
            Return Me.g_blnFirstSecret
        End Get
    End Property

    Friend ReadOnly Property prpNoMaskMemo As Boolean
        Get
            Return Me.g_blnNoMaskMemo
        End Get
    End Property
    Friend ReadOnly Property prpClosePwCopy As Boolean
        Get
            Return Me.g_blnClosePwCopy
        End Get
    End Property
    ''' <summary>
    ''' Callers should check this first, because the four option properties only reflect a confirmed
    ''' choice when it is True.
    ''' </summary>
    Friend ReadOnly Property prpUpgrade As Boolean
        Get
            Return Me.g_blnUpgrade
        End Get
    End Property

End Class
