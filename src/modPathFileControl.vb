' Provides shared helpers for showing paths in fixed-width boxes, plus style constants and a
' single MessageBox2 instance. FP_GetLengthShowable measures how many "a" characters fit a
' TextBox, and that count serves as the half-width budget. FP_GetDispPathName shortens a path to
' that budget, measuring with FP_GetByteLength. The other helpers split a path into name, folder
' and extension.
Option Strict On
Option Explicit On
Friend Module modPathFileControl

    ' 規定値
    Friend Const g_cnsStdFontName As String = "ＭＳ ゴシック"
    Friend Const g_cnsStdFontNameP As String = "ＭＳ Ｐゴシック"
    Friend Const g_cnsFontSize900 As Single = 9.0 '! フォントサイズの既定値を再定義
    Friend Const g_cnsFontSize975 As Single = 9.75
    ''' <summary>
    ''' Kept as a String for concatenation; Split needs it as a Char, hence CChar.
    ''' </summary>
    Private ReadOnly g_cnsYen As String = System.IO.Path.DirectorySeparatorChar
    Friend g_objReadOnlyForeColor As System.Drawing.Color = System.Drawing.Color.Blue
    Friend g_objReadOnlyBackColor As System.Drawing.Color = System.Drawing.Color.White
    ''' <summary>
    ''' A single instance shared by every caller in the assembly.
    ''' </summary>
    Friend MessageBox2 As New clsMessageBox2R

    ''' <summary>
    ''' Keeps the root and drops leading folders one at a time until the result fits. For
    ''' "C:\aa\bb\c.txt" with budget 12, it tries "C:\...\aa\bb\c.txt" (18), then "C:\...\bb\c.txt"
    ''' (15), then "C:\...\c.txt" (12) and stops.
    ''' </summary>
    Friend Function FP_GetDispPathName(ByVal strPathName As String, ByVal intDispPathNameSize As Integer) As String
        '! パス名の表示
        ' strPathName : フルパス名
        ' intDispPathNameSize : 表示するサイズ
        ' 戻値        : 表示するフルパス名
        Dim strAry() As String
        Dim strDispPathName, strRoot As String
        Dim blnUNC As Boolean
        Dim I, J As Integer
        If FP_GetByteLength(strPathName) <= intDispPathNameSize Then '! intDispPathNameSizeへ
            FP_GetDispPathName = strPathName '! 更に短ければ全部表示
            Exit Function
        End If
        ' For "\\server\share\x", the leading pair is stripped before splitting, so the root
        ' becomes "\\server\" and the loop starts at "share".
        If strPathName.StartsWith(g_cnsYen & g_cnsYen) Then
            blnUNC = True
            strAry = strPathName.Substring(2).Split(CChar(g_cnsYen))
        Else
            blnUNC = False
            strAry = strPathName.Split(CChar(g_cnsYen))
        End If
        If blnUNC Then
            strRoot = g_cnsYen & g_cnsYen & strAry(0) & g_cnsYen '! UNCからルート迄
        Else
            strRoot = strAry(0) & g_cnsYen
        End If
        FP_GetDispPathName = strPathName
        ' A path without separators has upper bound 0, so the loop does not run and the path is
        ' returned as is; if no candidate fits, the last one, the bare file name after "...\", is
        ' returned anyway.
        For I = 1 To strAry.GetUpperBound(0)
            strDispPathName = strAry(I) 'ファイル名取得
            For J = I + 1 To strAry.GetUpperBound(0)
                strDispPathName = strDispPathName & g_cnsYen & strAry(J) '! ディレクトリを順次追加
            Next J
            ' The marker is written with a literal backslash rather than g_cnsYen.
            FP_GetDispPathName = strRoot & "...\" & strDispPathName
            If FP_GetByteLength(FP_GetDispPathName) <= intDispPathNameSize Then Exit For

        Next I

    End Function
    '--------------------
    '-- バイト長の取得 --
    '--------------------
    Friend Function FP_GetByteLength(ByVal strTEXT As String) As Integer
        '! バイト長の取得
        ' strTEXT   : 対象文字列
        ' 戻値      : バイト長(半角単位)
        Dim I As Integer
        Dim intAsc As Integer
        I = 0
        FP_GetByteLength = 0
        ' Asc uses the system ANSI code page; codes 0 to 255 count as 1 unit, and any other code,
        ' negative double-byte values included, counts as 2. For example, "C:あ" measures 4.
        Do While I < strTEXT.Length
            intAsc = Asc(strTEXT.Substring(I, 1))
            If intAsc >= 0 AndAlso intAsc <= 255 Then '! 半角文字
                FP_GetByteLength = FP_GetByteLength + 1
            Else '! 全角文字
                FP_GetByteLength = FP_GetByteLength + 2
            End If
            I = I + 1
        Loop
    End Function

    '----------------------------------------------------
    '-- ファイル名の取得(ディレクトリ部除去) -----------
    '-- ただし、WEBリソース名 も対象 -------------------
    '----------------------------------------------------
    Friend Function FP_GetFileName(ByVal strFileName As String) As String
        '! ファイル名の分離(ディレクトリ部の除去)
        ' 入力String=フルパス.
        ' 戻値
        ' ディレクトリ部を除去した際のファイル名
        Dim pos As Integer
        Dim strFullPath As String

        If strFileName.Length = 0 Then
            FP_GetFileName = String.Empty
        Else

            ' The upper-case copy is used only to test the scheme case-insensitively; the result
            ' is cut from the original string.
            strFullPath = strFileName.ToUpper
            If strFullPath.StartsWith("HTTP://") OrElse strFullPath.StartsWith("HTTPS://") OrElse strFullPath.StartsWith("FTP://") OrElse strFullPath.StartsWith("FTPS://") Then
                pos = InStrRev(strFileName, "/")
                If pos >= 1 Then
                    FP_GetFileName = strFileName.Substring(pos)
                Else
                    FP_GetFileName = strFileName
                End If
            Else
                Try
                    ' Any path FileInfo rejects falls back to the input unchanged.
                    FP_GetFileName = (New System.IO.FileInfo(strFileName)).Name
                Catch ex As Exception
                    FP_GetFileName = strFileName
                End Try
            End If
        End If
    End Function
    '-------------------------
    '-- ファイル名の変換 --
    '-------------------------
    Friend Function FP_GetPathName(ByVal strFileName As String) As String
        '! ディレクトリ名の抽出
        ' strFileName   : フルパス
        ' 戻値          : ディレクトリのみ
        Dim objFN As System.IO.FileInfo
        If strFileName.Length = 0 Then
            FP_GetPathName = String.Empty
        Else
            ' No Try here, so a path FileInfo rejects throws to the caller; a relative name is
            ' resolved against the current directory.
            objFN = New System.IO.FileInfo(strFileName)
            FP_GetPathName = objFN.DirectoryName
        End If
    End Function

    '-------------------------------
    '-- 拡張子ファイル名の変換 --
    '-------------------------------
    Friend Function FP_GetFileExtension(ByVal strFileName As String) As String
        '! 拡張子名の抽出
        ' strFileName   : フルパス
        ' 戻値          : 拡張子のみ
        Dim objFN As System.IO.FileInfo
        If strFileName.Length = 0 Then
            FP_GetFileExtension = String.Empty
        Else
            objFN = New System.IO.FileInfo(strFileName)
            ' Includes the leading dot and is empty when the name has none.
            FP_GetFileExtension = objFN.Extension
        End If
    End Function
    '---------------------------------------------
    '-- テキストボックスで表示できる文字数を取得 --
    '---------------------------------------------
    Friend Function FP_GetLengthShowable(ByVal objTextBox As TextBox) As Integer
        '! テキストボックス表示文字数取得
        ' objTextBox   : テキストボックスオブジェクト
        ' 戻値         : 表示文字数
        Dim WORKSTR As New String("a"c, 5000)
        Dim W As Integer = 0
        With objTextBox
            Dim wWidth As Integer = .Width
            .Text = WORKSTR
            While W <= .TextLength
                If .GetPositionFromCharIndex(W).X >= wWidth Then
                    W -= 1
                    Exit While
                End If
                W += 1
            End While
            .Text = String.Empty
        End With
        Return W
    End Function
    '--------------------------------------------------------------
    '-- データグリッドビューで表示できる文字数を取得 
    '--------------------------------------------------------------
    Friend Function FP_GetLengthShowableDGV(ByVal objDGV As DataGridView) As Integer
        '! データグリッドビュー表示文字数取得
        '  ※　データグリッドビューの１列目でテストします
        ' objDGV   : データグリッドビューオブジェクト
        ' 戻値         : 表示文字数


        Dim wintWidth As Integer
        Dim testFont As Font
        Dim wTexBox As TextBox
        Dim wWindth As Integer
        wintWidth = objDGV.Columns(0).Width
        ' Six pixels are taken off the first column's width to leave room for cell padding, and a
        ' temporary TextBox with the column's inherited font is measured and then disposed.
        wintWidth -= 6
        testFont = objDGV.Columns(0).InheritedStyle.Font
        wTexBox = New TextBox With {.Font = testFont, .Width = wintWidth}
        wWindth = FP_GetLengthShowable(wTexBox)
        wTexBox.Dispose()
        Return wWindth
    End Function
End Module
