''' <summary>
''' XML関連の共通関数等
''' </summary>
Friend Class XmlFunc
    ''' <summary>
    ''' XMLドキュメントにxmlDeclartionとDOMの追加
    ''' </summary>
    ''' <returns>DOM</returns>
    Public Shared Function NewXml(ByVal xmlDoc As Xml.XmlDocument) As Xml.XmlElement

        ' Expects an empty document, because the declaration must be its first node and a second
        ' root element could not be appended.
        Dim xmlDecl As Xml.XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "UTF-8", Nothing)
        xmlDoc.AppendChild(xmlDecl)

        Dim xmlDoms As Xml.XmlElement = xmlDoc.CreateElement("DOC")
        xmlDoc.AppendChild(xmlDoms)

        Return xmlDoms

    End Function
End Class
