''' <summary>
''' ランチャーアイコンのプロパティ。OKで名前をアイテムのXML要素(Tag)に書き込む
''' </summary>
Public Class frmLauncherProperty
    ''' <summary>
    ''' The caller sets this through lvItemThis before showing the form; btnOK_Click reads its Tag.
    ''' </summary>
    Dim m_lvItemThis As ListViewItem = Nothing

    ''' <summary>
    ''' 対象のランチャーアイテム(TagがXML要素)
    ''' </summary>
    Public Property lvItemThis() As ListViewItem
        Get
            Return m_lvItemThis
        End Get
        Set(ByVal value As ListViewItem)
            m_lvItemThis = value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' ラベル編集と同じく、空の名前は変更しない
        If txbName.Text.Length = 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Return
        End If

        ' Tag must hold an XmlElement that already has a Name attribute, or the cast or the Value
        ' assignment throws.
        Dim xmlElmLauncherItem As Xml.XmlElement = CType(m_lvItemThis.Tag, Xml.XmlElement)
        ' Writes into the element itself, so its owning document sees the new name; the
        ' ListViewItem's Text is not changed here.
        xmlElmLauncherItem.Attributes("Name").Value = txbName.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
