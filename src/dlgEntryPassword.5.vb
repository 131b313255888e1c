' Adds to the Windows form a private structure pairing a registration category with a genre
' number, plus two unused integer fields.
Partial Friend Class dlgEntryPassword
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' As a Structure, assigning it copies all four integers, so changing a copy leaves the
    ''' original unchanged.
    ''' </summary>
    Private Structure g_typIdxJenre
        ''' <summary>登録区別（定数 CONST_TOUROKUKBNをセットする）</summary>
        Public TourokuKbn As Integer
        ''' <summary>ジャンルＮｏ</summary>
        Public JenreNo As Integer
        ''' <summary>未使用</summary>
        Public FlgMain As Integer
        ''' <summary>未使用</summary>
        Public UpdTourokuKbn As Integer
    End Structure

End Class
