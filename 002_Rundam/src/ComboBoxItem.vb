''' <summary>
''' コンボボックス項目(表示文字列、値、元のXML要素)
''' </summary>
Public Class ComboBoxItem
    Private m_strText As String
    Private m_strValue As String
    ''' <summary>
    ''' Public so callers can reach the source element directly; the constructor sets all three
    ''' fields, and Text and Value only read them back.
    ''' </summary>
    Public m_xmlElm As Xml.XmlElement

    Public Sub New(ByVal strText As String, ByVal strValue As String, ByVal xmlElm As Xml.XmlElement)
        m_strText = strText
        m_strValue = strValue
        m_xmlElm = xmlElm
    End Sub

    Public ReadOnly Property Text() As String
        Get
            Return m_strText
        End Get
    End Property

    Public ReadOnly Property Value() As String
        Get
            Return m_strValue
        End Get
    End Property

    ''' <summary>
    ''' A ComboBox shows each item's ToString, so returning the text makes the list display Text
    ''' rather than the class name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return m_strText
    End Function
End Class
