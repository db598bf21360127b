<TestFixture>
Public Class StartTests
    Inherits RundamTestBase

    <Test>
    Public Sub StartOnEmptyFolder_ShowsSettingsAndIcon_AndWritesDefaultColoursOnExit()
        Assert.That(m_frmBase.frmRundam.Visible, [Is].True)
        Assert.That(m_frmBase.frmIcon.Visible, [Is].True)
        m_frmBase.Close()
        Dim xmlDoc As XmlDocument = LoadColorFile()
        Assert.That(xmlDoc.DocumentElement.ChildNodes.Count, [Is].EqualTo(10))
        Assert.That(CType(xmlDoc.DocumentElement.ChildNodes(2), XmlElement).GetAttribute("Head"), [Is].EqualTo("C9ECF8"))
    End Sub
End Class
