'**********************************************************************************
'*　未更新終了チェッククラス
'*
'*  NotUpdateが発生すると、MessageBoxで警告メッセージを表示する。
'*  将来的にはNotUpdateに該当する項目を自動取得してMessageBoxに表示させたいと思う
'*  が現在は思いつかないのが実情である。手動セットする。
'*
'*　９）フォーム終了時処理
'*
'*  (履歴)
'*  2017.05.xx  VER2.0.0
'**********************************************************************************
Friend Class clsCheckNotUpdate3

    ''' <summary>
    ''' Kept as Object so the close prompt can be parented to it. The constructor also reads its
    ''' Text late-bound and casts it to Form to hook FormClosing, so the object passed in must be a
    ''' Form.
    ''' </summary>
    Private g_objOwnerForm As Object = Nothing

    '### 20170704 ADD START
    Private g_objOmitDoubleClick As clsOmitDoubleClick2
    '### 20170704 ADD END

    Private g_cnsProgTitle As String = "未更新終了チェック"

    ''' <summary>
    ''' Dirty flag. Any hooked control change sets it, and Form_FormClosing reads it to decide
    ''' whether to ask before closing. Only the NotUpdate setter clears it.
    ''' </summary>
    Private g_swNotUpdate As Boolean = False
    ''' <summary>
    ''' When True, the close goes ahead without the prompt even if edits are pending, so a form that
    ''' hit an unrecoverable error can still be closed.
    ''' </summary>
    Private g_swFatalError As Boolean = False   '05.31 added

    ''' <summary>
    ''' Also suppresses the prompt when True. It can only be written, through LockItem.
    ''' </summary>
    Private g_swLockItem As Boolean = False

    ''' <summary>
    ''' Default prompt text. NotUpdateMSG replaces it for every later close.
    ''' </summary>
    Private g_strNotUpdateMSG As String = "「キャンセル」が選択されました。" & vbCrLf & "入力途中の内容は更新されませんが終了しますか？"
    ''' <summary>
    ''' One-shot prompt text. If it is non-empty, the next close uses it instead of the default and
    ''' then clears it.
    ''' </summary>
    Private g_strNotUpdateMSG_Tmp As String = ""

    ''' <summary>
    ''' Names of controls whose changes must not mark the form dirty, matched by exact Name in
    ''' GP_ControlsAddHandler.
    ''' </summary>
    Private g_tblOmitControlNm() As String = Nothing

    '------------------------------------------------------------------------------
    '●初期処理　引数１：owner form
    '------------------------------------------------------------------------------
    Friend Sub New(ByRef objOwner As Object, _
                   ByRef objOmitDoubleClick As clsOmitDoubleClick2, _
                   Optional tblOmitControlNm() As String = Nothing)                                         '### 20170704 CHG

        '### 20170706 CHG START
        If tblOmitControlNm IsNot Nothing Then
            ' Copies the caller's array, so later edits to it do not change which controls are
            ' skipped.
            g_tblOmitControlNm = CType(tblOmitControlNm.Clone(), String())
        Else
            ' An empty array rather than Nothing keeps Array.IndexOf in GP_ControlsAddHandler from
            ' being handed a null array.
            ReDim g_tblOmitControlNm(-1)
        End If
        '### 20170706 CHG END

        g_objOwnerForm = objOwner                                                                           ':ADD 20170717
        ' The window caption becomes the title of the close prompt.
        g_cnsProgTitle = objOwner.Text

        ' Shared with the double-click guard so that a declined close can reset that guard's
        ' Closing flag.
        g_objOmitDoubleClick = objOmitDoubleClick                                                           '### 20170704 ADD

        ' Handlers are attached once, here. Controls added to the form after construction are not
        ' tracked.
        GP_ControlsAddHandler(objOwner)

        'フォームクローズイベント追加
        AddHandler CType(objOwner, System.Windows.Forms.Form).FormClosing, AddressOf Form_FormClosing       '### 20170706 CHG

        ' The form starts clean. Values that the caller loads into hooked controls after this
        ' point still fire the handlers, so such callers must set NotUpdate back to False
        ' afterwards.
        g_swFatalError = False                                                                              ':ADD 20170531
        g_swNotUpdate = False

    End Sub

    '------------------------------------------------------------------------------
    '●各編集項目イベント追加（ValueChanged)
    '------------------------------------------------------------------------------
    Private Sub GP_ControlsAddHandler(ByVal objContainer As Object)

        ' Typed as Control, so every child of the container is treated as a Control during the
        ' walk.
        Dim objCtrl As Control

        ' Visits only the direct children of objContainer. Deeper levels are reached through the
        ' recursive call in the container branch.
        For Each objCtrl In objContainer.Controls

            ' A listed name excludes the control entirely. For a listed Panel or GroupBox, that
            ' means nothing inside it is hooked either.
            If Array.IndexOf(g_tblOmitControlNm, objCtrl.Name) >= 0 Then
            Else
                ' Each supported control type is hooked on the event that signals a user edit.
                ' Types not listed, and containers not listed, are ignored.
                If TypeOf objCtrl Is TextBox Then
                    'テキストボックス
                    AddHandler CType(objCtrl, TextBox).TextChanged, AddressOf Controls_ValueChanged
                ElseIf TypeOf objCtrl Is ComboBox Then
                    ' Both events are hooked, so typing into an editable box and picking from its
                    ' list both count. One pick may raise both events, which is harmless because
                    ' the handler only sets a flag.
                    With CType(objCtrl, ComboBox)
                        AddHandler .SelectedIndexChanged, AddressOf Controls_ValueChanged
                        AddHandler .TextChanged, AddressOf Controls_ValueChanged
                    End With
                ElseIf TypeOf objCtrl Is CheckBox Then
                    'CheckBox
                    AddHandler CType(objCtrl, Windows.Forms.CheckBox).CheckedChanged, AddressOf Controls_ValueChanged   '### 20170717 CHG

                ElseIf TypeOf objCtrl Is Windows.Forms.RadioButton Then
                    'RadioButton
                    AddHandler CType(objCtrl, RadioButton).CheckedChanged, AddressOf Controls_ValueChanged

                ElseIf TypeOf objCtrl Is DataGridView Then
                    '###20170523  ADD-START
                    'DataGridView
                    AddHandler CType(objCtrl, DataGridView).CellValueChanged, AddressOf Controls_ValueChanged
                    '###20170523  ADD-E N D

                ElseIf TypeOf objCtrl Is MaskedTextBox Then
                    'MaskedTextBox
                    AddHandler CType(objCtrl, MaskedTextBox).TextChanged, AddressOf Controls_ValueChanged

                ElseIf TypeOf objCtrl Is Windows.Forms.RichTextBox Then
                    'RichTextBox
                    AddHandler CType(objCtrl, Windows.Forms.RichTextBox).TextChanged, AddressOf Controls_ValueChanged

                ElseIf TypeOf objCtrl Is Windows.Forms.ListBox Then
                    'ListBox
                    AddHandler CType(objCtrl, Windows.Forms.ListBox).SelectedIndexChanged, AddressOf Controls_ValueChanged

                ElseIf TypeOf objCtrl Is Windows.Forms.NumericUpDown Then
                    'NumericUpDown
                    AddHandler CType(objCtrl, Windows.Forms.NumericUpDown).ValueChanged, AddressOf Controls_ValueChanged

                ElseIf TypeOf objCtrl Is Windows.Forms.DateTimePicker Then
                    '日付
                    AddHandler CType(objCtrl, Windows.Forms.DateTimePicker).ValueChanged, AddressOf Controls_ValueChanged

                ElseIf TypeOf objCtrl Is Windows.Forms.TabControl OrElse _
                            TypeOf objCtrl Is Windows.Forms.TabPage OrElse _
                            TypeOf objCtrl Is Windows.Forms.GroupBox OrElse _
                            TypeOf objCtrl Is Windows.Forms.Panel OrElse _
                            TypeOf objCtrl Is Windows.Forms.TableLayoutPanel OrElse _
                            TypeOf objCtrl Is Windows.Forms.FlowLayoutPanel OrElse _
                            TypeOf objCtrl Is Windows.Forms.SplitContainer OrElse _
                            TypeOf objCtrl Is Windows.Forms.UserControl Then

                    'コンテナはネストする
                    GP_ControlsAddHandler(objCtrl)
                End If
            End If
        Next

    End Sub

    '------------------------------------------------------------------------------
    '●編集項目ValueChanged
    '------------------------------------------------------------------------------
    Friend Sub Controls_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Only ever moves the flag from False to True, so repeated change events cost nothing.
        If g_swNotUpdate = False Then
            g_swNotUpdate = True
        End If

    End Sub

    '------------------------------------------------------------------------------
    '●フォームクローズイベント(FormClosing)
    '------------------------------------------------------------------------------
    Friend Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' The close is allowed by default; only a prompt answered with anything but Yes cancels
        ' it.
        e.Cancel = False

        '●未更新終了チェック
        If g_swNotUpdate = True _
            AndAlso g_swLockItem = False _
            AndAlso g_swFatalError = False Then

            ' Starts from the default text. For example, if NotUpdateMSG_Tmp holds X, this close
            ' shows X and the next one shows the default again.
            Dim strMSG As String = g_strNotUpdateMSG

            If g_strNotUpdateMSG_Tmp.Length <> 0 Then
                strMSG = g_strNotUpdateMSG_Tmp

                ' Cleared as soon as it is used, so it applies to one prompt only.
                g_strNotUpdateMSG_Tmp = String.Empty
            End If

            '### 20170704 CHG START
            If modPathFileControl.MessageBox2.DialogShow(g_objOwnerForm, strMSG, g_cnsProgTitle, _
                                                      MessageBoxButtons.YesNo, _
                                                      MessageBoxIcon.Information, _
                                                      MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then

                ' CheckDoubleClick treats Closing = True as blocked, so it must be reset here or
                ' the form would reject every click after the close is declined.
                g_objOmitDoubleClick.Closing = False

                ' Keeps the form open with the user's edits intact and NotUpdate still True, so
                ' the next close asks again.
                e.Cancel = True

            End If
            '### 20170704 CHG END

        End If

        ' Also clears the one-shot text when no prompt was shown, so it can never carry over to a
        ' later close.
        g_strNotUpdateMSG_Tmp = String.Empty

    End Sub

    '------------------------------------------------------------------------------
    '●[NotUpdate]プロパティロード
    '------------------------------------------------------------------------------
    Friend Property NotUpdate() As Boolean

        Get
            ' True when a hooked control has changed since the flag was last cleared.
            NotUpdate = g_swNotUpdate
        End Get

        Set(ByVal value As Boolean)
            ' Callers set False after saving, or after loading values programmatically, so that
            ' the close goes through without a prompt.
            g_swNotUpdate = value
        End Set

    End Property

    '### 20170707 ADD START
    '------------------------------------------------------------------------------
    '●[FatalError]プロパティロード
    '------------------------------------------------------------------------------
    Friend Property FatalError() As Boolean

        Get
            ' Lets callers check whether closing has been set to skip the prompt.
            FatalError = g_swFatalError
        End Get

        Set(ByVal value As Boolean)
            ' Setting True lets the form close without the prompt regardless of pending edits.
            g_swFatalError = value
        End Set

    End Property
    '### 20170707 ADD END

    '------------------------------------------------------------------------------
    '●[LockItem]プロパティロード
    '------------------------------------------------------------------------------
    Friend WriteOnly Property LockItem() As Boolean

        Set(ByVal value As Boolean)
            ' While True, closing skips the prompt.
            g_swLockItem = value
        End Set

    End Property

    '------------------------------------------------------------------------------
    '●[NotUpdateMSG]プロパティロード
    '------------------------------------------------------------------------------
    Friend WriteOnly Property NotUpdateMSG() As String

        Set(ByVal value As String)
            ' Replaces the default prompt text for all later closes.
            g_strNotUpdateMSG = value
        End Set

    End Property

    '------------------------------------------------------------------------------
    '●[NotUpdateMSG_Tmp]プロパティロード
    '------------------------------------------------------------------------------
    Friend WriteOnly Property NotUpdateMSG_Tmp() As String

        Set(ByVal value As String)
            ' Text for the next prompt only; Form_FormClosing clears it on every close.
            g_strNotUpdateMSG_Tmp = value
        End Set

    End Property

End Class
