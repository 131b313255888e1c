' Search-condition dialog that lets the user pick a column, a match condition and a text, then
' builds a SQL WHERE fragment from them. The caller can seed the prp properties before showing the
' form. Shown either restores that earlier search or loads defaults. OK checks the input, stores
' it and builds the fragment, while the clear button resets every stored value to its unset state.
' The caller then reads prpReturnValue and prpAddSqlWhere after the form closes. Each event
' handler first passes through the guard object created in the constructor.
Option Explicit On

Friend Class dlgSearchForm

    Private g_objOmitDoubleClick As clsOmitDoubleClick2
    ''' <summary>
    ''' Handed to the guard's constructor; every handler below exits at once while this is False.
    ''' </summary>
    Private g_blnEnabledODC As Boolean = False

    Private g_blnUseSearch As Boolean = False
    ''' <summary>
    ''' -1 means no search is stored; otherwise these hold the combo indices last accepted by OK.
    ''' </summary>
    Private g_intSearchColInfo As Integer = -1
    Private g_intSearchMode As Integer = -1
    Private g_strSearchNaiyou As String = ""
    ''' <summary>
    ''' Starts with " AND " once built, so the caller can append it directly after an existing WHERE
    ''' condition.
    ''' </summary>
    Private g_strAddSqlWhere As String = ""

    ''' <summary>
    ''' Reset on each showing, so closing through Cancel or the title bar reports False; only OK or
    ''' clear set it True.
    ''' </summary>
    Private g_blnReturnValue As Boolean = False

    Friend Sub New()

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If Me.DesignMode = False Then
            ' Created only at run time, because the guard needs the live form and the DPI
            ' adjustment must not run in the designer.
            g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)
            GP_AdjustFormSizeByDpi(Me)
        End If
    End Sub

    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        '最初は描画を更新しない設定にしておく
        Panel1.Visible = False
    End Sub

    Private Sub Form_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        g_blnReturnValue = False

        ' A stored search is restored and the clear button offered; otherwise the defaults are the
        ' first column and condition index 2 ("starts with").
        If g_blnUseSearch = True Then
            BTN_KAIJO.Visible = True
            CBO_KOUMOKU.SelectedIndex = g_intSearchColInfo
            CBO_JOKEN.SelectedIndex = g_intSearchMode
            TXT_NAIYOU.Text = g_strSearchNaiyou
        Else
            BTN_KAIJO.Visible = False
            CBO_KOUMOKU.SelectedIndex = 0
            CBO_JOKEN.SelectedIndex = 2
            TXT_NAIYOU.Text = String.Empty
        End If

        '受け付けるIMEモードの設定
        GP_SetImeMode()

        '描画を更新して、コントロールを再表示する
        Panel1.Visible = True

        'アクティブにする
        Me.Activate()
        TXT_NAIYOU.Focus()

        'Shownが再度Trueになる可能性がある場合(REloadボタン処理時)は追加必須
        '閉じる前に毎回Trueを設定
        g_objOmitDoubleClick.Shown = True
    End Sub

    Private Sub BTN_CANCEL_Click(sender As System.Object, e As System.EventArgs) Handles BTN_CANCEL.Click
        ' Cancel passes True to the guard, while the other handlers pass False.
        If g_blnEnabledODC = False OrElse g_objOmitDoubleClick.CheckDoubleClick(True) = True Then Exit Sub

        Me.Close()
    End Sub

    Private Sub BTN_OK_Click(sender As System.Object, e As System.EventArgs) Handles BTN_OK.Click
        If g_blnEnabledODC = False OrElse g_objOmitDoubleClick.CheckDoubleClick(False) = True Then Exit Sub

        'クリック操作の結果を確実に表示する為
        BTN_OK.Focus()
        ' Lets the focus change repaint before validation can raise a message box.
        Application.DoEvents()

        GP_OK_Click()

    End Sub

    Private Sub BTN_KAIJO_Click(sender As System.Object, e As System.EventArgs) Handles BTN_KAIJO.Click
        If g_blnEnabledODC = False OrElse g_objOmitDoubleClick.CheckDoubleClick(False) = True Then Exit Sub

        g_blnUseSearch = False
        g_intSearchColInfo = -1
        g_intSearchMode = -1
        g_strSearchNaiyou = String.Empty
        g_strAddSqlWhere = String.Empty
        ' Reports True with an empty fragment, so the caller can tell that the filter was removed
        ' and not just left alone.
        g_blnReturnValue = True
        Me.Close()
    End Sub

    Private Sub CBO_KOUMOKU_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CBO_KOUMOKU.SelectedIndexChanged
        If g_blnEnabledODC = False OrElse g_objOmitDoubleClick.CheckDoubleClick(False) = True Then Exit Sub

        ' The IME setting follows the chosen column; Shown also calls this after setting the
        ' index.
        GP_SetImeMode()
    End Sub

    Private Sub GP_OK_Click()
        If FP_CheckForm() = True Then

            '検索項目
            g_blnUseSearch = True
            g_intSearchColInfo = CBO_KOUMOKU.SelectedIndex
            g_intSearchMode = CBO_JOKEN.SelectedIndex
            g_strSearchNaiyou = TXT_NAIYOU.Text.ToString.Trim

            ' Single quotes are doubled so the text stays inside the SQL literal, e.g. item 1,
            ' condition 6, text a'b gives " AND A.[URL] LIKE '%a''b%'".
            Dim strSearchNaiyou_SQL As String = g_strSearchNaiyou.Replace("'", "''")

            g_strAddSqlWhere = " AND "
            ' Any other item index appends no column name.
            Select Case CBO_KOUMOKU.SelectedIndex
                Case 0 'タイトル
                    g_strAddSqlWhere &= "A.[TITLE]"
                Case 1 'URL
                    g_strAddSqlWhere &= "A.[URL]"
            End Select
            Select Case CBO_JOKEN.SelectedIndex
                Case 0 'と等しい
                    g_strAddSqlWhere &= "='" & strSearchNaiyou_SQL & "'"
                Case 1 'と等しくない
                    g_strAddSqlWhere &= "<>'" & strSearchNaiyou_SQL & "'"
                Case 2 'で始まる
                    g_strAddSqlWhere &= " LIKE '" & strSearchNaiyou_SQL & "%'"
                Case 3 'で始まらない
                    g_strAddSqlWhere &= " NOT LIKE '" & strSearchNaiyou_SQL & "%'"
                Case 4 'で終わる
                    g_strAddSqlWhere &= " LIKE '%" & strSearchNaiyou_SQL & "'"
                Case 5 'で終わらない
                    g_strAddSqlWhere &= " NOT LIKE '%" & strSearchNaiyou_SQL & "'"
                Case 6 'を含む
                    g_strAddSqlWhere &= " LIKE '%" & strSearchNaiyou_SQL & "%'"
                ' Covers index 7 and any index the earlier cases do not match.
                Case Else ' を含まない
                    g_strAddSqlWhere &= " NOT LIKE '%" & strSearchNaiyou_SQL & "%'"
            End Select

            g_blnReturnValue = True
            Me.Close()
        End If
    End Sub

    Private Function FP_CheckForm() As Boolean
        ' Messages are collected so that all problems appear together in one box.
        Dim strMessage As String = String.Empty
        If CBO_KOUMOKU.SelectedIndex < 0 Then
            GP_AppendMessage(strMessage, "「項目」が選択されていません。")
        End If
        If CBO_JOKEN.SelectedIndex < 0 Then
            GP_AppendMessage(strMessage, "「条件」が選択されていません。")
        End If

        '未指定をチェックするタイミング
        If CBO_KOUMOKU.SelectedIndex <> 2 AndAlso TXT_NAIYOU.Text.ToString.Trim.Length = 0 Then
            GP_AppendMessage(strMessage, "「内容」が指定されていません。")
        End If

        If strMessage.Length > 0 Then
            MessageBox2.DialogShow(Me, strMessage, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return False
        End If
        Return True
    End Function

#Region "リターンプロパティ(検索内容)"
    '検索項目
    Friend Property prpUseSearch() As Boolean
        Get
            Return g_blnUseSearch
        End Get
        Set(ByVal Value As Boolean)
            g_blnUseSearch = Value
        End Set
    End Property
    '検索項目
    Friend Property prpSearchColInfo() As Integer
        Get
            Return g_intSearchColInfo
        End Get
        Set(ByVal Value As Integer)
            g_intSearchColInfo = Value
        End Set
    End Property
    '検索条件
    Friend Property prpSearchMode() As Integer
        Get
            Return g_intSearchMode
        End Get
        Set(ByVal Value As Integer)
            g_intSearchMode = Value
        End Set
    End Property
    '検索内容
    Friend Property prpSearchNaiyou() As String
        Get
            Return g_strSearchNaiyou
        End Get
        Set(ByVal Value As String)
            g_strSearchNaiyou = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only: only OK builds it and only the clear button empties it.
    ''' </summary>
    Friend ReadOnly Property prpAddSqlWhere() As String
        Get
            Return g_strAddSqlWhere
        End Get
    End Property

#End Region

#Region "リターンプロパティ(処理成否)"
    Friend ReadOnly Property prpReturnValue() As Boolean
        Get
            Return g_blnReturnValue
        End Get
    End Property

#End Region

#Region "IME制御を掌る関数群"
    'IMEモードを設定する
    Private Sub GP_SetImeMode()
        ' URLs are typed with the IME disabled; every other column starts in hiragana input.
        If CBO_KOUMOKU.SelectedIndex = 1 Then 'URL
            TXT_NAIYOU.ImeMode = Windows.Forms.ImeMode.Disable
        Else
            TXT_NAIYOU.ImeMode = Windows.Forms.ImeMode.Hiragana
        End If
    End Sub
#End Region

    Public ReadOnly Property prpFormProgTitle() As String
        Get
            Return "シンプルなパスワード管理ツール２"
        End Get
    End Property
End Class
