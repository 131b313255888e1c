' Settings dialog that, as the constructor runs, wires a double-click guard and a change tracker,
' builds three DataGridViews (a category list, a type list and a duplicate-password list), names
' two folder pickers, and sizes and places the form. Load hides the main panel. Shown resets the
' result and change flags, sets IME modes, fills the controls through GP_ShowForm, and only then
' reveals the panel, clears NotUpdate and sets the guard's Shown. Every button, check box and
' combo handler first needs g_blnEnabledODC to be True and CheckDoubleClick to return False, then
' hands off to a GP_ procedure of the class. Fields ending in C, SV and the flag fields hold
' dialog state for those procedures.
Option Explicit On

#Region "Import"
Imports System.Windows.Forms '2019/05/31
#End Region

Partial Friend Class dlgOption
    Inherits System.Windows.Forms.Form

#Region "コントロール"
#End Region

#Region "module内スコープ変数(画面情報)"
    ''' <summary>
    ''' コントロール二度押し禁止(実体)
    ''' </summary>
    Dim g_blnEnabledODC As Boolean = False

    ''' <summary>
    ''' 見出し入力TXT
    ''' </summary>
    Dim g_tblTxtSightNaiyou(5) As TextBox
#End Region

#Region "module内スコープ変数(加工)"
    ''' <summary>
    ''' ログインパスワードハッシュ
    ''' </summary>
    Dim g_strLoginPasswordC As String = ""

    ''' <summary>
    ''' パスワード使用なし
    ''' </summary>
    Dim g_intLoginModeC As Integer = 0

    ''' <summary>
    ''' ログインパスワードヒント
    ''' </summary>
    Dim g_strLoginPW_HintC As String = ""

    ''' <summary>
    '''メインメールアドレス
    ''' </summary>
    Dim g_strMainMailAddrC As String = ""

    ''' <summary>
    ''' バックアップ先フォルダパス
    ''' </summary>
    Dim g_strBackUpPathC As String = ""

    ''' <summary>
    ''' パスワードの*表示省略する=TRUE=しない
    ''' </summary>
    Dim g_blnOmitMaskPassC As Boolean = False

    ''' <summary>
    ''' パスワードの長さ
    ''' </summary>
    Dim g_intPassLengthC As Integer = 8

    ''' <summary>
    ''' パスワードの違い
    ''' </summary>
    Dim g_intPassDiffC As Integer = 3

    ''' <summary>
    ''' パスワードの記号使用文字群
    ''' </summary>
    Dim g_strPassKigouC As String = "#$-=?@[]_"

    ''' <summary>
    ''' クリップボードクリアー秒数
    ''' </summary>
    Dim g_intClearCopySecC As Integer = 7

    ''' <summary>
    ''' コピー後に終了する=TRUE=しない
    ''' </summary>
    Dim g_blnClosePwCopyC As Boolean = False

    ''' <summary>
    ''' シークレット表示する=TRUE=しない
    ''' </summary>
    Dim g_blnShowSecretC As Boolean = False

    ''' <summary>
    ''' クラウドでシークレット共有する=TRUE=しない
    ''' </summary>
    Dim g_blnCloudSecretC As Boolean = False

    ''' <summary>
    ''' クラウド同期フォルダ
    ''' </summary>
    Dim g_strCloudSyncFolderC As String = ""

    ''' <summary>
    ''' クラウド同期モード
    ''' </summary>
    Dim g_intCloudSyncStyleC As Integer = 0

    ''' <summary>
    ''' 見出しリスト表示順
    ''' </summary>
    Dim g_strGuideListSeqC As String = ""

    ''' <summary>
    ''' シークレット分類最小値
    ''' </summary>
    Dim g_intSecretSeqMinC As Integer = 9900

    ''' <summary>
    ''' シークレット最大値
    ''' </summary>
    Dim g_intSecretSeqMaxC As Integer = 9999

    ''' <summary>
    ''' メモは*で隠す=TRUE=No
    ''' </summary>
    Dim g_blnNoMaskMemoC As Boolean = False

    ''' <summary>
    ''' 分類リストの先頭を新規扱いする
    ''' </summary>
    Dim g_blnFirstJenreC As Boolean = False

    ''' <summary>
    ''' シークレット残先頭SEQ
    ''' </summary>
    Dim g_blnFirstSecretC As Boolean = False

#Region "分類リストDGVに設定するName群: use dlgOption_Logic.vb"

    ''' <summary>
    ''' 分類リストDGVに設定するNameの個数(0origin)
    ''' </summary>
    Dim g_intJenreMaxC As Integer = -1

