''' <summary>
''' Converts strings to Base64 through their UTF-8 bytes and back, using one encoding object set up
''' by the constructor.
''' </summary>
Friend Class clsBase64_UTF8

    Private enc As System.Text.Encoding

    Friend Sub New()
        enc = System.Text.Encoding.GetEncoding("UTF-8")
    End Sub

    Friend Function Encode(ByVal str As String) As String
        Return Convert.ToBase64String(enc.GetBytes(str))
    End Function

    Friend Function Decode(ByVal str As String) As String
        ' Input that is not valid Base64 makes Convert.FromBase64String throw a FormatException.
        Return enc.GetString(Convert.FromBase64String(str))
    End Function

End Class
