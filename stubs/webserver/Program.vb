''' <summary>
''' メーカーのWebサーバーの代替（テスト及びローカル実行用のスタンドイン）。
''' Stand-in for the maker's web server, for tests and local runs: serves /api/apiCatalog.aspx
''' from Catalog.xml and /api/apiData.aspx from the goods in Goods.xml, on 127.0.0.1 only.
''' Usage: mono WebServer.exe [port]   (default port 8081)
''' </summary>
Module Program

    Private Const DEFAULT_PORT As Integer = 8081
    Private Const CATALOG_FILE As String = "Catalog.xml"
    Private Const GOODS_FILE As String = "Goods.xml"

    Private m_strBaseFolder As String = AppDomain.CurrentDomain.BaseDirectory

    Sub Main(ByVal args() As String)
        Dim nPort As Integer = DEFAULT_PORT
        If args.Length > 0 Then
            nPort = CInt(args(0))
        End If

        Dim strPrefix As String = "http://127.0.0.1:" & nPort & "/"
        Dim listener As New HttpListener()
        listener.Prefixes.Add(strPrefix)
        listener.Start()
        Console.WriteLine("WebServer stand-in listening on " & strPrefix)

        ' Ctrl+C や kill でプロセスごと終了する。
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                HandleRequest(ctx)
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.Message)
                ctx.Response.Abort()
            End Try
        Loop
    End Sub

    Private Sub HandleRequest(ByVal ctx As HttpListenerContext)
        Dim strRawUrl As String = ctx.Request.RawUrl
        Dim strPath As String = strRawUrl
        Dim strQuery As String = ""
        Dim nPos As Integer = strRawUrl.IndexOf("?"c)
        If nPos >= 0 Then
            strPath = strRawUrl.Substring(0, nPos)
            strQuery = strRawUrl.Substring(nPos + 1)
        End If

        Dim bytBody As Byte() = Nothing
        If ctx.Request.HttpMethod = "GET" Then
            If String.Compare(strPath, "/api/apiCatalog.aspx", True) = 0 Then
                bytBody = File.ReadAllBytes(Path.Combine(m_strBaseFolder, CATALOG_FILE))
            ElseIf String.Compare(strPath, "/api/apiData.aspx", True) = 0 Then
                bytBody = MakeGoodsData(GetQueryValue(strQuery, "f"), GetQueryValue(strQuery, "c1"), GetQueryValue(strQuery, "c2"))
            End If
        End If

        Console.WriteLine(ctx.Request.HttpMethod & " " & strRawUrl & " -> " & If(bytBody Is Nothing, "404", "200"))
        If bytBody Is Nothing Then
            ctx.Response.StatusCode = 404
        Else
            ctx.Response.ContentType = "text/xml; charset=utf-8"
            ctx.Response.ContentLength64 = bytBody.Length
            ctx.Response.OutputStream.Write(bytBody, 0, bytBody.Length)
        End If
        ctx.Response.Close()
    End Sub

    ''' <summary>
    ''' クエリー文字列から値を取り出す（UTF-8でデコード）。無ければ空文字。
    ''' </summary>
    Private Function GetQueryValue(ByVal strQuery As String, ByVal strKey As String) As String
        Dim strPair As String
        For Each strPair In strQuery.Split("&"c)
            Dim nPos As Integer = strPair.IndexOf("="c)
            If nPos > 0 AndAlso Uri.UnescapeDataString(strPair.Substring(0, nPos)) = strKey Then
                Return Uri.UnescapeDataString(strPair.Substring(nPos + 1))
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Goods.xml から、メインカテゴリ・カテゴリ1・（指定時は）カテゴリ2 が一致する商品を DOC 要素に集めて返す。
    ''' </summary>
    Private Function MakeGoodsData(ByVal strMain As String, ByVal strCategory1 As String, ByVal strCategory2 As String) As Byte()
        Dim xmlDocGoods As New Xml.XmlDocument()
        xmlDocGoods.XmlResolver = Nothing
        xmlDocGoods.Load(Path.Combine(m_strBaseFolder, GOODS_FILE))

        Dim xmlDocAns As New Xml.XmlDocument()
        xmlDocAns.AppendChild(xmlDocAns.CreateXmlDeclaration("1.0", "UTF-8", Nothing))
        Dim xmlElmRoot As Xml.XmlElement = xmlDocAns.CreateElement("DOC")
        xmlDocAns.AppendChild(xmlElmRoot)

        Dim xmlNode As Xml.XmlNode
        For Each xmlNode In xmlDocGoods.DocumentElement.ChildNodes
            Dim xmlElm As Xml.XmlElement = TryCast(xmlNode, Xml.XmlElement)
            If xmlElm Is Nothing Then
                Continue For
            End If
            If xmlElm.GetAttribute("MainCategory") = strMain AndAlso xmlElm.GetAttribute("Category1") = strCategory1 _
                AndAlso (strCategory2 = "" OrElse xmlElm.GetAttribute("Category2") = strCategory2) Then
                xmlElmRoot.AppendChild(xmlDocAns.ImportNode(xmlElm, True))
            End If
        Next

        Dim ms As New MemoryStream()
        Dim settings As New Xml.XmlWriterSettings()
        settings.Encoding = New UTF8Encoding(False)
        settings.Indent = True
        Using writer As Xml.XmlWriter = Xml.XmlWriter.Create(ms, settings)
            xmlDocAns.Save(writer)
        End Using
        Return ms.ToArray()
    End Function

End Module