#End Region

#Region "種別リストDGVに設定するName群: use dlgOption_Logic.vb"

    ''' <summary>
    ''' 種別リストに割り付けるカラムの個数
    ''' </summary>
    Dim g_intIdSyuMaxC As Integer = -1
#End Region


    ''' <summary>
    ''' 見出し内容
    ''' </summary>
    Dim g_tblSightNaiyouC(5) As String
#End Region

#Region "module内スコープ変数(画面項目)"
    ''' <summary>
    ''' クラウド同期モード(Server値)
    ''' </summary>
    Dim g_intCloudSyncStyleSV As Integer = 0 ' 2017/08/19

    ''' <summary>
    ''' メモの隠し処理なし=True=No
    ''' </summary>
    Dim g_blnNoMaskMemoSV As Boolean = False '2022/07/10

    ''' <summary>
    ''' 重大なエラーが発生したので、即終了の時のメッセージ
    ''' </summary>
    Dim g_strFatalErrMSG As String = "" ' 2021/05/30

    ''' <summary>
    ''' 初回起動時に呼ばれた場合
    ''' </summary>
    Dim g_blnShowFirst As Boolean = False ' 2021/12/02

    ''' <summary>
    ''' 結果
    ''' </summary>
    Dim g_intReturnValue As Integer = 0

    ''' <summary>
    ''' 分類が変更された
    ''' </summary>
    Dim g_blnUpdateJenre As Boolean = False ' 2020/12/20

    ''' <summary>
    ''' 見出し内容が変更された
    ''' </summary>
    Dim g_blnChangeSightNaiyou As Boolean = False ' 2021/07/22
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' blnShowFirst decides placement here and is kept in g_blnShowFirst; everything after
    ''' InitializeComponent is skipped in the designer, so design-time rendering never touches the
    ''' tracker, grids or settings.
    ''' </summary>
    Friend Sub New(blnShowFirst As Boolean)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化処理を追加します。
        If Not Me.DesignMode Then '-->2020/10/11
            ' Names of the two password check boxes and the duplicate-password grid, passed to
            ' clsCheckNotUpdate3 as its third argument; adding a control to this list changes what
            ' the tracker is given.
            Dim tblPath() As String = New String() {Me.CHK_PASSWORD.Name, Me.DGV_DupPassword.Name, Me.CHK_PASSWORD2.Name}

            ' Kept as a field so procedures that run after the constructor can still tell whether
            ' this is the first-run display.
            g_blnShowFirst = blnShowFirst ' 2021/12/02 メンバー変数に設定する

            ' MDIChildの場合はコンストラクタで操作禁止機能を組み込む必要がある(MDIChildのCreateHandlerタイミングではオペレーションできない)
            ' MDIChildなし = フォームのコントロールの数をカウントする
            g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)

            ' 変更通知コントロールの作成
            g_clsNotUpdate = New clsCheckNotUpdate3(Me, g_objOmitDoubleClick, tblPath)

            ' TabControlはオーナードロー指定
            TabControl1.DrawMode = Windows.Forms.TabDrawMode.OwnerDrawFixed '2019/08/29

            ' TextBox().Clear為の準備
            g_tblTxtSightNaiyou(0) = TXT_SIGHT_NAIYOU0
            ' Slots 0 to 5 match the six heading text boxes, so index i in g_tblTxtSightNaiyou and
            ' in g_tblSightNaiyouC refers to the same heading.
            g_tblTxtSightNaiyou(1) = TXT_SIGHT_NAIYOU1
            g_tblTxtSightNaiyou(2) = TXT_SIGHT_NAIYOU2
            g_tblTxtSightNaiyou(3) = TXT_SIGHT_NAIYOU3
            g_tblTxtSightNaiyou(4) = TXT_SIGHT_NAIYOU4
            g_tblTxtSightNaiyou(5) = TXT_SIGHT_NAIYOU5

            ' 分類リストのGrigViewを初期化する
            Dim tblColInfo() As modDataGrigViewTools.g_typDGVColInfo = Nothing
            ' Columns are added in call order, giving indexes 削除=0, ID=1, 分類名=2, SEQ=3, 使用=4; the
            ' Columns(4) styling below depends on this order.
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "削除", 45, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.NotSortable, "", False)
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "ID", 40, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.NotSortable, "", False)
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "分類名", 200, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.NotSortable, "", False)
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "SEQ", 40, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.NotSortable, "", False)
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "使用", 45, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.NotSortable, "", False)
            ' tblColInfo now holds the five column definitions built above and is handed to the
            ' grid initialiser in one call.
            modDataGrigViewTools.GP_InitDataGridView1(Me.DGV_JENRE, tblColInfo, -1, 20, DataGridViewSelectionMode.CellSelect, False, False, False, True, False, Nothing, Nothing, False, True)

            ' DGVの設定
            With Me.DGV_JENRE
                ' EditOnEnter starts editing as soon as a cell gets focus, so one click is enough
                ' to edit a category name or tick 削除.
                .EditMode = DataGridViewEditMode.EditOnEnter
                With .DefaultCellStyle
                    .BackColor = Color.White
                    ' Selection colours equal the normal colours, so a selected cell looks the
                    ' same as the rest and no highlight is drawn.
                    .SelectionBackColor = Color.White
                    .ForeColor = Color.Black
                    .SelectionForeColor = Color.Black
                End With

                ' 使用の列だけ書式設定したい
                With .Columns(4)
                    ' 使用は読取専用にする
                    .ReadOnly = True
                    ' Column 4 is 使用, the fifth column added above; it is read-only and gets its
                    ' own colour so users can tell it apart from the editable columns.
                    With .DefaultCellStyle
                        .ForeColor = Color.Blue
                        .SelectionForeColor = Color.Black
                        .BackColor = g_cnsColorJenreReadOnly
                        ' Normal and selected backgrounds both use g_cnsColorJenreReadOnly, so the
                        ' read-only column keeps its tint while selected; only the text turns from
                        ' blue to black.
                        .SelectionBackColor = g_cnsColorJenreReadOnly
                    End With
                End With
            End With
            '----------------------------------------

            ' 種別リストのGrigViewを初期化する
            tblColInfo = Nothing
            ' tblColInfo was reset to Nothing just before, so these four columns (削除, ID, 種別名,
            ' SEQ) start a new list instead of adding to the category columns.
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "削除", 45, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.NotSortable, "", False)
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "ID", 40, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.NotSortable, "", False)
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "種別名", 200, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.NotSortable, "", False)
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "SEQ", 40, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.NotSortable, "", False)
            modDataGrigViewTools.GP_InitDataGridView1(Me.DGV_ID_SYU, tblColInfo, -1, 20, DataGridViewSelectionMode.CellSelect, False, False, False, True, False, Nothing, Nothing, False, True)

            ' DGVの設定
            With Me.DGV_ID_SYU
                ' Same immediate-edit and no-highlight style as the category grid, but without a
                ' read-only column.
                .EditMode = DataGridViewEditMode.EditOnEnter
                With .DefaultCellStyle
                    .BackColor = Color.White
                    .SelectionBackColor = Color.White
                    .ForeColor = Color.Black
                    .SelectionForeColor = Color.Black
                End With

            End With
            '----------------------------------------'

            '2021/08/15'Dlg有効数字直入力
            ' 重複パスワードリストのGrigViewを初期化する
            tblColInfo = Nothing '2021/08/15/Copied
            ' Third list, again built from an emptied tblColInfo: number, password and count.
            ' These columns pass True for the last argument where the other two grids pass False.
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "№", 40, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.NotSortable, "", True)
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "パスワード", 350, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.NotSortable, "", True)
            modDataGrigViewTools.GP_SetColumnInfo(tblColInfo, "件数", 45, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.NotSortable, "", True)
            ' The sixth argument is True here and False for the two editable grids.
            modDataGrigViewTools.GP_InitDataGridView1(Me.DGV_DupPassword, tblColInfo, -1, 20, DataGridViewSelectionMode.CellSelect, True, False, False, False, False, Nothing, Nothing, False, True)

            ' DGVの設定
            With Me.DGV_DupPassword
                With .DefaultCellStyle
                    ' Light yellow with blue text, the same whether selected or not, marks this
                    ' grid as a display-only result list.
                    .BackColor = Color.LightYellow
                    .SelectionBackColor = Color.LightYellow
                    .ForeColor = Color.Blue
                    .SelectionForeColor = Color.Blue
                End With

            End With

            ' パスピッカーの初期化
            CCN_BACKUP_PATH.Title = "バックアップ先フォルダ"
            ' Titles for the backup and cloud-sync folder pickers, whose dialogs the two folder
            ' buttons open.
            CCN_CLOUD_PATH.Title = "クラウド同期フォルダ"

            ' DPI scaling runs before placement, so the saved-location logic below works on the
            ' scaled form.
            GP_AdjustFormSizeByDpi(Me)

            ' On first run the form is placed from My.Settings.FormLocation and FormSize;
            ' otherwise it is centred on its parent.
            If blnShowFirst Then
                ' Manual is needed so that the location set by GP_FormAdjustLocation1 is used when
                ' the form opens, rather than replaced by automatic positioning.
                Me.StartPosition = FormStartPosition.Manual
                GP_FormAdjustLocation1(Me, My.Settings.FormLocation, True, My.Settings.FormSize)
            Else
                ' 初回起動時でない場合はSet
                Me.StartPosition = FormStartPosition.CenterParent
            End If

        End If '<--2020/10/11

    End Sub
