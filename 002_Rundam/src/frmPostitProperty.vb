Imports System.IO

Imports Rundam.PostitFunc

Public Class frmPostitProperty
	Dim m_xmlDocPostit As Xml.XmlDocument= Nothing
	Dim m_xmlElm As Xml.XmlElement= Nothing
	''' <summary>
	''' Must be set before the form loads, because Load reads both the element and its owner
	''' document; assigning Nothing throws here when OwnerDocument is read.
	''' </summary>
	Public WriteOnly Property xmlElmThis As Xml.XmlElement
		Set(value As Xml.XmlElement)
			m_xmlElm = value
			m_xmlDocPostit = m_xmlElm.OwnerDocument
		End Set
	End Property

	''' <summary>
	''' Fills the dialog from the element: an image path for the link box, then five category combo
	''' boxes.
	''' </summary>
	Private Sub frmPostitProperty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim xmlElmRoot As Xml.XmlElement
		Dim xmlElm As Xml.XmlElement
		Dim strAppPath As String
		Dim strImgPath As String
		Dim strGUID As String
		Dim strImgFilePath As String
		Dim strCategory As String

		xmlElmRoot = m_xmlDocPostit.DocumentElement
		xmlElm = m_xmlElm

		strAppPath = SystemConst.GetAppPath()
		strImgPath = strAppPath & "\img"
		strGUID = xmlElm.GetAttribute("GUID")
		' The image is named after the element's GUID attribute, so GUID "abc" gives the app path
		' followed by "\img\abc.gif".
		strImgFilePath = strImgPath & "\" & strGUID & ".gif"
		txbLink.Text = ""
		' The link box stays empty unless that file exists.
		If File.Exists(strImgFilePath) Then
			txbLink.Text = strImgFilePath
		End If

		strCategory = xmlElm.GetAttribute("Atr1")
		' Each box gets the root element and the matching stored attribute, Atr1 to Atr5 in order.
		MakePostitCategory(cbxCategory1, xmlElmRoot, strCategory)
		strCategory = xmlElm.GetAttribute("Atr2")
		MakePostitCategory(cbxCategory2, xmlElmRoot, strCategory)
		strCategory = xmlElm.GetAttribute("Atr3")
		MakePostitCategory(cbxCategory3, xmlElmRoot, strCategory)
		strCategory = xmlElm.GetAttribute("Atr4")
		MakePostitCategory(cbxCategory4, xmlElmRoot, strCategory)
		strCategory = xmlElm.GetAttribute("Atr5")
		MakePostitCategory(cbxCategory5, xmlElmRoot, strCategory)
	End Sub

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		' The caller can test for OK; this handler writes nothing back to the element.
		Me.DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub

End Class
