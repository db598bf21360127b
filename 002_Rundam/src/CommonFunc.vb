''' <summary>
''' 共通関数
''' </summary>
Friend Class CommonFunc
    ''' <summary>
    ''' 色を16進文字列(RRGGBB)に変換
    ''' </summary>
    Public Shared Function ColorToHex(ByVal color As Color) As String
        ' Alpha is dropped, so passing the result to HexToColor always gives an opaque color.
        Return ColorToHex(color.R, color.G, color.B)
    End Function

    ''' <summary>
    ''' RGB値を16進文字列(RRGGBB)に変換
    ''' </summary>
    Public Shared Function ColorToHex(ByVal nRed As Integer, ByVal nGreen As Integer, ByVal nBlue As Integer) As String
        ' X2 writes two uppercase digits, so (255, 8, 0) gives "FF0800"; only channels from 0 to
        ' 255 keep the six-character layout.
        Return nRed.ToString("X2") & nGreen.ToString("X2") & nBlue.ToString("X2")
    End Function

    ''' <summary>
    ''' 16進文字列(RRGGBB)を色に変換
    ''' </summary>
    Public Shared Function HexToColor(ByVal strHex As String) As Color
        ' Reads characters 0-1, 2-3 and 4-5 as red, green and blue; a string shorter than six
        ' characters makes Substring throw, and alpha is always 255.
        Return Color.FromArgb(255, Convert.ToInt32(strHex.Substring(0, 2), 16), Convert.ToInt32(strHex.Substring(2, 2), 16), Convert.ToInt32(strHex.Substring(4, 2), 16))
    End Function
End Class