#End Region

#Region "フォームイベント:Activate"
    ''' <summary>
    ''' Runs on every activation, so My.Application.TargetForm always points at the form that was
    ''' activated most recently.
    ''' </summary>
    Private Sub Form_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        ' ExceptionDialogをModelessダイアログで上に乗せる
        My.Application.TargetForm = Me '2019/12/31
    End Sub
#End Region

#Region "フォームイベント:Load"

    ''' <summary>
    ''' フォームのLoadイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' パネルは隠す
        Me.Panel1.Visible = False
        ' Both panels start hidden; Panel1 is shown again in Form_Shown once its controls have
        ' been filled.
        Me.PNL_DupPasswordNon.Visible = False

    End Sub
#End Region

#Region "フォームイベント:Shown"
    ''' <summary>
    ''' Shown fires after Load, on the first display of this form instance, so the resets and the
    ''' fill below happen once per dialog.
    ''' </summary>
    Private Sub Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Notupdateする
        g_clsNotUpdate.FatalError = False
        ' The return value and both change flags start cleared, so only changes made during this
        ' display are reported.
        g_intReturnValue = 0
        g_blnUpdateJenre = False
        g_blnChangeSightNaiyou = False

        ' IMEモードを設定
        Me.TXT_HINT.ImeMode = ImeMode.Hiragana
        ' Hint and heading boxes open in Hiragana input, while the e-mail box has the IME turned
        ' off.
        Me.TXT_EMAIL.ImeMode = ImeMode.Off
        Me.TXT_SIGHT_NAIYOU0.ImeMode = ImeMode.Hiragana
        Me.TXT_SIGHT_NAIYOU1.ImeMode = ImeMode.Hiragana
        Me.TXT_SIGHT_NAIYOU2.ImeMode = ImeMode.Hiragana
        Me.TXT_SIGHT_NAIYOU3.ImeMode = ImeMode.Hiragana
        Me.TXT_SIGHT_NAIYOU4.ImeMode = ImeMode.Hiragana
        Me.TXT_SIGHT_NAIYOU5.ImeMode = ImeMode.Hiragana

        ' コントロール値をMyPropatiesから設定する
        GP_ShowForm()

        ' Registered as the active form only once its controls have been filled.
        g_objActiveForm = Me ' 2019/12/05

        ' Loadで隠しておいたパネルを表示する
        Me.Panel1.Visible = True
        ' Activate brings the dialog to the front after the panel becomes visible.
        Activate()

        ' NotUpdate is cleared only after GP_ShowForm has filled the controls; moving this above
        ' the fill changes what state the tracker is in while values are being loaded.
        g_clsNotUpdate.NotUpdate = False ' 2018/12/29
        ' Setting Shown comes last, once the form is fully filled and visible.
        g_objOmitDoubleClick.Shown = True ' 2020/10/14

    End Sub
