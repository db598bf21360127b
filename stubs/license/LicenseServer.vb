' Stand-in for the maker's licence server, which issues the upgrade password that
' SystemConst.CorrectPassword asks for. It is not the real server and issues no real password: it
' always refuses, answering a new random value each time that ends in a NUL character, so no text
' typed into the upgrade prompt (nor an empty answer) can ever match it.
' Compiled into Rundam through a <Compile Include> link in 002_Rundam/src/Rundam.vbproj.

''' <summary>
''' ライセンスサーバーの代替(常に拒否する)
''' </summary>
Friend Class LicenseServer
    ''' <summary>
    ''' 発行パスワードの問い合わせ
    ''' </summary>
    ''' <returns>入力と一致し得ない毎回異なる値</returns>
    Public Shared Function RequestPassword() As String
        Return Guid.NewGuid.ToString("N") & vbNullChar
    End Function
End Class
