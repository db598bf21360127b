''' <summary>
''' An options dialog that copies launcher, general and sticky-note settings from My.Settings into
''' its controls and lets the user refresh a category catalog and goods data from the web server,
''' caching both as XML files under the user's application data folder. The catalog drives three
''' cascading combo boxes: the root's children fill the main level, and the selected item's element
''' children fill the next level. Each ComboBoxItem keeps its XmlElement so the next level can be
''' built. The file paths are set in Load, so both refresh handlers depend on it having run first.
''' The chosen categories and two change flags are exposed through read-only properties.
''' </summary>
Public Class frmOption

    ''' <summary>
    ''' Full path of the cached catalog XML, set in Load and written by LoadCatalog after a
    ''' successful download.
    ''' </summary>
    Private m_strCatalogFile As String
    Private m_strDataFile As String
    ''' <summary>
    ''' Catalog document shared by Load and LoadCatalog; the XmlElement references held by the combo
    ''' items point into it.
    ''' </summary>
    Private m_xmlDocCat As XML.XmlDocument = New XML.XmlDocument()

    ''' <summary>
    ''' Load preselects the combo items whose values match these fields, and btnDataReNew_Click
    ''' overwrites them just before it sends the request.
    ''' </summary>
    Private m_strMainCategory As String = ""
    Private m_strCategory1 As String = ""
    Private m_strCategory2 As String = ""
    ''' <summary>
    ''' Set to True only after downloaded goods data has been saved; Load resets it to False.
    ''' </summary>
    Private m_bGoodsDataChanged As Boolean = False

    ''' <summary>
    ''' Set when the user confirms an image folder, even if it is the same folder as before.
    ''' </summary>
    Private m_bPictureDataChanged As Boolean = False

    Public ReadOnly Property MainCategory() As String
        Get
            MainCategory = m_strMainCategory
        End Get
    End Property

    Public ReadOnly Property Category1() As String
        Get
            Category1 = m_strCategory1
        End Get
    End Property

    Public ReadOnly Property Category2() As String
        Get
            Category2 = m_strCategory2
        End Get
    End Property

    Public ReadOnly Property GoodsDataChanged() As Boolean
        Get
            GoodsDataChanged = m_bGoodsDataChanged
        End Get
    End Property

    Public ReadOnly Property PictureDataChanged() As Boolean
        Get
            PictureDataChanged = m_bPictureDataChanged
        End Get
    End Property

    ''' <summary>
    ''' Fills the controls from settings, resolves the cache file paths, rebuilds the category
    ''' combos from the cached catalog, and disables features that the owner's grade does not allow.
    ''' </summary>
    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ckbxNotePad.Checked = My.Settings.Launcher_NotePad
        ckbxCalc.Checked = My.Settings.Launcher_Calc
        ckbxDos.Checked = My.Settings.Launcher_Dos
        ckbxPaint.Checked = My.Settings.Launcher_Paint

        ckbxMostFront.Checked = My.Settings.General_MostFront

        txbPIFont.Text = My.Settings.Postit_Font
        txbPIFontSize.Text = My.Settings.Postit_FontSize
        txbPIGraphicEditProgram.Text = My.Settings.Postit_GEditProgram

        m_bPictureDataChanged = False
        m_bGoodsDataChanged = False

        Dim Owner As frmRundamBase
        Dim _StrAppFolder As String
        _StrAppFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        ' The path is built by plain string concatenation, so APP_FOLDER, CATALOG_FILE and
        ' DATA_FILE must carry their own path separators.
        Dim strFolder As String = _StrAppFolder & SystemConst.APP_FOLDER
        'アプリフォルダが無ければ作る。	
        If System.IO.Directory.Exists(strFolder) = False Then
            System.IO.Directory.CreateDirectory(strFolder)
        End If
        m_strCatalogFile = strFolder & SystemConst.CATALOG_FILE
        m_strDataFile = strFolder & SystemConst.DATA_FILE

        ' Items are ComboBoxItem objects, shown through their Text property; SearchValue and the
        ' click handler read back their Value.
        cbbxMainCategory.DisplayMember = "Text"
        cbbxMainCategory.ValueMember = "Value"

        cbbxCategory1.DisplayMember = "Text"
        cbbxCategory1.ValueMember = "Value"

        cbbxCategory2.DisplayMember = "Text"
        cbbxCategory2.ValueMember = "Value"

        ' Without a cached catalog, the category combos and the data refresh stay disabled until
        ' btnCatalogReNew downloads one.
        If System.IO.File.Exists(m_strCatalogFile) = False Then
            'カタログが無い場合は使えないようにする
            cbbxMainCategory.Enabled = False
            cbbxCategory1.Enabled = False
            cbbxCategory2.Enabled = False
            btnDataReNew.Enabled = False
        Else
            'カタログが存在する場合
            m_xmlDocCat.XmlResolver = Nothing
            m_xmlDocCat.Load(m_strCatalogFile)
            Dim xmlElement As XML.XmlElement = m_xmlDocCat.DocumentElement

            ' MakeMainCategoryCbx clears all three levels first, so the selection search below
            ' runs against freshly built lists.
            MakeMainCategoryCbx(xmlElement)
            cbbxMainCategory.SelectedIndex = SearchValue(cbbxMainCategory, m_strMainCategory)
            cbbxMainCategory.Enabled = True

            ' Selecting an index here already raises the SelectedIndexChanged handler, which
            ' builds category 1. The explicit call rebuilds that same list before it is searched.
            If cbbxMainCategory.SelectedIndex > -1 Then
                Dim cmbItem As ComboBoxItem
                cmbItem = cbbxMainCategory.SelectedItem
                xmlElement = cmbItem.m_xmlElm
                MakeCategory1Cbx(xmlElement)
                cbbxCategory1.SelectedIndex = SearchValue(cbbxCategory1, m_strCategory1)

                If cbbxCategory1.SelectedIndex > -1 Then
                    cmbItem = cbbxCategory1.SelectedItem
                    xmlElement = cmbItem.m_xmlElm
                    MakeCategory2Cbx(xmlElement)

                    cbbxCategory2.SelectedIndex = SearchValue(cbbxCategory2, m_strCategory2)
                End If
            End If
            btnDataReNew.Enabled = True
        End If

        ' The dialog must be shown with an owner of type frmRundamBase, because its Grade is read
        ' here without a check.
        Owner = Me.Owner
        If Owner.Grade = SystemConst.GRADE_STANDARD Then
            'standard版ではicon表示と起動ページを無効にする
            ckbxIconicFirst.Enabled = False
            ' The post-it tab is forced as the startup page before the group is disabled, so the
            ' standard grade keeps a valid choice it cannot change.
            rbtnInitTabPostit.Checked = True
            gpbxStartupOption.Enabled = False
            btnSelectGEditProgram.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Scans the items in order and returns the zero-based position of the first one whose Value
    ''' equals the argument. It returns -1 when nothing matches, which clears the selection when
    ''' assigned to SelectedIndex. For example, searching "B" among values "A","B" returns 1. Every
    ''' item must be a ComboBoxItem, or the cast throws.
    ''' </summary>
    Private Function SearchValue(ByVal cbbx As ComboBox, ByVal value As String) As Integer
        Dim index As Integer
        index = 0

        Dim item As Object
        For Each item In cbbx.Items
            Dim v As String
            v = DirectCast(item, ComboBoxItem).Value
            If v = value Then
                Return index
            End If
            index = index + 1

        Next

        Return -1
    End Function


    'メインカテゴリ用コンボボックス作成
    Private Sub MakeMainCategoryCbx(ByVal xmlElmParent As XML.XmlElement)
        ' The lower levels are emptied and disabled so they cannot keep children of a previous
        ' main selection.
        cbbxMainCategory.Items.Clear()
        cbbxCategory1.Items.Clear()
        cbbxCategory2.Items.Clear()
        cbbxCategory1.Enabled = False
        cbbxCategory2.Enabled = False

        Dim xmlElm As XML.XmlElement
        Dim cmbText As String
        Dim cmbValue As String
        Dim cmbItem As ComboBoxItem

        ' Every child node must be an element, because the loop variable is typed XmlElement.
        For Each xmlElm In xmlElmParent.ChildNodes
            cmbText = xmlElm.GetAttribute("text")
            cmbValue = xmlElm.GetAttribute("value")

            cmbItem = New ComboBoxItem(cmbText, cmbValue, xmlElm)
            cbbxMainCategory.Items.Add(cmbItem)
        Next
    End Sub


    'カテゴリ1用コンボボックス作成
    Private Sub MakeCategory1Cbx(ByVal xmlElmParent As XML.XmlElement)
        ' Category 1 becomes usable, while category 2 stays empty and disabled until a category-1
        ' item is picked.
        cbbxCategory1.Items.Clear()
        cbbxCategory1.Enabled = True
        cbbxCategory2.Items.Clear()
        cbbxCategory2.Enabled = False

        Dim xmlElm As XML.XmlElement
        Dim cmbText As String
        Dim cmbValue As String
        Dim cmbItem As ComboBoxItem

        For Each xmlElm In xmlElmParent.ChildNodes
            ' Below the main level, the value attribute serves as both the display text and the
            ' value, whereas the main level displays its text attribute.
            cmbText = xmlElm.GetAttribute("value")
            cmbValue = xmlElm.GetAttribute("value")

            cmbItem = New ComboBoxItem(cmbText, cmbValue, xmlElm)
            cbbxCategory1.Items.Add(cmbItem)
        Next
    End Sub


    'カテゴリ2用コンボボックス作成
    Private Sub MakeCategory2Cbx(ByVal xmlElmParent As XML.XmlElement)
        cbbxCategory2.Items.Clear()
        cbbxCategory2.Enabled = True

        Dim xmlElm As XML.XmlElement
        Dim cmbText As String
        Dim cmbValue As String
        Dim cmbItem As ComboBoxItem

        For Each xmlElm In xmlElmParent.ChildNodes
            cmbText = xmlElm.GetAttribute("value")
            cmbValue = xmlElm.GetAttribute("value")

            cmbItem = New ComboBoxItem(cmbText, cmbValue, xmlElm)
            cbbxCategory2.Items.Add(cmbItem)
        Next
    End Sub


    ''' <summary>
    ''' Requires a main category and category 1, builds the query, downloads the goods data, and
    ''' saves it over the cached data file.
    ''' </summary>
    Private Sub btnDataReNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataReNew.Click
        Dim strQuery As String

        'カテゴリ選択チェック
        If cbbxMainCategory.SelectedIndex = -1 Then
            MsgBox("メインカテゴリは必須です。選択してください。", MsgBoxStyle.Exclamation, "警告")
            Exit Sub
        End If
        If cbbxCategory1.SelectedIndex = -1 Then
            MsgBox("カテゴリ1は必須です。選択してください。", MsgBoxStyle.Exclamation, "警告")
            Exit Sub
        End If

        Dim xmlDocDat As New XML.XmlDocument
        ' The fields take the new selection before the download, so they keep it even if the
        ' request then fails.
        m_strMainCategory = DirectCast(cbbxMainCategory.SelectedItem, ComboBoxItem).Value
        m_strCategory1 = DirectCast(cbbxCategory1.SelectedItem, ComboBoxItem).Value
        m_strCategory2 = ""
        'クエリー作成
        ' Each category value is percent-encoded as UTF-8, reserved characters such as & and =
        ' included, e.g. "f=本" becomes "f=%E6%9C%AC".
        strQuery = "f=" & System.Uri.EscapeDataString(m_strMainCategory)
        strQuery = strQuery & "&c1=" & System.Uri.EscapeDataString(m_strCategory1)
        ' c2 is sent only when category 2 is enabled and an item is chosen, giving for example
        ' f=X&c1=Y&c2=Z; otherwise the query stops after c1.
        If cbbxCategory2.Enabled = True Then
            If cbbxCategory2.SelectedIndex <> -1 Then
                m_strCategory2 = DirectCast(cbbxCategory2.SelectedItem, ComboBoxItem).Value
                strQuery = strQuery & "&c2=" & System.Uri.EscapeDataString(m_strCategory2)
            End If
        End If

        Try
            xmlDocDat.XmlResolver = Nothing
            ' The data is requested with a GET to WebServer/api/apiData.aspx. Any exception is
            ' reported and leaves the cached file and the change flag untouched.
            xmlDocDat.Load(SystemConst.WebServer & "/api/apiData.aspx?" & strQuery)
        Catch ex As Exception
            MsgBox("通信エラーが発生しました。サーバーが動作していな可能性があります。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End Try

        xmlDocDat.Save(m_strDataFile)
        ' The flag is set only after the save, so a failed download leaves it as it was.
        m_bGoodsDataChanged = True

        MsgBox("データを最新化しました。", MsgBoxStyle.Information, "情報")

    End Sub

    ''' <summary>
    ''' Lets the user pick the image folder, starting in My Documents under a Desktop root.
    ''' </summary>
    Private Sub btnSelectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFolder.Click
        Dim fbDialog As New FolderBrowserDialog

        'ダイアログの説明欄に表示する文字列を指定する
        fbDialog.Description = "画像を保存したフォルダを指定してください。"

        'はじめに選択されるフォルダを指定する
        fbDialog.RootFolder = Environment.SpecialFolder.Desktop

        '初期フォルダ
        fbDialog.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        '新しいフォルダボタンを表示する
        fbDialog.ShowNewFolderButton = True

        'ダイアログを表示する
        If fbDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            '選択されたディレクトリの表示
            txbImageFolder.Text = fbDialog.SelectedPath
            m_bPictureDataChanged = True
        End If

    End Sub

    ''' <summary>
    ''' Numeric limits are checked first, each one switching to its tab on failure. The startup-page
    ''' rule is checked only after both pass.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The display interval must be at least 5 seconds, and the clipboard history must hold at
        ' least 1 entry. Val reads an emptied box as 0.
        If Val(rtxbTimer1.Text) < 5 Then
            MsgBox("表示間隔は5秒以上を指定します。", MsgBoxStyle.Critical, "警告")
            TabControl1.SelectedTab = TabPageImage
            rtxbTimer1.Focus()
            Exit Sub
        End If

        If Val(rtxbCBHistory.Text) < 1 Then
            MsgBox("履歴数は0以上を指定します。", MsgBoxStyle.Critical, "警告")
            TabControl1.SelectedTab = TabPageClipBoard
            rtxbCBHistory.Focus()
            Exit Sub
        End If

        ' For each startup page, the matching "delete" checkbox must not also be checked. Any
        ' conflict focuses that checkbox and sends the user to the General tab instead of closing.
        Dim bErr As Boolean

        bErr = False

        If rBtnInitTabViewer.Checked = True Then
            If ckbxDeleteViewer.Checked = True Then
                ckbxDeleteViewer.Focus()
                bErr = True
            End If
        End If

        If rbtnInitTaCatalog.Checked = True Then
            If ckbxDeleteCatalog.Checked = True Then
                ckbxDeleteCatalog.Focus()
                bErr = True
            End If
        End If

        If rbtnInitTabClipboard.Checked = True Then
            If ckbxDeleteClipboard.Checked = True Then
                ckbxDeleteClipboard.Focus()
                bErr = True
            End If
        End If

        If rbtnInitTabLauncher.Checked = True Then
            If ckbxDeleteLauncher.Checked = True Then
                ckbxDeleteLauncher.Focus()
                bErr = True
            End If
        End If

        If rbtnInitTabPostit.Checked = True Then
            If ckbxDeletePostit.Checked = True Then
                ckbxDeletePostit.Focus()
                bErr = True
            End If
        End If

        If bErr = True Then
            MsgBox("初期ページに設定された機能は未使用にできません。", MsgBoxStyle.Critical, "エラー")
            TabControl1.SelectedTab = TabPageGeneral
        Else
            ' Only this path returns OK to the caller.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' After a successful download, only the main combo and the data button are enabled. The lower
    ''' levels wait for a main category to be selected.
    ''' </summary>
    Private Sub btnCatalogReNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCatalogReNew.Click
        If LoadCatalog() = False Then
            Exit Sub
        End If
        MsgBox("カテゴリデータを最新化しました。", MsgBoxStyle.Information, "情報")
        cbbxMainCategory.Enabled = True
        btnDataReNew.Enabled = True
    End Sub

    ''' <summary>
    ''' Ensures the application folder exists, downloads the catalog into the shared document, and
    ''' caches it to disk. It then rebuilds the main combo and returns True. On a network error it
    ''' shows a message and returns False without touching the cache file.
    ''' </summary>
    Private Function LoadCatalog() As Boolean
        Dim _StrAppFolder As String
        _StrAppFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim strFolder As String = _StrAppFolder & SystemConst.APP_FOLDER
        'アプリフォルダが無ければ作る。	
        If System.IO.Directory.Exists(strFolder) = False Then
            System.IO.Directory.CreateDirectory(strFolder)
        End If
        '最新カタログをダウンロードする
        Try
            m_xmlDocCat.XmlResolver = Nothing
            m_xmlDocCat.Load(SystemConst.WebServer & "/api/apiCatalog.aspx")
        Catch ex As Exception
            MsgBox("通信エラーが発生しました。サーバーが動作していな可能性があります。", MsgBoxStyle.Critical, "エラー")
            Return False
        End Try
        ' m_strCatalogFile comes from Load, so this save relies on Load having run.
        m_xmlDocCat.Save(m_strCatalogFile)

        'カテゴリーコンボボックス作成
        Dim xmlElement As XML.XmlElement = m_xmlDocCat.DocumentElement
        MakeMainCategoryCbx(xmlElement)

        Return True

    End Function

    ''' <summary>
    ''' Rebuilds category 1 from the chosen main element's children, which also empties and disables
    ''' category 2.
    ''' </summary>
    Private Sub cbxMainCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbxMainCategory.SelectedIndexChanged
        Dim cmbItem As ComboBoxItem
        cmbItem = cbbxMainCategory.SelectedItem
        Dim xmlElement As XML.XmlElement = cmbItem.m_xmlElm
        MakeCategory1Cbx(xmlElement)
    End Sub

    ''' <summary>
    ''' Rebuilds category 2 from the children of the chosen category-1 element.
    ''' </summary>
    Private Sub cbxCategory1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbxCategory1.SelectedIndexChanged
        Dim cmbItem As ComboBoxItem
        cmbItem = cbbxCategory1.SelectedItem
        Dim xmlElement As XML.XmlElement = cmbItem.m_xmlElm
        MakeCategory2Cbx(xmlElement)
    End Sub

    Private Sub btnSelectFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFont.Click

        Dim fd As New FontDialog
        ' The dialog starts from the current font when a name is entered, and CSng requires the
        ' size box to hold a number. Otherwise it starts from the form's font.
        If txbPIFont.Text.Length > 0 Then
            Dim selectedFont As New Font(txbPIFont.Text, CSng(txbPIFontSize.Text))
            fd.Font = selectedFont
        Else
            fd.Font = Me.Font
        End If
        fd.FontMustExist = True
        fd.AllowVerticalFonts = False
        fd.ShowColor = False
        fd.ShowEffects = False
        fd.FixedPitchOnly = False
        fd.AllowVectorFonts = True

        ' Any result other than Cancel copies the chosen font name and size back into the text
        ' boxes.
        If fd.ShowDialog <> DialogResult.Cancel Then
            txbPIFont.Text = fd.Font.Name
            txbPIFontSize.Text = fd.Font.Size
        End If

        fd.Dispose()

    End Sub

    Private Sub btnSelectGEditProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectGEditProgram.Click
        Dim ofDialog As New OpenFileDialog

        ofDialog.FileName = ""

        '[ファイルの種類]に表示されるオプションを指定する
        ofDialog.Filter = "すべてのファイル(*.*)|*.*"
        '何番目のフィルタを選択しているか指定する
        ofDialog.FilterIndex = 1
        'タイトルを設定する
        ofDialog.Title = "画像編集プログラムを選択してください"
        'ダイアログボックスを閉じる前に現在のディレクトリを復元する
        ofDialog.RestoreDirectory = True
        'ファイルが存在しない場合は警告表示する
        ofDialog.CheckFileExists = True
        'パスが存在しない場合は警告表示する
        ofDialog.CheckPathExists = True

        ' The program path is replaced only when the user confirms an existing file.
        If ofDialog.ShowDialog() = DialogResult.OK Then
            txbPIGraphicEditProgram.Text = ofDialog.FileName
        End If

    End Sub
End Class
