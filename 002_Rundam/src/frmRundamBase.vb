' Acts as a hidden owner form that ties the launcher window, the icon window and every note window
' together. On load it registers a system-wide Ctrl+Alt hotkey, creates the launcher and icon
' windows, then loads the note file and the colour file from the application folder, building a
' fresh document when a file is missing. Each note is an element under the note document's root
' and is paired with a frmPostit window through the window's xmlElm and the m_listFrmPostit list.
' SavePostit copies window state back into those elements and writes both files. On closing the
' form saves settings and notes, then releases the hotkey.
Imports System.Xml

Public Class frmRundamBase

    ' ホットキー用Win32API
    Private Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As System.Windows.Forms.Keys) As Integer
    Private Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
    ''' <summary>
    ''' GlobalAddAtom returns a Short atom that serves as the hotkey id, so the same value is passed
    ''' to RegisterHotKey, UnregisterHotKey and GlobalDeleteAtom.
    ''' </summary>
    Private Declare Function GlobalAddAtom Lib "kernel32" Alias "GlobalAddAtomA" (ByVal lpString As String) As Short
    Private Declare Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As Short) As Short
    ''' <summary>
    ''' Modifier flags are combined with Or for RegisterHotKey; only ALT and CONTROL are used at
    ''' load, so the hotkey is always Ctrl+Alt plus the stored key.
    ''' </summary>
    Private Const MOD_ALT As Integer = &H1
    Private Const MOD_CONTROL As Integer = &H2
    Private Const MOD_SHIFT As Integer = &H4
    Private Const MOD_WIN As Integer = &H8
    ''' <summary>
    ''' Windows posts WM_HOTKEY to the handle that registered the hotkey, which is this hidden form,
    ''' and WndProc picks it up.
    ''' </summary>
    Private Const WM_HOTKEY As Integer = &H312
    ''' <summary>
    ''' Set once in Load from the atom and used again on closing to unregister the hotkey and delete
    ''' the atom.
    ''' </summary>
    Private m_hotkeyID As Short     'ホットキーID

    ''' <summary>
    ''' The default grade only holds until Load replaces it with SystemConst.SystemGrade.
    ''' </summary>
    Dim m_nGrade As Integer = SystemConst.GRADE_STANDARD
    ''' <summary>
    ''' Nothing until init runs. After that, each child of its root is one note element carrying
    ''' GUID, geometry, colours, Atr1 to Atr5 categories and display flags.
    ''' </summary>
    Dim m_xmlDocPostit As XmlDocument = Nothing
    ''' <summary>
    ''' Nothing until init runs. It is addressed purely by child position: seven PostitColor
    ''' elements first, then three OutlineColor elements. PostitDefineDefault and SavePostit rely on
    ''' that order.
    ''' </summary>
    Dim m_xmlDocPostitColor As XmlDocument = Nothing
    ''' <summary>
    ''' Holds only the note windows currently open. Each entry's xmlElm is a child of
    ''' m_xmlDocPostit's root, and DeletePostit removes a note from both places together.
    ''' </summary>
    Dim m_listFrmPostit As New List(Of frmPostit)

    Public Property Grade() As Integer
        Get
            Return m_nGrade
        End Get
        Set(ByVal value As Integer)
            m_nGrade = value
        End Set
    End Property
    Dim m_frmIcon As frmRundamIcon
    Public ReadOnly Property frmIcon() As frmRundamIcon
        Get
            Return m_frmIcon
        End Get
    End Property
    Dim m_frmRundam As frmRundam
    Public ReadOnly Property frmRundam() As frmRundam
        Get
            Return m_frmRundam
        End Get
    End Property
    Public ReadOnly Property xmlDocPostit() As XmlDocument
        Get
            Return m_xmlDocPostit
        End Get
    End Property
    Public ReadOnly Property xmlDocPostitColor() As XmlDocument
        Get
            Return m_xmlDocPostitColor
        End Get
    End Property
    ''' <summary>
    ''' Returns the live list itself, so anything a caller adds or removes changes which windows
    ''' SavePostit and DeletePostit see.
    ''' </summary>
    Public ReadOnly Property listFrmPostit() As List(Of frmPostit)
        Get
            Return m_listFrmPostit
        End Get
    End Property


    ' メッセージハンドラをオーバーライド
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Default processing runs first for every message, WM_HOTKEY included, before the hotkey
        ' handling below.
        MyBase.WndProc(m)


        If m.Msg = WM_HOTKEY Then
            HotKeyProc()
        End If
    End Sub

    ''' <summary>
    ''' Flips the hide-notes checkbox on every press. When the document holds no notes at all, it
    ''' also shows the launcher and forces the box back to unchecked. Example: with zero notes and
    ''' the box unchecked, the flip sets it to True, and the block below sets it back to False and
    ''' shows the launcher.
    ''' </summary>
    Private Sub HotKeyProc()
        If m_frmRundam.ckbxHidePostit.Checked = True Then
            m_frmRundam.ckbxHidePostit.Checked = False
        Else
            m_frmRundam.ckbxHidePostit.Checked = True
        End If

        Dim root As XmlElement
        root = m_xmlDocPostit.DocumentElement
        ' The count covers every note element in the document, not just the ones shown for the
        ' current category.
        If root.ChildNodes.Count = 0 Then
            m_frmRundam.Show()
            If m_frmRundam.ckbxHidePostit.Checked = True Then
                m_frmRundam.ckbxHidePostit.Checked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Settings are read from the launcher's controls, so the launcher must still exist here. Notes
    ''' are saved after the settings, and the hotkey is released last.
    ''' </summary>
    Private Sub frmRundamBase_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '設定値の保存

        My.Settings.HotKey = Asc(m_frmRundam.cmbxHotKey.Items(m_frmRundam.cmbxHotKey.SelectedIndex).ToString)

        ' SelectedIndex -1 means nothing is selected. The empty string stored then reaches
        ' InitPostit at the next start.
        If m_frmRundam.cmbxCategoryPostit.SelectedIndex > -1 Then
            My.Settings.Postit_Category = m_frmRundam.cmbxCategoryPostit.Items(m_frmRundam.cmbxCategoryPostit.SelectedIndex)
        Else
            My.Settings.Postit_Category = ""
        End If

        ' An empty font box falls back to this form's font name, and an empty size box falls back
        ' to 10.
        If m_frmRundam.txbPIFont.Text.Length = 0 Then
            My.Settings.Postit_Font = Me.Font.Name
        Else
            My.Settings.Postit_Font = m_frmRundam.txbPIFont.Text
        End If

        If m_frmRundam.txbPIFontSize.Text.Length = 0 Then
            My.Settings.Postit_FontSize = 10
        Else
            My.Settings.Postit_FontSize = m_frmRundam.txbPIFontSize.Text
        End If

        My.Settings.Postit_GEditProgram = m_frmRundam.txbPIGraphicEditProgram.Text

        My.Settings.Launcher_Calc = m_frmRundam.ckbxCalc.Checked
        My.Settings.Launcher_Dos = m_frmRundam.ckbxDos.Checked
        My.Settings.Launcher_NotePad = m_frmRundam.ckbxNotePad.Checked
        My.Settings.Launcher_Paint = m_frmRundam.ckbxPaint.Checked

        ' The launcher's bounds and the icon's position are written to settings.
        With m_frmRundam
            My.Settings.Window_Left = .Left
            My.Settings.Window_Top = .Top
            My.Settings.Window_Height = .Height
            My.Settings.Window_Width = .Width
        End With
        My.Settings.Icon_Left = m_frmIcon.Left
        My.Settings.Icon_Top = m_frmIcon.Top

        My.Settings.Save()


        ' Writes both XML files before the hotkey id and its atom are released.
        SavePostit()
        UnregisterHotKey(Me.Handle, m_hotkeyID)
        GlobalDeleteAtom(m_hotkeyID)
    End Sub

    Private Sub frmRundamBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The atom name includes this form's hash code, which gives each form instance its own
        ' atom. The atom's value becomes the hotkey id.
        m_hotkeyID = GlobalAddAtom("GlobalHotKey " & Me.GetHashCode.ToString)
        RegisterHotKey(Me.Handle, m_hotkeyID, MOD_ALT Or MOD_CONTROL, My.Settings.HotKey)
        m_nGrade = SystemConst.SystemGrade

        'ランチャウィンドウ作成
        m_frmRundam = New frmRundam()
        ' The launcher must exist before init, because init writes to its colour controls and
        ' InitPostit fills its category box.
        m_frmRundam.Show(Me)
        ' Runs before the icon window exists, so any note windows are created first.
        init()

        'アイコンウィンドウ作成
        m_frmIcon = New frmRundamIcon()
        ' The icon window is handed the launcher reference before it is shown.
        m_frmIcon.frmRundam = m_frmRundam
        m_frmIcon.Show(Me)
    End Sub

    Private Sub frmRundamBase_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The base form hides itself as soon as it first appears but stays the owner of the
        ' launcher, icon and note windows.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Each document is loaded only while its field is Nothing, so a second call reloads neither
    ''' file and creates no duplicate note windows.
    ''' </summary>
    Public Sub init()
        Dim strAppPath As String = SystemConst.GetAppPath


        '付箋色設定ファイルロード
        If m_xmlDocPostitColor Is Nothing Then
            Dim i As Integer
            Dim root As XmlElement
            Dim xmlElm As XmlElement
            Dim xmlAttr As XmlAttribute
            Dim strPCFile As String = strAppPath + SystemConst.POSTIT_COLOR_FILE

            m_xmlDocPostitColor = New XmlDocument

            If IO.File.Exists(strPCFile) Then
                m_xmlDocPostitColor.Load(strPCFile)
            Else
                ' When the colour file is missing, placeholder elements are built and
                ' PostitDefineDefault then fills in their real values.
                root = XmlFunc.NewXml(m_xmlDocPostitColor)

                ' 0 To 6 makes seven PostitColor elements, and the 0 To 2 loop below adds three
                ' OutlineColor elements. That gives ten children, indices 0 to 9, exactly what
                ' PostitDefineDefault indexes.
                For i = 0 To 6
                    xmlElm = m_xmlDocPostitColor.CreateElement("PostitColor")

                    xmlAttr = m_xmlDocPostitColor.CreateAttribute("Head")
                    xmlAttr.Value = "000000"
                    xmlElm.Attributes.Append(xmlAttr)

                    xmlAttr = m_xmlDocPostitColor.CreateAttribute("Body")
                    xmlAttr.Value = "000000"
                    xmlElm.Attributes.Append(xmlAttr)

                    xmlAttr = m_xmlDocPostitColor.CreateAttribute("Font")
                    xmlAttr.Value = "000000"
                    xmlElm.Attributes.Append(xmlAttr)

                    root.AppendChild(xmlElm)
                Next

                For i = 0 To 2
                    xmlElm = m_xmlDocPostitColor.CreateElement("OutlineColor")

                    xmlAttr = m_xmlDocPostitColor.CreateAttribute("Value")
                    xmlAttr.Value = "000000"
                    xmlElm.Attributes.Append(xmlAttr)

                    root.AppendChild(xmlElm)
                Next

                PostitDefineDefault()
            End If

            ' After SetDefineColors, the three track bars take the red, green and blue parts of
            ' the body preview colour. Each number box shows its value on a backdrop of that
            ' channel alone. For example, R=200 gives tbarRed 200, the text "200" and the backdrop
            ' (200,0,0).
            m_frmRundam.SetDefineColors(True)
            m_frmRundam.tbarRed.Value = m_frmRundam.pbxPostitBody.BackColor.R
            m_frmRundam.rtxbPostitRed.Text = m_frmRundam.tbarRed.Value
            m_frmRundam.rtxbPostitRed.BackColor = Color.FromArgb(m_frmRundam.tbarRed.Value, 0, 0)

            m_frmRundam.tbarGreen.Value = m_frmRundam.pbxPostitBody.BackColor.G
            m_frmRundam.rtxbPostitGreen.Text = m_frmRundam.tbarGreen.Value
            m_frmRundam.rtxbPostitGreen.BackColor = Color.FromArgb(0, m_frmRundam.tbarGreen.Value, 0)

            m_frmRundam.tbarBlue.Value = m_frmRundam.pbxPostitBody.BackColor.B
            m_frmRundam.rtxbPostitBlue.Text = m_frmRundam.tbarBlue.Value
            m_frmRundam.rtxbPostitBlue.BackColor = Color.FromArgb(0, 0, m_frmRundam.tbarBlue.Value)

            ' The hex box is filled from the three track bar values, keeping it consistent with
            ' the sliders.
            m_frmRundam.txbRGB.Text = CommonFunc.ColorToHex(m_frmRundam.tbarRed.Value, m_frmRundam.tbarGreen.Value, m_frmRundam.tbarBlue.Value)
        End If

        '付箋ファイルロード
        If m_xmlDocPostit Is Nothing Then
            Dim strPFile As String = strAppPath + SystemConst.POSTIT_FILE

            m_xmlDocPostit = New XmlDocument
            If IO.File.Exists(strPFile) Then
                m_xmlDocPostit.Load(strPFile)
            Else
                ' With no note file, the new document has an empty root, so the hotkey handler
                ' treats it as having no notes.
                XmlFunc.NewXml(m_xmlDocPostit)
            End If

            ' Uses the category saved at the last close to fill the category box and decide which
            ' notes to show.
            InitPostit(My.Settings.Postit_Category)
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the ten colour entries by position. It is called only from init right after they
    ''' are built, so indices 0 to 9 exist. Entries 0 to 6 set Head, Body and Font; entries 7 to 9
    ''' set the outline Value.
    ''' </summary>
    Public Sub PostitDefineDefault()
        Dim elm As XmlElement
        Dim root As XmlElement

        root = m_xmlDocPostitColor.DocumentElement

        'スタンダード版
        elm = root.ChildNodes(0)
        elm.Attributes("Head").Value = "F8F8AA"
        elm.Attributes("Body").Value = "FDFDC4"
        elm.Attributes("Font").Value = "000000"

        elm = root.ChildNodes(1)
        elm.Attributes("Head").Value = "F8F8AA"
        elm.Attributes("Body").Value = "FDFDC4"
        elm.Attributes("Font").Value = "000000"

        elm = root.ChildNodes(2)
        elm.Attributes("Head").Value = "C9ECF8"
        elm.Attributes("Body").Value = "D5F0FA"
        elm.Attributes("Font").Value = "000000"

        elm = root.ChildNodes(3)
        elm.Attributes("Head").Value = "C5F7C1"
        elm.Attributes("Body").Value = "D0FDCA"
        elm.Attributes("Font").Value = "000000"

        elm = root.ChildNodes(4)
        elm.Attributes("Head").Value = "F5C8F5"
        ' Font is set before Body for this entry, but both attributes already exist, so their
        ' order in the element does not change.
        elm.Attributes("Font").Value = "000000"
        elm.Attributes("Body").Value = "F5D1F5"

        elm = root.ChildNodes(5)
        elm.Attributes("Head").Value = "D4CDF3"
        elm.Attributes("Body").Value = "DCD7FE"
        elm.Attributes("Font").Value = "000000"

        elm = root.ChildNodes(6)
        elm.Attributes("Head").Value = "EBEBEB"
        elm.Attributes("Body").Value = "FCFCFC"
        elm.Attributes("Font").Value = "000000"

        elm = root.ChildNodes(7)
        elm.Attributes("Value").Value = "FF0000"
        elm = root.ChildNodes(8)
        elm.Attributes("Value").Value = "3399FF"
        elm = root.ChildNodes(9)
        elm.Attributes("Value").Value = "FFFF00"
    End Sub

    ''' <summary>
    ''' MakePostitCategory fills the launcher's category box using strCategory. Notes are shown here
    ''' directly only when the box ends up with no selection, keyed by the box's text. The function
    ''' returns True in every case.
    ''' </summary>
    Public Function InitPostit(ByVal strCategory As String) As Boolean
        Dim root As XmlElement

        root = m_xmlDocPostit.DocumentElement

        'カテゴリボックスに追加
        PostitFunc.MakePostitCategory(m_frmRundam.cmbxCategoryPostit, root, strCategory)
        If m_frmRundam.cmbxCategoryPostit.SelectedIndex = -1 Then
            DisplaySelectedPostit(m_frmRundam.cmbxCategoryPostit.Text)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Creates a window for each note element matching strKeyAtr, without closing any window
    ''' already open. A note matches when any of Atr1 to Atr5 equals a non-blank key or holds
    ''' "[Always]". An empty key matches every note. Example: key "Work" with Atr1="" and
    ''' Atr2="Work": the Atr1 test jumps to Con1, the Atr2 test falls through and sets bMakePostit,
    ''' so the note is shown.
    ''' </summary>
    Public Function DisplaySelectedPostit(ByVal strKeyAtr As String) As Boolean
        Dim root As XmlElement

        root = m_xmlDocPostit.DocumentElement
        For Each xmlElm As XmlElement In root.ChildNodes
            Dim bMakePostit As Boolean = False
            Dim strPA As String

            '属性1
            strPA = xmlElm.GetAttribute("Atr1")
            ' An empty Then or ElseIf branch means a match, so control falls through to set the
            ' flag, while Else skips it. The Trim test keeps a blank attribute from matching a
            ' blank key; that case is handled after the fifth attribute instead.
            If strPA.Trim.Length > 0 AndAlso strPA = strKeyAtr Then
            ElseIf strPA = "[Always]" Then
            Else : GoTo Con1
            End If
            bMakePostit = True
Con1:
            '属性2
            strPA = xmlElm.GetAttribute("Atr2")
            If strPA.Trim.Length > 0 AndAlso strPA = strKeyAtr Then
            ElseIf strPA = "[Always]" Then
            Else : GoTo Con2
            End If
            bMakePostit = True
Con2:
            '属性3
            strPA = xmlElm.GetAttribute("Atr3")
            If strPA.Trim.Length > 0 AndAlso strPA = strKeyAtr Then
            ElseIf strPA = "[Always]" Then
            Else : GoTo Con3
            End If
            bMakePostit = True
Con3:
            '属性4
            strPA = xmlElm.GetAttribute("Atr4")
            If strPA.Trim.Length > 0 AndAlso strPA = strKeyAtr Then
            ElseIf strPA = "[Always]" Then
            Else : GoTo Con4
            End If
            bMakePostit = True
Con4:
            '属性5
            strPA = xmlElm.GetAttribute("Atr5")
            If strPA.Trim.Length > 0 AndAlso strPA = strKeyAtr Then
            ElseIf strPA = "[Always]" Then
            Else : GoTo Con5
            End If
            bMakePostit = True
Con5:
            ' An empty key shows all notes, including those whose five attributes are all blank.
            If strKeyAtr = "" Then bMakePostit = True

            If bMakePostit Then
                MakePostit(xmlElm)
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Builds one note window from a note element and registers it in m_listFrmPostit. Geometry
    ''' attributes are converted from their string values to Integer.
    ''' </summary>
    Private Sub MakePostit(ByVal xmlElm As XmlElement)
        Dim nTop As Integer
        Dim nLeft As Integer
        Dim nWidth As Integer
        Dim nHeight As Integer
        Dim frm As frmPostit

        nTop = xmlElm.GetAttribute("Top")
        nLeft = xmlElm.GetAttribute("Left")
        nWidth = xmlElm.GetAttribute("Width")
        nHeight = xmlElm.GetAttribute("Height")

        frm = New frmPostit
        frm.GUID = xmlElm.GetAttribute("GUID")
        frm.xmlElm = xmlElm

        m_listFrmPostit.Add(frm)
        ' Bounds and colours are applied only after Show, so the stored position wins over
        ' wherever the form would first open.
        Call frm.Show(Me)   'オーナーセットしないとタスクバーに出てしまう
        frm.rtbText.Text = xmlElm.GetAttribute("Text")
        frm.LoadPostitImage()
        frm.SetBounds(nLeft, nTop, nWidth, nHeight)
        ' SetBorder is called with -1 before the colours are applied. It is called again with the
        ' note's outline type once colours and transparency are set.
        frm.SetBorder(-1)
        frm.DisplayTop = xmlElm.GetAttribute("Type")
        frm.BackColor = CommonFunc.HexToColor(xmlElm.GetAttribute("ColorHead"))
        frm.rtbText.BackColor = CommonFunc.HexToColor(xmlElm.GetAttribute("ColorBody"))
        frm.rtbText.ForeColor = CommonFunc.HexToColor(xmlElm.GetAttribute("ColorFont"))
        ' The picture box and launcher list take the body colour so the note's body area shows one
        ' background.
        frm.pbxPicture.BackColor = frm.rtbText.BackColor
        frm.lvLauncher.BackColor = frm.rtbText.BackColor
        frm.OutlienType = xmlElm.GetAttribute("OutlineType")
        ' Only the exact string "True", as SavePostit writes it, turns transparency on. A missing
        ' attribute gives an empty string from GetAttribute and so gives False.
        If xmlElm.GetAttribute("Transparent") = "True" Then
            frm.Transparent = True
        Else
            frm.Transparent = False
        End If

        'アウトライン描画
        frm.SetBorder(frm.OutlienType)
    End Sub

    ''' <summary>
    ''' Looks for an image at img\&lt;GUID&gt;.gif, creating the img folder and returning False when
    ''' it is missing. The bitmap is copied and the original disposed, so the picture box does not
    ''' keep the file open.
    ''' </summary>
    Private Function LoadPostitImage(ByVal frm As frmPostit) As Boolean
        Dim bmp As Bitmap
        Dim bmp2 As Bitmap

        Dim strAppPath As String = SystemConst.GetAppPath
        Dim strImgPath As String = strAppPath & "\img"

        Dim strFilePath As String = strImgPath & "\" & frm.GUID & ".gif"

        If Not IO.Directory.Exists(strImgPath) Then
            IO.Directory.CreateDirectory(strImgPath)
            Return False
        End If

        If Not IO.File.Exists(strFilePath) Then
            Return False
        End If

        bmp = New Bitmap(strFilePath)
        bmp2 = New Bitmap(bmp)
        bmp.Dispose()
        frm.pbxPicture.Image = bmp2

        Return True
    End Function

    ''' <summary>
    ''' Creates a note copied from basePostit, which must be either the launcher or an existing
    ''' frmPostit. It returns Nothing when the document already holds GRADE_LIMIT_POSTIT_QUANTITY
    ''' notes, counting every category. Otherwise it builds the element with every attribute
    ''' SavePostit maintains, appends it to the root and shows the window.
    ''' </summary>
    Public Function NewPostit(ByVal basePostit As Object) As frmPostit
        Dim frm As frmPostit
        Dim guidNew As Guid
        Dim strColorHead As String
        Dim strColorBody As String
        Dim strColorFont As String
        Dim nOutlineType As Integer
        Dim xmlElm As XmlElement
        Dim xmlAttr As XmlAttribute
        Dim root As XmlElement

        root = m_xmlDocPostit.DocumentElement
        If root.ChildNodes.Count >= SystemConst.GRADE_LIMIT_POSTIT_QUANTITY Then
            MsgBox("このグレードで作成できる付箋枚数は" & SystemConst.GRADE_LIMIT_POSTIT_QUANTITY & "です。", MsgBoxStyle.Critical, "エラー")
            Return Nothing
        End If

        frm = New frmPostit
        guidNew = Guid.NewGuid
        frm.GUID = guidNew.ToString

        m_listFrmPostit.Add(frm)

        xmlElm = m_xmlDocPostit.CreateElement("Postit")

        xmlAttr = m_xmlDocPostit.CreateAttribute("GUID")
        xmlAttr.Value = frm.GUID
        xmlElm.Attributes.Append(xmlAttr)

        xmlAttr = m_xmlDocPostit.CreateAttribute("Type")
        xmlAttr.Value = frm.DisplayTop
        xmlElm.Attributes.Append(xmlAttr)

        xmlAttr = m_xmlDocPostit.CreateAttribute("Text")
        xmlAttr.Value = frm.rtbText.Text
        xmlElm.Attributes.Append(xmlAttr)

        '共通カテゴリの1にはカレントのカテゴリをセットする
        xmlAttr = m_xmlDocPostit.CreateAttribute("Atr1")
        xmlAttr.Value = ""
        ' SelectedIndex > 0 leaves the first item out, so a note made while item 0 or nothing is
        ' selected gets a blank Atr1. With all five attributes blank, such a note is shown only
        ' when DisplaySelectedPostit gets an empty key.
        If m_frmRundam.cmbxCategoryPostit.SelectedIndex > 0 Then
            xmlAttr.Value = m_frmRundam.cmbxCategoryPostit.Items(m_frmRundam.cmbxCategoryPostit.SelectedIndex)
        End If
        xmlElm.Attributes.Append(xmlAttr)

        xmlAttr = m_xmlDocPostit.CreateAttribute("Atr2")
        xmlAttr.Value = ""
        xmlElm.Attributes.Append(xmlAttr)
        xmlAttr = m_xmlDocPostit.CreateAttribute("Atr3")
        xmlAttr.Value = ""
        xmlElm.Attributes.Append(xmlAttr)
        xmlAttr = m_xmlDocPostit.CreateAttribute("Atr4")
        xmlAttr.Value = ""
        xmlElm.Attributes.Append(xmlAttr)
        xmlAttr = m_xmlDocPostit.CreateAttribute("Atr5")
        xmlAttr.Value = ""
        xmlElm.Attributes.Append(xmlAttr)

        ' Geometry recorded here is the window's size and position before Show; SavePostit later
        ' overwrites it with the real bounds.
        xmlAttr = m_xmlDocPostit.CreateAttribute("Top")
        xmlAttr.Value = frm.Top
        xmlElm.Attributes.Append(xmlAttr)

        xmlAttr = m_xmlDocPostit.CreateAttribute("Left")
        xmlAttr.Value = frm.Left
        xmlElm.Attributes.Append(xmlAttr)

        xmlAttr = m_xmlDocPostit.CreateAttribute("Width")
        xmlAttr.Value = frm.Width
        xmlElm.Attributes.Append(xmlAttr)

        xmlAttr = m_xmlDocPostit.CreateAttribute("Height")
        xmlAttr.Value = frm.Height
        xmlElm.Attributes.Append(xmlAttr)

        nOutlineType = 0
        ' Is compares references. Anything other than the launcher is converted to frmPostit.
        If basePostit Is m_frmRundam Then
            ' From the launcher, colours come from its preview controls and the outline type is
            ' always 0.
            Dim baseRundam As frmRundam = basePostit
            strColorHead = CommonFunc.ColorToHex(baseRundam.pbxPostitHeader.BackColor)
            strColorBody = CommonFunc.ColorToHex(baseRundam.pbxPostitBody.BackColor)
            strColorFont = CommonFunc.ColorToHex(baseRundam.ckbxPostitFontColor.ForeColor)
            nOutlineType = 0
            frm.BackColor = baseRundam.pbxPostitHeader.BackColor
            frm.rtbText.ForeColor = baseRundam.ckbxPostitFontColor.ForeColor
            frm.rtbText.BackColor = baseRundam.pbxPostitBody.BackColor
            frm.pbxPicture.BackColor = frm.rtbText.BackColor
            frm.lvLauncher.BackColor = frm.rtbText.BackColor
            frm.OutlienType = 0
        Else
            ' From an existing note, the new note copies its header, body and font colours and its
            ' outline type.
            Dim postit As frmPostit = basePostit
            strColorHead = CommonFunc.ColorToHex(postit.BackColor)
            strColorBody = CommonFunc.ColorToHex(postit.rtbText.BackColor)
            strColorFont = CommonFunc.ColorToHex(postit.rtbText.ForeColor)
            nOutlineType = postit.OutlienType
            frm.BackColor = postit.BackColor
            frm.rtbText.ForeColor = postit.rtbText.ForeColor
            frm.rtbText.BackColor = postit.rtbText.BackColor
            frm.pbxPicture.BackColor = frm.rtbText.BackColor
            frm.lvLauncher.BackColor = frm.rtbText.BackColor
            frm.OutlienType = postit.OutlienType
        End If

        xmlAttr = m_xmlDocPostit.CreateAttribute("ColorHead")
        xmlAttr.Value = strColorHead
        xmlElm.Attributes.Append(xmlAttr)

        xmlAttr = m_xmlDocPostit.CreateAttribute("ColorBody")
        xmlAttr.Value = strColorBody
        xmlElm.Attributes.Append(xmlAttr)

        xmlAttr = m_xmlDocPostit.CreateAttribute("ColorFont")
        xmlAttr.Value = strColorFont
        xmlElm.Attributes.Append(xmlAttr)

        xmlAttr = m_xmlDocPostit.CreateAttribute("OutlineType")
        xmlAttr.Value = nOutlineType
        xmlElm.Attributes.Append(xmlAttr)

        xmlAttr = m_xmlDocPostit.CreateAttribute("Transparent")
        xmlAttr.Value = "False"
        xmlElm.Attributes.Append(xmlAttr)

        xmlAttr = m_xmlDocPostit.CreateAttribute("LauncherView")
        xmlAttr.Value = LauncherView.ICON
        xmlElm.Attributes.Append(xmlAttr)

        root.AppendChild(xmlElm)

        frm.xmlElm = xmlElm

        ' The window must be shown before it is positioned, so the placement below is not
        ' overridden by its start position.
        frm.Show(Me)    'オーナーセットしないとタスクバーに出てしまう

        If basePostit Is m_frmRundam Then
            ' Centres the note on the primary screen using integer division. Example: screen width
            ' 1920 and note width 200 give Left = 960 - 100 = 860.
            frm.Left = Screen.PrimaryScreen.Bounds.Width \ 2 - frm.Width \ 2
            frm.Top = Screen.PrimaryScreen.Bounds.Height \ 2 - frm.Height \ 2
        Else
            Dim postit As frmPostit = basePostit
            frm.Top = postit.Top
            ' A base note in the left half gets the new note 20 px to its right; otherwise the new
            ' note goes 20 px to its left. Example: on a 1920-wide screen a base with Left 1200 is
            ' past 960, so Left = 1200 - Width - 20.
            If postit.Left <= Screen.PrimaryScreen.Bounds.Width \ 2 Then
                frm.Left = postit.Right + 20
            Else
                frm.Left = postit.Left - frm.Width - 20
            End If
        End If

        Return frm
    End Function

    ''' <summary>
    ''' Refreshes the element of each open note window from the window's current state, then writes
    ''' the whole note document. Elements of notes not currently open are written back as they are.
    ''' Only the first colour entry is then refreshed before the colour file is written.
    ''' </summary>
    Public Function SavePostit() As Boolean
        Dim frm As frmPostit
        Dim xmlElm As XmlElement
        Dim root As XmlElement
        Dim xmlAttr As XmlAttribute
        Dim strAppPath As String = SystemConst.GetAppPath
        Dim strFileName As String

        strFileName = strAppPath & SystemConst.POSTIT_FILE
        For Each frm In m_listFrmPostit
            xmlElm = frm.xmlElm

            '無ければ順番に属性作成
            '各付箋データの項目に不足があれば、追加する
            If Not xmlElm.HasAttribute("GUID") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("GUID")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("Type") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("Type")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("Text") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("Text")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("Top") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("Top")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("Left") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("Left")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("Width") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("Width")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("Height") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("Height")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("ColorHead") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("ColorHead")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("ColorBody") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("ColorBody")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("ColorFont") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("ColorFont")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("OutlineType") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("OutlineType")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("Transparent") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("Transparent")
                xmlElm.Attributes.Append(xmlAttr)
            End If
            If Not xmlElm.HasAttribute("LauncherView") Then
                xmlAttr = m_xmlDocPostit.CreateAttribute("LauncherView")
                xmlElm.Attributes.Append(xmlAttr)
            End If

            xmlElm.Attributes("GUID").Value = frm.GUID
            xmlElm.Attributes("Type").Value = frm.DisplayTop
            xmlElm.Attributes("Text").Value = frm.rtbText.Text
            xmlElm.Attributes("Top").Value = frm.Top
            xmlElm.Attributes("Left").Value = frm.Left
            xmlElm.Attributes("Width").Value = frm.Width
            xmlElm.Attributes("Height").Value = frm.Height
            xmlElm.Attributes("ColorHead").Value = CommonFunc.ColorToHex(frm.BackColor)
            xmlElm.Attributes("ColorBody").Value = CommonFunc.ColorToHex(frm.rtbText.BackColor)
            xmlElm.Attributes("ColorFont").Value = CommonFunc.ColorToHex(frm.rtbText.ForeColor)
            xmlElm.Attributes("OutlineType").Value = frm.OutlienType

            If frm.Transparent Then
                xmlElm.Attributes("Transparent").Value = "True"
            Else
                xmlElm.Attributes("Transparent").Value = "False"
            End If

            ' LargeIcon is stored as ICON and Tile as TILE; any other view is also stored as ICON.
            Select Case frm.lvLauncher.View
                Case View.LargeIcon
                    xmlElm.Attributes("LauncherView").Value = LauncherView.ICON
                Case View.Tile
                    xmlElm.Attributes("LauncherView").Value = LauncherView.TILE
                Case Else
                    xmlElm.Attributes("LauncherView").Value = LauncherView.ICON
            End Select

            ' A note without a picture keeps any image file already on disk.
            If Not (frm.pbxPicture.Image Is Nothing) Then
                SavePostitImage(frm)
            End If
        Next

        m_xmlDocPostit.Save(strFileName)

        '色定義ファイル
        strFileName = strAppPath & SystemConst.POSTIT_COLOR_FILE
        root = m_xmlDocPostitColor.DocumentElement
        ' Only entry 0 takes the launcher's current preview colours; entries 1 to 9 are saved as
        ' they were loaded.
        xmlElm = root.ChildNodes(0)
        xmlElm.Attributes("Head").Value = CommonFunc.ColorToHex(m_frmRundam.pbxPostitHeader.BackColor)
        xmlElm.Attributes("Body").Value = CommonFunc.ColorToHex(m_frmRundam.pbxPostitBody.BackColor)
        xmlElm.Attributes("Font").Value = CommonFunc.ColorToHex(m_frmRundam.ckbxPostitFontColor.ForeColor)
        m_xmlDocPostitColor.Save(strFileName)

        Return True
    End Function

    ''' <summary>
    ''' Writes the note's picture to img\&lt;GUID&gt;.gif, the same path used to load and delete it.
    ''' Any exception from copying or writing is caught and ignored, and True is returned in every
    ''' case.
    ''' </summary>
    Public Function SavePostitImage(ByVal frm As frmPostit) As Boolean
        Dim strAppPath As String = SystemConst.GetAppPath
        Dim strImgPath As String = strAppPath & "\img"
        Dim strFilePath As String = strImgPath & "\" & frm.GUID & ".gif"

        If Not IO.Directory.Exists(strImgPath) Then
            IO.Directory.CreateDirectory(strImgPath)
        End If

        ' Any existing image for this GUID is removed before the new one is written.
        If IO.File.Exists(strFilePath) Then
            IO.File.Delete(strFilePath)
        End If

        Try
            Dim bmp As Bitmap
            ' The picture box image is copied into a new Bitmap, and that copy is what gets saved
            ' and then disposed.
            bmp = New Bitmap(frm.pbxPicture.Image)
            ' Through a FileStream: Mono's Bitmap.Save(path) doesn't honour MONO_IOMAP. PNG data, as
            ' Save(path) writes for a new Bitmap.
            Using fs As New IO.FileStream(strFilePath, IO.FileMode.Create)
                bmp.Save(fs, Imaging.ImageFormat.Png)
            End Using
            bmp.Dispose()
        Catch ex As Exception
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Removes the given window's element from the note document, deletes its image file and drops
    ''' it from the list. It does not close the window, and it does nothing if the window is not in
    ''' the list.
    ''' </summary>
    Public Sub DeletePostit(ByVal frmDelete As frmPostit)
        Dim root As XmlElement
        Dim strAppPath As String = SystemConst.GetAppPath
        Dim strImgPath As String = strAppPath & "\img"

        root = m_xmlDocPostit.DocumentElement

        For Each frm In m_listFrmPostit
            If Not frm Is frmDelete Then Continue For

            root.RemoveChild(frm.xmlElm)
            Dim strFilePath As String = strImgPath & "\" & frm.GUID & ".gif"
            If IO.File.Exists(strFilePath) Then
                IO.File.Delete(strFilePath)
            End If
            m_listFrmPostit.Remove(frm)
            ' Returning right after Remove matters, because continuing a For Each over a List
            ' after changing it throws.
            Return
        Next
    End Sub

    Public Sub SetIconTopMost()
        m_frmIcon.TopMost = True
    End Sub

    ''' <summary>
    ''' Closes every open note window and empties the list. Their elements stay in the document, so
    ''' DisplaySelectedPostit can show them again and SavePostit still writes them.
    ''' </summary>
    Public Sub PostitClear()
        For Each frm In m_listFrmPostit
            frm.Close()
        Next
        m_listFrmPostit.Clear()
    End Sub

    'カメラウィンドウを開く
    Public Sub ExecCamera()
        ' A new camera window, owned by this form and not modal, is created on each call.
        Dim frmCamera As New frmCamera

        frmCamera.Show(Me)
    End Sub

    'バージョン情報ダイアログを開く
    Public Sub ShowAbout()
        Dim frmAbout As New frmRundamAbout

        ' ShowDialog does not dispose the form when it closes, hence the explicit Dispose.
        frmAbout.ShowDialog(Me)
        frmAbout.Dispose()
    End Sub

    'オプションダイアログを開く(同じダイアログを使い回すので、前回選んだカテゴリが残る)
    Dim m_frmOption As frmOption
    ''' <summary>
    ''' On OK, the dialog's values go into settings and are copied onto the launcher's controls,
    ''' then the launcher's Init runs. General_MostFront is stored only in settings. Cancel changes
    ''' nothing, and the dialog is kept for reuse rather than disposed.
    ''' </summary>
    Public Sub ShowOption()
        If m_frmOption Is Nothing Then
            m_frmOption = New frmOption
            ' 隠れたオーナー(左上の135x1)の中央では画面外に出るので、画面の中央に開く
            m_frmOption.StartPosition = FormStartPosition.CenterScreen
        End If
        If m_frmOption.ShowDialog(Me) = DialogResult.OK Then
            With m_frmOption
                My.Settings.General_MostFront = .ckbxMostFront.Checked
                My.Settings.Launcher_NotePad = .ckbxNotePad.Checked
                My.Settings.Launcher_Calc = .ckbxCalc.Checked
                My.Settings.Launcher_Dos = .ckbxDos.Checked
                My.Settings.Launcher_Paint = .ckbxPaint.Checked
                My.Settings.Postit_Font = .txbPIFont.Text
                My.Settings.Postit_FontSize = .txbPIFontSize.Text
                My.Settings.Postit_GEditProgram = .txbPIGraphicEditProgram.Text
            End With
            ' 設定画面にも反映する(終了時は設定画面の値が保存される)
            With m_frmRundam
                .ckbxNotePad.Checked = My.Settings.Launcher_NotePad
                .ckbxCalc.Checked = My.Settings.Launcher_Calc
                .ckbxDos.Checked = My.Settings.Launcher_Dos
                .ckbxPaint.Checked = My.Settings.Launcher_Paint
                .txbPIFont.Text = My.Settings.Postit_Font
                .txbPIFontSize.Text = My.Settings.Postit_FontSize
                .txbPIGraphicEditProgram.Text = My.Settings.Postit_GEditProgram
            End With
            m_frmRundam.Init()
        End If
    End Sub

End Class