#End Region

#Region "ボタンイベント:BackupFolder選択"
    ''' <summary>
    ''' Same guard pattern as every handler here: act only if g_blnEnabledODC is True, which in this
    ''' file is otherwise only handed to the clsOmitDoubleClick2 constructor.
    ''' </summary>
    Private Sub BTN_BACKUP_PATH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_BACKUP_PATH.Click
        ' コントロール二度押し禁止が機能しているときは実行する '2020/11/29
        If g_blnEnabledODC Then ' 2020/11/29
            ' A True result from CheckDoubleClick ends the handler before the folder dialog opens.
            If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub '2020/06/09
            Me.CCN_BACKUP_PATH.ShowFolderBrowserDialog()
        End If
    End Sub
#End Region

#Region "ボタンイベント:Cloud Folder選択"
    ''' <summary>
    ''' Same guard as the backup button, then the cloud-sync folder picker opens its own dialog.
    ''' </summary>
    Private Sub BTN_CLOUD_PATH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CLOUD_PATH.Click
        ' コントロール二度押し禁止が機能しているときは実行する '2020/11/29
        If g_blnEnabledODC Then ' 2020/11/29
            If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub '2020/06/09
            Me.CCN_CLOUD_PATH.ShowFolderBrowserDialog()
        End If

    End Sub
#End Region

#Region "ボタンイベント:閉じる"
    ''' <summary>
    ''' Close handler; it is the only one that calls CheckDoubleClick with True.
    ''' </summary>
    Private Sub BTN_CANCEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        ' コントロール二度押し禁止が機能しているときは実行する '2020/11/29
        If g_blnEnabledODC Then ' 2020/11/29
            If Me.g_objOmitDoubleClick.CheckDoubleClick(True) Then Exit Sub '2021/07/22
            ' Close raises the form's closing events; g_intReturnValue stays as set since
            ' Form_Shown unless a procedure has changed it.
            Me.Close()
        End If
    End Sub
