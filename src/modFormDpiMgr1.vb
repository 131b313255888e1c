''' <summary>
''' 画面のDPIに合わせてフォームの大きさを調整する(96dpi を 1.0 とする)。
''' </summary>
Friend Module modFormDpiMgr1

    ''' <summary>96dpi に対する倍率(GP_AdjustFormSizeByDpi3 で設定)</summary>
    Friend g_sngMagnifyingPowerX As Single = 1.0!

    Private Function FP_GetMagnifyingPower(ByVal frm As Form) As Single
        Using g As Graphics = frm.CreateGraphics()
            ' Only the horizontal DPI is used; for example, 144 dpi gives 1.5.
            Return g.DpiX / 96.0!
        End Using
    End Function

    ''' <summary>固定サイズのダイアログ：フォーム・コントロール・フォントを拡大縮小する。</summary>
    Friend Sub GP_AdjustFormSizeByDpi(ByVal frm As Form)
        Dim sngPower As Single = FP_GetMagnifyingPower(frm)
        ' At exactly 96 dpi nothing is scaled.
        If sngPower <> 1.0! Then frm.Scale(New SizeF(sngPower, sngPower))
    End Sub

    ''' <summary>サイズ変更可能な一覧フォーム：倍率を記録して拡大縮小する(縮小も行う)。</summary>
    Friend Sub GP_AdjustFormSizeByDpi3(ByVal frm As Form)
        ' The factor is stored before scaling, so other code can read it from
        ' g_sngMagnifyingPowerX.
        g_sngMagnifyingPowerX = FP_GetMagnifyingPower(frm)
        GP_AdjustFormSizeByDpi(frm)
    End Sub

End Module
