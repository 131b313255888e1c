''' <summary>
''' 保存されたフォームの位置と大きさを、画面からはみ出さないように復元・保存する。
''' </summary>
Friend Module modAdjustLocationSize

    ''' <summary>矩形が画面の作業領域に収まるよう位置を詰める。</summary>
    Private Function FP_FitToScreen(ByVal rct As Rectangle) As Rectangle
        ' GetWorkingArea picks the screen holding the largest part of the rectangle, so on several
        ' monitors a window is fitted to its own screen.
        Dim rctScreen As Rectangle = Screen.GetWorkingArea(rct)
        ' The size is clamped first so that the position clamp below can always fit the whole
        ' rectangle.
        rct.Width = Math.Min(rct.Width, rctScreen.Width)
        rct.Height = Math.Min(rct.Height, rctScreen.Height)
        ' Example: work area 0 to 1920, width 800, X 1500 gives Min(1500, 1120) = 1120, then
        ' Max(0, 1120) = 1120.
        rct.X = Math.Max(rctScreen.Left, Math.Min(rct.X, rctScreen.Right - rct.Width))
        rct.Y = Math.Max(rctScreen.Top, Math.Min(rct.Y, rctScreen.Bottom - rct.Height))
        Return rct
    End Function

    ''' <summary>一覧画面の位置(ptMain,szMain)を基準にダイアログを置く。blnCenter：中央に置く</summary>
    Friend Sub GP_FormAdjustLocation1(ByVal frm As Form, ByVal ptMain As Point, ByVal blnCenter As Boolean, ByVal szMain As Size)
        Dim pt As Point = ptMain
        ' The halved size difference centers the form; a form larger than the main window gets a
        ' negative offset, which FP_FitToScreen then clamps.
        If blnCenter Then pt.Offset((szMain.Width - frm.Width) \ 2, (szMain.Height - frm.Height) \ 2)
        frm.Location = FP_FitToScreen(New Rectangle(pt, frm.Size)).Location
    End Sub

    ''' <summary>表示後の位置調節のみ(画面からはみ出した分を戻す)。</summary>
    Friend Sub GP_FormAdjustLocation3(ByVal frm As Form, ByVal ptMain As Point, ByVal szMain As Size)
        frm.Location = FP_FitToScreen(frm.Bounds).Location
    End Sub

    ''' <summary>メインフォーム：保存された位置と大きさ(既定値より小さくはしない)。</summary>
    Friend Sub GP_FormAdjustLocationSize1(ByVal frm As Form, ByVal ptSaved As Point, ByVal szSaved As Size, ByVal szDefault As Size)
        ' Saved sizes below half the default are raised to half; for example, default 800x600 and
        ' saved 300x500 give 400x500.
        Dim sz As New Size(Math.Max(szSaved.Width, szDefault.Width \ 2), Math.Max(szSaved.Height, szDefault.Height \ 2))
        ' Manual start position is needed for the Bounds set here to be kept when the form is
        ' shown.
        frm.StartPosition = FormStartPosition.Manual
        frm.Bounds = FP_FitToScreen(New Rectangle(ptSaved, sz))
    End Sub

    ''' <summary>子フォーム：保存位置が "0, 0"(未保存)ならオーナーか画面の中央に置く。</summary>
    Friend Sub GP_FormAdjustLocationSize2(ByVal frm As Form, ByVal objOwner As Form, ByVal ptSaved As Point,
                                          ByVal szSaved As Size, ByVal szDefault As Size)
        If ptSaved.IsEmpty Then
            Dim rctBase As Rectangle = If(objOwner Is Nothing, Screen.PrimaryScreen.WorkingArea, objOwner.Bounds)
            ' Example: owner at (100,100) sized 800x600 and saved size 400x300 give the point
            ' (300,250).
            ptSaved = New Point(rctBase.X + (rctBase.Width - szSaved.Width) \ 2, rctBase.Y + (rctBase.Height - szSaved.Height) \ 2)
        End If
        GP_FormAdjustLocationSize1(frm, ptSaved, szSaved, szDefault)
    End Sub

    ''' <summary>通常表示時の位置・大きさと表示状態を保存用変数に戻す。</summary>
    Friend Sub GP_FormSaveSettings1(ByVal frm As Form, ByRef ptLoc As Point, ByRef szSize As Size, ByRef intWindowState As Integer)
        ' While the form is minimized or maximized, RestoreBounds gives its normal-state
        ' rectangle, so the stored bounds are always the normal ones.
        Dim rct As Rectangle = If(frm.WindowState = FormWindowState.Normal, frm.Bounds, frm.RestoreBounds)
        ptLoc = rct.Location
        szSize = rct.Size
        ' A minimized window is stored as Normal, so the form never reopens minimized.
        intWindowState = If(frm.WindowState = FormWindowState.Maximized, CInt(FormWindowState.Maximized), CInt(FormWindowState.Normal))
    End Sub

End Module