#End Region

#Region "ボタンイベント:更新"
    ''' <summary>
    ''' The OK button passes the double-click guard, then runs GP_OK_Click, where the update work
    ''' happens.
    ''' </summary>
    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        ' コントロール二度押し禁止が機能しているときは実行する '2020/11/29
        If g_blnEnabledODC Then ' 2020/11/29
            If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub '2020/06/09
            GP_OK_Click()
        End If
    End Sub
#End Region

#Region "パスワードの表示:CheckBoxイベント"
    ''' <summary>
    ''' パスワードの表示 CheckChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CHK_PASSWORD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_PASSWORD.CheckedChanged

        ' コントロール二度押し禁止が機能しているときは実行する '2020/11/29
        If g_blnEnabledODC Then ' 2020/11/29
            If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub '2020/06/09
            ' The check box's new Checked state is passed straight to GP_SetPasswordMask.
            GP_SetPasswordMask(Me.CHK_PASSWORD.Checked)
        End If

    End Sub
#End Region

#Region "重複パスワードを表示:CheckBoxイベント"
    ''' <summary>
    ''' CHK_PASSWORD2 is one of the three names given to the change tracker; toggling it rebuilds
    ''' the duplicate-password display through GP_ShowDupPassword.
    ''' </summary>
    Private Sub CHK_PASSWORD2_CheckedChanged(sender As Object, e As EventArgs) Handles CHK_PASSWORD2.CheckedChanged

        ' コントロール二度押し禁止が機能しているときは実行する '2020/11/29
        If g_blnEnabledODC Then ' 2020/11/29
            If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub '2020/06/09
            GP_ShowDupPassword()
        End If

    End Sub
#End Region

#Region "ログインパスワード: Changeイベント"
    ''' <summary>
    ''' Changing the login mode toggles password use through GP_SetUsePassword.
    ''' </summary>
    Private Sub CBO_LOGIN_MODE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBO_LOGIN_MODE.SelectedIndexChanged

        ' コントロール二度押し禁止が機能しているときは実行する '2020/11/29
        If g_blnEnabledODC Then ' 2020/11/29
            If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub '2020/06/09
            ' Any index above 0 passes True. For example, index 2 gives True, while index 0 or -1
            ' (no selection) gives False.
            GP_SetUsePassword(Me.CBO_LOGIN_MODE.SelectedIndex > 0)
        End If

    End Sub
#End Region

#Region "シンクロ使用: Changeイベント"
    ''' <summary>
    ''' A change to the sync combo runs GP_SetFirstSecret after the guard; the selected index is not
    ''' passed in.
    ''' </summary>
    Private Sub CBO_SCYNCRO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBO_SCYNCRO.SelectedIndexChanged

        ' コントロール二度押し禁止が機能しているときは実行する '2020/11/29
        If g_blnEnabledODC Then ' 2020/11/29
            If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub '2020/06/09
            GP_SetFirstSecret()
        End If

    End Sub
#End Region

End Class
