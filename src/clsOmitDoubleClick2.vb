'******************************************************************************************
'* 【Omitダブルクリッククラス】
'*
'*  処理概要
'*
'*　フォームの開始に際してのダブルクリックを防止する。
'*
'* 1.Applicationのイドル状態にない場合（処理中、モーダレスフォーム表示中等）のダブルク
'*　 リックを防止する。
'* 2.ダブルクリック防止判定を行った後、再立上げられるまでの内部状態を保持しておく。
'*
'* 　（継承関係）
'* 　　　在りません。
'*
'*  (履歴)
'*      2015.04.02  VER1.0.0
'*      2017.04.xx  VER5.0.0
'*          ・Form
'******************************************************************************************
Friend Class clsOmitDoubleClick2

    '***************************************************************************************
    '*  変数定義
    '***************************************************************************************
    Private g_objOwnerForm As Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Records whether Application_Idle is attached, so that Load and FormClosed add and remove it
    ''' at most once each.
    ''' </summary>
    Private g_blnEnableAppIdle As Boolean = False       '2012.03.30  ADD
    ''' <summary>
    ''' The form sets this True through Shown after it appears. Until then, CheckDoubleClick reports
    ''' every call as blocked.
    ''' </summary>
    Private g_blnShown As Boolean = False

    '### 20170717 ADD START
    Private g_blnFirstShown As Boolean = True
    ''' <summary>
    ''' Busy latch. The first accepted CheckDoubleClick sets it and the next application idle clears
    ''' it, so a second click queued before the message loop goes idle is rejected.
    ''' </summary>
    Private g_blnOmitDoubleClick As Boolean = False
    ''' <summary>
    ''' Set by FormClosing. Load, Shown = True and the Closing setter clear it.
    ''' </summary>
    Private g_blnClosing As Boolean = False
    '### 20170717 ADD END

    '***************************************************************************************
    '*  メソッド定義
    '***************************************************************************************

    '------------------------------------------------------------------------------
    '●初期処理
    '------------------------------------------------------------------------------
    Friend Sub New(ByRef objOwner As Windows.Forms.Form, _
                   Optional ByVal blnUseClosing As Boolean = True, _
                   Optional ByRef blnEnabledClass As Boolean = False)

        ' Kept only to attach handlers to the form's events.
        g_objOwnerForm = objOwner

        '===========================================================================================================
        AddHandler g_objOwnerForm.Load, AddressOf Form_Load
        AddHandler g_objOwnerForm.FormClosed, AddressOf Form_FormClosed

        ' When blnUseClosing is False, closing never sets the flag, and it changes only through
        ' the property, Load or Shown.
        If blnUseClosing = True Then
            AddHandler g_objOwnerForm.FormClosing, AddressOf Form_FormClosing
        End If

        ' Application.Idle is a static event, so this handler keeps the object reachable until
        ' FormClosed removes it.
        AddHandler Application.Idle, AddressOf Application_Idle
        g_blnEnableAppIdle = True
        '===========================================================================================================

        g_blnFirstShown = True                                                                              ':### 20170817  ADD
        ' Passed ByRef, so the caller's variable reads True once construction finishes.
        blnEnabledClass = True

    End Sub

    '------------------------------------------------------------------------------
    '●Application Idle　発生時処理
    '------------------------------------------------------------------------------
    Private Sub Application_Idle(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Any idle moment releases the latch. For example, a click handler sets it, its work
        ' finishes, the loop goes idle, the latch clears, and the next click is accepted.
        If g_blnOmitDoubleClick = True Then
            g_blnOmitDoubleClick = False
        End If

    End Sub

    '------------------------------------------------------------------------------
    '●フォームの Load　時処理
    '------------------------------------------------------------------------------
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Re-attaches the idle handler when a form closed earlier is loaded again, since
        ' FormClosed detached it.
        If g_blnEnableAppIdle = False Then
            AddHandler Application.Idle, AddressOf Application_Idle
            g_blnEnableAppIdle = True
        End If

        ' Load resets the latch and the closing state for a fresh start.
        g_blnOmitDoubleClick = False
        ' Shown must be set True again after each load before clicks are accepted.
        g_blnShown = False                                                                                          ':ADD 20170717

        '### 20170707 ADD START
        g_blnClosing = False
        '### 20170707 ADD END

    End Sub

    '------------------------------------------------------------------------------
    '●フォーム終了時処理
    '------------------------------------------------------------------------------
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        ' Detaches so the closed form no longer reacts to idle events.
        If g_blnEnableAppIdle = True Then
            RemoveHandler Application.Idle, AddressOf Application_Idle
            g_blnEnableAppIdle = False
        End If

    End Sub

    '------------------------------------------------------------------------------
    '●フォームクローズ時処理
    '------------------------------------------------------------------------------
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' Clicks arriving while the form is closing are rejected from here on.
        g_blnClosing = True                                                                                 ':### 20170717  CHG

    End Sub
    '------------------------------------------------------------------------------
    '●ダブルクリックチェック
    '------------------------------------------------------------------------------
    Friend Function CheckDoubleClick(Optional ByVal blnOmitSet As Boolean = False) As Boolean               ':### 20170704  CHG

        ' True means the click must be ignored; False means it may proceed.
        CheckDoubleClick = False

        ' A click is blocked while the latch is held, before the form has been shown, or while it
        ' is closing.
        If g_blnOmitDoubleClick = True _
            OrElse g_blnShown = False _
            OrElse g_blnClosing = True _
            Then

            '### 20170704 ADD START
            CheckDoubleClick = True

        ElseIf blnOmitSet = False Then
            ' An accepted click takes the latch unless blnOmitSet is True. With the default, two
            ' calls in a row return False and then True until the next idle. With True, the check
            ' passes without taking the latch.
            g_blnOmitDoubleClick = True
            '### 20170704 ADD END

        End If


        '2018.10.xx Upd Start
        Debug.Print("class" & vbLf & _
                    "□CheckDobleClick: " & CheckDoubleClick & vbLf & _
                    "□g_blnOmitDoubleClick: " & g_blnOmitDoubleClick & vbLf & _
                    "□g_blnShown: " & g_blnShown & vbLf & _
                    "□g_blnClosing: " & g_blnClosing & vbLf)
        '2018.10.xx Upd End

    End Function

    '***************************************************************************************
    'プロパティ定義
    '***************************************************************************************

    '------------------------------------------------------------------------------
    '■[Shown]プロパティセット
    '------------------------------------------------------------------------------
    Friend Property Shown() As Boolean
        Get
            ' Reflects whether the form has declared itself shown since its last load.
            Shown = g_blnShown
        End Get
        Set(ByVal Value As Boolean)

            ' Setting False blocks clicks again but leaves Closing as it was.
            g_blnShown = Value

            ' Setting Shown True also clears Closing, so a form shown again after a cancelled
            ' close accepts clicks.
            If g_blnShown = True Then
                g_blnClosing = False
            End If

        End Set
    End Property

    '------------------------------------------------------------------------------
    '■[FirstShown]プロパティセット                                                   ':### 20170817  ADD
    '------------------------------------------------------------------------------
    Friend Property FirstShown() As Boolean
        Get
            ' Stored and returned only; nothing in this class reads it.
            Return g_blnFirstShown
        End Get
        Set(ByVal Value As Boolean)
            ' Initialized to True in the constructor and never changed here.
            g_blnFirstShown = Value
        End Set
    End Property


    '------------------------------------------------------------------------------
    '■[OmitDoubleClick]プロパティセット                                              ':### 20170704  ADD
    '------------------------------------------------------------------------------
    Friend Property OmitDoubleClick() As Boolean
        Get
            ' Reports whether the latch is currently held.
            Return g_blnOmitDoubleClick
        End Get
        Set(ByVal Value As Boolean)
            ' Lets callers take or release the latch directly, without waiting for an idle.
            g_blnOmitDoubleClick = Value
        End Set
    End Property

    '------------------------------------------------------------------------------
    '■[Closing]プロパティセット                                                      ':### 20170704  ADD
    '------------------------------------------------------------------------------
    Friend Property Closing() As Boolean
        Get
            ' True from FormClosing until a reset.
            Return g_blnClosing
        End Get
        Set(ByVal Value As Boolean)
            ' clsCheckNotUpdate3 writes False here when its close prompt is declined.
            g_blnClosing = Value
        End Set
    End Property


End Class
