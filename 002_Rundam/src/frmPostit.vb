' Drives one sticky-note window that shows a rich-text page, a picture or a launcher list. The
' three pages share one rectangle, and switching between them only changes their z-order. The
' note's data lives in the XmlElement m_xmlElm, whose child elements are the launcher items. Each
' launcher ListViewItem carries its element in Tag, so renames, deletes and moves change the XML
' and the list together. Colours, outline presets and categories come from the frmRundam form
' reached through the owning frmRundamBase, which also saves, creates and deletes notes. The owner
' and xmlElm must be set before the form loads, because Load reads both.
Imports System.Xml
Imports System.IO


Partial Public Class frmPostit

    ''' <summary>
    ''' Layout sizes in pixels shared by SetBorder, AdjustControl and the resize handlers: the side
    ''' and bottom border thickness, the height of the header strip above the content, and the size
    ''' of the bottom corner squares.
    ''' </summary>
    Const WINDOW_BORDER_WIDTH As Integer = 5
    Const WINDOW_TITLE_WIDTH As Integer = 21
    Const WINDOW_SQURE_WIDTH As Integer = 10

    ''' <summary>
    ''' Identifies the note and also names its picture file, img\&lt;GUID&gt;.gif, under the folder
    ''' from SystemConst.GetAppPath. LoadPostitImage reads that file, the image editor watcher
    ''' watches it, and the GUID is passed to Calo.
    ''' </summary>
    Private m_GUID As String
    ''' <summary>
    ''' The note's XML element. Its attributes hold properties such as LauncherView and Atr1 to
    ''' Atr5, and its child elements are the launcher items shown in lvLauncher.
    ''' </summary>
    Private m_xmlElm As XmlElement
    Private m_nDrawOutline As Integer
    Private m_bTransparent As Boolean
    ''' <summary>
    ''' Non-Nothing only while an image editor started from this note is running.
    ''' tsmiEditImage_Click refuses a second launch until proc_GEditExited disposes it.
    ''' </summary>
    Private m_WatcherGEdit As FileSystemWatcher = Nothing
    ''' <summary>
    ''' The owner form and the settings form reached through it are both set in Load, and most
    ''' handlers use them, so little here works before Load has run.
    ''' </summary>
    Private m_frmRundamBase As frmRundamBase
    Private m_frmRundam As frmRundam
    ''' <summary>
    ''' Cursor position at MouseDown, in the pressed control's coordinates. It is the reference
    ''' point for dragging the window and for resizing from the borders.
    ''' </summary>
    Private m_pointMouse As Point
    ''' <summary>
    ''' Which content page (a PostitType value) is in front. Copy, Paste, file drops and menu
    ''' enabling all branch on it.
    ''' </summary>
    Private m_nDisplayTop As Integer = 0
    ''' <summary>
    ''' Current outline style, stepped by pbxChangeOutline_Click and passed to SetBorder after every
    ''' resize and recolour.
    ''' </summary>
    Private m_nOutlineType As Integer = 0
    ''' <summary>
    ''' Set by a right-button press and consumed by the next MouseUp, so a context menu opens only
    ''' for a complete right click.
    ''' </summary>
    Private m_bIsMouseDownRight As Boolean = False
    ''' <summary>
    ''' Holds the TransparencyKey saved when transparency is turned on, restored when it is turned
    ''' off.
    ''' </summary>
    Private m_colorTransparent As Color = Nothing
    ''' <summary>
    ''' True while Ctrl is held in the launcher list. ItemDrag uses it to choose a move inside the
    ''' list over dragging files out.
    ''' </summary>
    Private m_bCtrlKey As Boolean = False
    ''' <summary>
    ''' Launcher item selected as the drop target while files from outside are dragged over the
    ''' list.
    ''' </summary>
    Private m_lvItemTarget As ListViewItem = Nothing
    ''' <summary>
    ''' Item tinted during an internal move drag. Its previous back colour is kept in the next field
    ''' so the tint can be undone on drop or leave.
    ''' </summary>
    Private m_lvItemHighLight As ListViewItem
    Private m_colorPrevLvItemHighLight As Color
    ''' <summary>
    ''' False only while this list is itself dragging files out, so DragOver does not pick targets
    ''' for its own outgoing drag.
    ''' </summary>
    Private m_bIncomming As Boolean = True

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' The border boxes also record the press point, so the resize handlers measure from the
        ' press. Their MouseMove handlers are wired here rather than by Handles. The form's own
        ' MouseDown also reaches rtbText_MouseDown through its Handles clause.
        AddHandler Me.MouseDown, AddressOf frmPostit_MouseDown
        AddHandler pbxPIRight.MouseMove, AddressOf BorderRH_MouseMove
        AddHandler pbxPIRight.MouseDown, AddressOf frmPostit_MouseDown
        AddHandler pbxPIBottom.MouseMove, AddressOf BorderVB_MouseMove
        AddHandler pbxPIBottom.MouseDown, AddressOf frmPostit_MouseDown
        AddHandler pbxPIRightBottom.MouseMove, AddressOf BorderRB_MouseMove
        AddHandler pbxPIRightBottom.MouseDown, AddressOf frmPostit_MouseDown

    End Sub

    Property GUID() As String
        Get
            Return m_GUID
        End Get
        Set(ByVal sfGUID As String)
            m_GUID = sfGUID
        End Set
    End Property

    Property xmlElm() As XmlElement
        Get
            Return m_xmlElm
        End Get
        Set(ByVal xmlElmSet As XmlElement)
            m_xmlElm = xmlElmSet
        End Set
    End Property

    ''' <summary>
    ''' Setting DisplayTop brings the matching page and mode icon to the front through ToTop, which
    ''' also stores the value.
    ''' </summary>
    Property DisplayTop() As Integer
        Get
            Return m_nDisplayTop
        End Get
        Set(ByVal nValue As Integer)
            ToTop(nValue)
            m_nDisplayTop = nValue
        End Set
    End Property

    Property OutlienType() As Integer
        Get
            Return m_nOutlineType
        End Get
        Set(ByVal nValue As Integer)
            m_nOutlineType = nValue
        End Set
    End Property


    ''' <summary>
    ''' Setting Transparent applies the change at once through SetTransparent.
    ''' </summary>
    Property Transparent() As Boolean
        Get
            Return m_bTransparent
        End Get
        Set(ByVal bValue As Boolean)
            m_bTransparent = bValue
            SetTransparent()
        End Set
    End Property

    Private Sub frmPostit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Ctrl+Q shows the settings form; the text box and the launcher list have their own
        ' handlers with the same shortcut.
        If (e.KeyData And Keys.Control) = Keys.Control Then
            Select Case e.KeyCode
                Case Keys.Q
                    m_frmRundam.Show()
            End Select
        End If

    End Sub


    Private Sub frmPostit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Needs Owner to be a frmRundamBase. frmRundam is fetched before SetBorder because
        ' SetBorder reads its outline colours.
        m_frmRundamBase = CType(Me.Owner, frmRundamBase)
        m_frmRundam = m_frmRundamBase.frmRundam

        SetBorder(m_nOutlineType)

        ' All three pages get the same rectangle. For a 200 by 150 form that is Left 5, Top 21,
        ' Width 190, Height 124.
        AdjustControl(rtbText)
        AdjustControl(pbxPicture)
        AdjustControl(lvLauncher)

        ' The three mode icons share one spot, and the one in front marks the current page.
        pbxModePicture.Top = pbxModeText.Top
        pbxModePicture.Left = pbxModeText.Left
        pbxModeLauncher.Top = pbxModeText.Top
        pbxModeLauncher.Left = pbxModeText.Left

        pbxModeText.BringToFront()
        rtbText.BringToFront()

        ' The text page starts in front, matching the z-order set just above.
        m_nDisplayTop = PostitType.POSTIT_TEXT

        ' テキストエリア設定
        rtbText.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        rtbText.Font = New Font(My.Settings.Postit_Font, My.Settings.Postit_FontSize)
        rtbText.AllowDrop = True
        pbxPicture.AllowDrop = True

        ' コマンドイメージ非表示
        CmdImageVisibleAll(False)

        ' ランチャー
        Dim nLauncherView As Integer

        ' A missing LauncherView attribute, or a value other than ICON or TILE, falls back to
        ' large icons. A non-numeric value makes CInt throw.
        If m_xmlElm.HasAttribute("LauncherView") = False Then
            lvLauncher.View = View.LargeIcon
        Else
            nLauncherView = CInt(m_xmlElm.GetAttribute("LauncherView"))
            If nLauncherView = LauncherView.ICON Then
                lvLauncher.View = View.LargeIcon
            ElseIf nLauncherView = LauncherView.TILE Then
                lvLauncher.View = View.Tile
            Else
                lvLauncher.View = View.LargeIcon
            End If
        End If
        lvLauncher.LabelEdit = True
        ' Seven columns line up with the seven sub-items every launcher row carries: name, path
        ' and the five categories Atr1 to Atr5.
        lvLauncher.Columns.Add("Application")
        lvLauncher.Columns.Add("Path")

        lvLauncher.Columns.Add("Category1")
        lvLauncher.Columns.Add("Category2")
        lvLauncher.Columns.Add("Category3")
        lvLauncher.Columns.Add("Category4")
        lvLauncher.Columns.Add("Category5")

        ' ListViewItemSorterプロパティに、並び替えに使用するIComparerオブジェクトを指定
        lvLauncher.ListViewItemSorter = New ListViewLauncherComparer

        Dim xmlElmLauncherItem As XmlElement

        ' Each child element of the note becomes one launcher row, in document order.
        For Each xmlElmLauncherItem In m_xmlElm.ChildNodes
            DisplayLaunchIcon(xmlElmLauncherItem)
        Next

    End Sub

    ' 幅編集 SetBorder
    Public Sub SetBorder(ByVal nOutlineDef As Integer)

        ' Lays out the five border boxes for the current form size. An outline value above NOLINE
        ' paints them in the chosen outline colour, shows the top border and starts the sides just
        ' below it. Otherwise the top border is hidden, the sides start under the header strip,
        ' and every box takes the body colour so it blends in. Example for 200 by 150 with an
        ' outline: the right box is at Left 195, Top 5, Height 135; without an outline it is at
        ' Top 21, Height 119.
        Dim colorBorder As Color = Nothing

        Select Case nOutlineDef
            Case OutlineSetting.ASSIGN_COLOR_1
                colorBorder = m_frmRundam.pbxPIDefOutline1.BackColor
            Case OutlineSetting.ASSIGN_COLOR_2
                colorBorder = m_frmRundam.pbxPIDefOutline2.BackColor
            Case OutlineSetting.ASSIGN_COLOR_3
                colorBorder = m_frmRundam.pbxPIDefOutline3.BackColor
        End Select

        pbxPIRight.Left = Me.Width - WINDOW_BORDER_WIDTH
        pbxPIRight.Width = WINDOW_BORDER_WIDTH
        If nOutlineDef > OutlineSetting.NOLINE Then
            pbxPIRight.Top = WINDOW_BORDER_WIDTH
            pbxPIRight.Height = Me.Height - WINDOW_BORDER_WIDTH - WINDOW_SQURE_WIDTH
            pbxPIRight.BackColor = colorBorder
        Else
            pbxPIRight.Top = WINDOW_TITLE_WIDTH
            pbxPIRight.Height = Me.Height - WINDOW_TITLE_WIDTH - WINDOW_SQURE_WIDTH
            pbxPIRight.BackColor = rtbText.BackColor
        End If
        ' Only the right, bottom and bottom-right boxes get resize cursors and MouseMove handlers.
        ' The left and bottom-left boxes are painted but do not resize.
        pbxPIRight.Cursor = Cursors.SizeWE

        pbxPILeft.Left = 0
        pbxPILeft.Width = WINDOW_BORDER_WIDTH
        If nOutlineDef > OutlineSetting.NOLINE Then
            pbxPILeft.Top = WINDOW_BORDER_WIDTH
            pbxPILeft.Height = Me.Height - WINDOW_BORDER_WIDTH - WINDOW_SQURE_WIDTH
            pbxPILeft.BackColor = colorBorder
        Else
            pbxPILeft.Top = WINDOW_TITLE_WIDTH
            pbxPILeft.Height = Me.Height - WINDOW_TITLE_WIDTH - WINDOW_SQURE_WIDTH
            pbxPILeft.BackColor = rtbText.BackColor
        End If

        If nOutlineDef > OutlineSetting.NOLINE Then
            pbxPITop.Left = 0
            pbxPITop.Width = Me.Width
            pbxPITop.Top = 0
            pbxPITop.Height = WINDOW_BORDER_WIDTH
            pbxPITop.BackColor = colorBorder
            pbxPITop.Show()
        Else
            pbxPITop.BackColor = rtbText.BackColor
            pbxPITop.Hide()
        End If

        ' The bottom border runs between the two corner squares, from Left 10 with width equal to
        ' the form width minus 20, for example 180 on a 200-pixel form.
        pbxPIBottom.Left = WINDOW_SQURE_WIDTH
        pbxPIBottom.Width = Me.Width - (WINDOW_SQURE_WIDTH * 2)
        pbxPIBottom.Top = Me.Height - WINDOW_BORDER_WIDTH
        pbxPIBottom.Height = WINDOW_BORDER_WIDTH
        pbxPIBottom.Cursor = Cursors.SizeNS
        If nOutlineDef > OutlineSetting.NOLINE Then
            pbxPIBottom.BackColor = colorBorder
        Else
            pbxPIBottom.BackColor = rtbText.BackColor
        End If

        pbxPILeftBottom.Left = 0
        pbxPILeftBottom.Width = WINDOW_SQURE_WIDTH
        pbxPILeftBottom.Top = Me.Height - WINDOW_SQURE_WIDTH
        pbxPILeftBottom.Height = WINDOW_SQURE_WIDTH
        If nOutlineDef > OutlineSetting.NOLINE Then
            pbxPILeftBottom.BackColor = colorBorder
        Else
            pbxPILeftBottom.BackColor = rtbText.BackColor
        End If

        pbxPIRightBottom.Left = Me.Width - WINDOW_SQURE_WIDTH
        pbxPIRightBottom.Width = WINDOW_SQURE_WIDTH
        pbxPIRightBottom.Top = Me.Height - WINDOW_SQURE_WIDTH
        pbxPIRightBottom.Height = WINDOW_SQURE_WIDTH
        pbxPIRightBottom.Cursor = Cursors.SizeNWSE
        If nOutlineDef > OutlineSetting.NOLINE Then
            pbxPIRightBottom.BackColor = colorBorder
        Else
            pbxPIRightBottom.BackColor = rtbText.BackColor
        End If

    End Sub

    ' 寸法調整 AdjustControl
    Private Sub AdjustControl(ByVal ctrl As Control)

        ' Fits a page control inside the borders: it starts below the header strip and ends one
        ' border width above the bottom.
        ctrl.Left = WINDOW_BORDER_WIDTH
        ctrl.Width = Me.Width - WINDOW_SQURE_WIDTH
        ctrl.Top = WINDOW_TITLE_WIDTH
        ctrl.Height = Me.Height - WINDOW_TITLE_WIDTH - WINDOW_BORDER_WIDTH

    End Sub

    ' コマンドイメージ表示切替 CmdImageVisibleAll
    Public Sub CmdImageVisibleAll(ByVal bShow As Boolean)

        ' コマンドイメージ
        If bShow = True Then
            ' Shows or hides all seven command icons together. The double-click and menu toggles
            ' read pbxNewPostit.Visible as the state of the whole set.
            pbxDelete.Visible = True
            pbxNewPostit.Visible = True
            pbxChangeOutline.Visible = True
            pbxModeText.Visible = True
            pbxModePicture.Visible = True
            pbxModeLauncher.Visible = True
            pbxTransparent.Visible = True
        Else
            pbxDelete.Visible = False
            pbxNewPostit.Visible = False
            pbxChangeOutline.Visible = False
            pbxModeText.Visible = False
            pbxModePicture.Visible = False
            pbxModeLauncher.Visible = False
            pbxTransparent.Visible = False
        End If

    End Sub

    ' 画像ロード LoadPostitImage
    Public Function LoadPostitImage() As Boolean

        ' Returns True only when img\<GUID>.gif exists and has been loaded into the picture box. A
        ' missing img folder is created and reported as False, and a missing file also gives
        ' False.
        Dim fs As FileStream
        Dim strProgramPath As String = SystemConst.GetAppPath()
        Dim strFilePath As String
        Dim d As String = strProgramPath + "\img"
        If System.IO.Directory.Exists(d) = False Then
            System.IO.Directory.CreateDirectory(d)
            Return False
        End If

        strFilePath = d + "\" + m_GUID + ".gif"
        If System.IO.File.Exists(strFilePath) = False Then
            Return False
        Else
            ' The .gif is copied into a memory stream and closed right after, so the external
            ' editor can overwrite it; the image keeps the memory stream, which GDI+ reads from later.
            fs = New FileStream(strFilePath, FileMode.Open, FileAccess.Read)
            Dim ms As New MemoryStream()
            fs.CopyTo(ms)
            ms.Position = 0
            pbxPicture.Image = Image.FromStream(ms)
            fs.Close()
            Return True
        End If

    End Function


    ' 寸法調整 AdjustPicture
    Private Sub AdjustPicture()

        ' Gives the picture box the same rectangle that AdjustControl gives every page.
        pbxPicture.Left = WINDOW_BORDER_WIDTH
        pbxPicture.Width = Me.Width - WINDOW_SQURE_WIDTH
        pbxPicture.Top = WINDOW_TITLE_WIDTH
        pbxPicture.Height = Me.Height - WINDOW_TITLE_WIDTH - WINDOW_BORDER_WIDTH

    End Sub

    Private Sub tsmiSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSettings.Click
        m_frmRundam.Show()
    End Sub

    Private Sub frmPostit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        ' Double-clicking the form toggles the command icons, using pbxNewPostit's visibility as
        ' the current state of all seven.
        CmdImageVisibleAll(Not pbxNewPostit.Visible)
    End Sub

    Private Sub tsmiShowCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiShowCmd.Click
        CmdImageVisibleAll(Not pbxNewPostit.Visible)
    End Sub

    Private Sub frmPostit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPITop.MouseMove, MyBase.MouseMove

        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Moves the form by the cursor's offset from the press point. Because the window
            ' follows the cursor, e stays near the press point. Example: pressed at (30,10), an
            ' event at (35,12) shifts the window 5 right and 2 down.
            Me.Location = New Point(Me.Location.X + e.X - m_pointMouse.X, Me.Location.Y + e.Y - m_pointMouse.Y)
        End If

    End Sub


    ' マウスダウン位置を保持(移動・リサイズの基点)
    Private Sub frmPostit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPITop.MouseDown
        m_pointMouse = New Point(e.X, e.Y)
    End Sub

    ' 右枠ドラッグで幅変更(枠はドラッグ中動かないので、押した位置からの移動量を幅に反映)
    Private Sub BorderRH_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            Me.Width = pbxPIRight.Right + e.X - m_pointMouse.X
        End If
    End Sub

    ' 下枠ドラッグで高さ変更
    Private Sub BorderVB_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' The bottom border also stays in place during the drag, so the new height is its
            ' Bottom plus the vertical distance from the press point.
            Me.Height = pbxPIBottom.Bottom + e.Y - m_pointMouse.Y
        End If
    End Sub

    ' 右下角ドラッグで幅・高さ変更
    Private Sub BorderRB_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Both sizes come from the corner box, which stays put until SetBorder runs on
            ' MouseUp. Example: with the corner's Right at 200, pressed at X 4 and the cursor now
            ' at X 24, the width becomes 220.
            Me.Size = New Size(pbxPIRightBottom.Right + e.X - m_pointMouse.X, pbxPIRightBottom.Bottom + e.Y - m_pointMouse.Y)
        End If
    End Sub

    Private Sub Border_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPIRightBottom.MouseUp, pbxPIBottom.MouseUp, pbxPIRight.MouseUp
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' After a resize, SetBorder moves the border boxes to the new edges. Until then they
            ' keep their old places, which the resize arithmetic relies on.
            SetBorder(m_nOutlineType)
        End If
    End Sub

    Private Sub pbxPicture_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pbxPicture.DragEnter, rtbText.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops are accepted, shown as links.
            e.Effect = DragDropEffects.Link
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub pbxPicture_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pbxPicture.DragDrop, rtbText.DragDrop

        Dim FilesToJoin() As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
        Dim strFileName As String

        If m_nDisplayTop = PostitType.POSTIT_TEXT Then
            For Each strFileName In FilesToJoin
                ' Mono leaves the caret inside a multi-line insertion, so each line goes to the end
                rtbText.SelectionStart = rtbText.Text.Length
                rtbText.SelectedText = "file://" & strFileName & vbCrLf
            Next
        End If

        ' In picture mode only the first dropped file is used, and the owner saves the new
        ' picture. A file that cannot be read as an image cancels the drop with a message.
        If m_nDisplayTop = PostitType.POSTIT_IMAGE Then
            Try
                pbxPicture.Image = Image.FromFile(FilesToJoin(0))
                m_frmRundamBase.SavePostitImage(Me)
            Catch ex As Exception
                e.Effect = DragDropEffects.None
                MsgBox("このデータは画像として扱えません。", MsgBoxStyle.Exclamation, "エラー")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Records whether the press was a right press, so the matching MouseUp opens the menu only
    ''' when both ends of the click were right-button. A press on the text also gives it the
    ''' keyboard: under Mono a click activates no note, so only the note shown last had it.
    ''' </summary>
    Private Sub rtbText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbText.MouseDown, pbxPicture.MouseDown, MyBase.MouseDown
        If sender Is rtbText Then rtbText.Focus()
        If e.Button = MouseButtons.Right Then
            m_bIsMouseDownRight = True
        Else
            m_bIsMouseDownRight = False
        End If
    End Sub

    Private Sub pbxPicture_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxPicture.DoubleClick
        If lvLauncher.Items.Count > 0 Then
            ' Launches the first launcher row's path (sub-item 1) whichever page is in front. With
            ' no rows nothing happens.
            Call LauncherFunc.LaunchProgram(lvLauncher.Items(0).SubItems(1).Text, "")
        End If
    End Sub

    Private Sub pbxNewPostit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxNewPostit.Click
        m_frmRundamBase.NewPostit(Me)
    End Sub

    Private Sub pbxDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxDelete.Click
        ' Answering No keeps the note; otherwise the owner removes it before this window closes.
        If MsgBox("この付箋を削除しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "質問") = MsgBoxResult.No Then
            Return
        End If
        m_frmRundamBase.DeletePostit(Me)
        Me.Close()
    End Sub

    Private Sub pbxTextMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxModeText.Click
        ' The mode icons cycle the pages: the text icon switches to the picture, the picture icon
        ' to the launcher, and the launcher icon back to text. The icon in front belongs to the
        ' current page, so a click moves to the next one.
        ToImageMode()
    End Sub

    Private Sub pbxPictureMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxModePicture.Click
        toLauncherMode()
    End Sub

    Private Sub pbxModeLauncher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxModeLauncher.Click
        toTextMode()
    End Sub

    Public Sub ToImageMode()

        m_nDisplayTop = PostitType.POSTIT_IMAGE
        ToTop(m_nDisplayTop)

    End Sub

    Public Sub toTextMode()

        m_nDisplayTop = PostitType.POSTIT_TEXT
        ToTop(m_nDisplayTop)

    End Sub

    Public Sub toLauncherMode()

        m_nDisplayTop = PostitType.POSTIT_LAUNCHER
        ToTop(m_nDisplayTop)

    End Sub


    Public Sub ToTop(ByVal nDisplayType As Integer)
        ' Brings the page and its mode icon to the front. An unrecognised value changes no z-order
        ' but is still stored.
        Select Case nDisplayType
            Case PostitType.POSTIT_TEXT
                pbxModeText.BringToFront()
                rtbText.BringToFront()
            Case PostitType.POSTIT_IMAGE
                pbxModePicture.BringToFront()
                pbxPicture.BringToFront()
            Case PostitType.POSTIT_LAUNCHER
                pbxModeLauncher.BringToFront()
                lvLauncher.BringToFront()
        End Select
        m_nDisplayTop = nDisplayType        ' <- Bad Design ＊ 
    End Sub

    Private Sub pbxChangeOutline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxChangeOutline.Click

        ' Steps the outline style forward, wrapping after ASSIGN_COLOR_3 back to NOLINE, then
        ' redraws the borders in the new style.
        m_nOutlineType = m_nOutlineType + 1
        If m_nOutlineType > Rundam.OutlineSetting.ASSIGN_COLOR_3 Then
            m_nOutlineType = Rundam.OutlineSetting.NOLINE
        End If

        SetBorder(m_nOutlineType)

    End Sub

    Private Sub pbxTransparent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxTransparent.Click

        ' Toggles transparency and applies it at once.
        m_bTransparent = Not m_bTransparent
        SetTransparent()

    End Sub

    Private Sub rtbText_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbText.MouseUp, pbxPicture.MouseUp, MyBase.MouseUp

        ' Opens the menu only when the press was also right-button. The flag is cleared first, so
        ' one press opens at most one menu.
        If m_bIsMouseDownRight = False Then Exit Sub

        m_bIsMouseDownRight = False
        If (e.Button And MouseButtons.Right) = MouseButtons.Right Then
            SetCmsOperation()
            ' The point is in the sender's coordinates. For the picture box, rtbText serves as the
            ' anchor because both have the same bounds.
            If sender Is Me Then
                cmsOperation.Show(Me, New Point(e.X, e.Y))
            Else
                cmsOperation.Show(rtbText, New Point(e.X, e.Y))
            End If
        End If

    End Sub

    Private Sub SetCmsOperation()

        ' Rebuilds the operation menu each time before it is shown. Copy and Paste start disabled
        ' and each page enables what applies: text Copy needs a selection, picture Copy needs an
        ' image, and the launcher page enables only the launcher submenu, with a check on its
        ' current view style.
        tsmiPIPaste.Enabled = False
        tsmiPICopy.Enabled = False

        Select Case m_nDisplayTop
            Case PostitType.POSTIT_TEXT
                If rtbText.SelectedText.Length > 0 Then tsmiPICopy.Enabled = True
                If Clipboard.ContainsText() Then tsmiPIPaste.Enabled = True
                tsmiPITextInsert.Enabled = True
                tsmiImageEdit.Enabled = False
                tsmiImageSave.Enabled = False
                tsmiLauncher.Enabled = False
            Case PostitType.POSTIT_IMAGE
                If Me.pbxPicture.Image Is Nothing = False Then tsmiPICopy.Enabled = True
                If Clipboard.ContainsImage() Then tsmiPIPaste.Enabled = True
                tsmiPITextInsert.Enabled = False
                Dim strProgramPath As String = SystemConst.GetAppPath()
                Dim d As String = strProgramPath + "\img"
                Dim f As String = d + "\" + Me.m_GUID + ".gif"
                ' Image Edit and Save are offered only when img\<GUID>.gif exists, the file that
                ' tsmiEditImage_Click opens.
                If System.IO.File.Exists(f) Then
                    tsmiImageEdit.Enabled = True
                    tsmiImageSave.Enabled = True
                Else
                    tsmiImageEdit.Enabled = False
                    tsmiImageSave.Enabled = False
                End If
                tsmiLauncher.Enabled = False
            Case PostitType.POSTIT_LAUNCHER
                tsmiPICopy.Enabled = False
                tsmiPIPaste.Enabled = False
                tsmiPITextInsert.Enabled = False
                tsmiImageEdit.Enabled = False
                tsmiImageSave.Enabled = False
                tsmiLauncher.Enabled = True
                If lvLauncher.View = View.LargeIcon Then
                    tsmiLauncherStyleIcon.Checked = True
                    tsmiLauncherStyleITile.Checked = False
                Else
                    tsmiLauncherStyleIcon.Checked = False
                    tsmiLauncherStyleITile.Checked = True
                End If

        End Select

        ' Icon作成
        SetPostitIcon(tsmiPIColor1, m_frmRundam.lblPIDefBody1.BackColor)
        SetPostitIcon(tsmiPIColor2, m_frmRundam.lblPIDefBody2.BackColor)
        SetPostitIcon(tsmiPIColor3, m_frmRundam.lblPIDefBody3.BackColor)
        SetPostitIcon(tsmiPIColor4, m_frmRundam.lblPIDefBody4.BackColor)
        SetPostitIcon(tsmiPIColor5, m_frmRundam.lblPIDefBody5.BackColor)
        SetPostitIcon(tsmiPIColor6, m_frmRundam.lblPIDefBody6.BackColor)
        SetPostitIcon(tsmiPIColorFromCustom, m_frmRundam.pbxPostitBody.BackColor)

        ' 透過
        ' SetTransparent uses the body colour as TransparencyKey, so recolouring is blocked
        ' while transparent.
        tsmiPIColor1.Enabled = Not m_bTransparent
        tsmiPIColor2.Enabled = Not m_bTransparent
        tsmiPIColor3.Enabled = Not m_bTransparent
        tsmiPIColor4.Enabled = Not m_bTransparent
        tsmiPIColor5.Enabled = Not m_bTransparent
        tsmiPIColor6.Enabled = Not m_bTransparent
        tsmiPIColorFromCustom.Enabled = Not m_bTransparent
        tsmiPIColorToCustom.Enabled = Not m_bTransparent

        ' 属性
        tsmiSelectAttribute.DropDownItems.Clear()

        ' The category submenu is rebuilt from the settings form's category list, one item per
        ' entry, all handled by tsmiAttribute_Click.
        Dim strCategory As String
        Dim tsmiCategory As System.Windows.Forms.ToolStripMenuItem
        For Each strCategory In m_frmRundam.cmbxCategoryPostit.Items
            tsmiCategory = New System.Windows.Forms.ToolStripMenuItem(strCategory, Nothing, New System.EventHandler(AddressOf Me.tsmiAttribute_Click))
            tsmiSelectAttribute.DropDownItems.Add(tsmiCategory)
        Next
    End Sub

    Public Sub SetPostitIcon(ByVal tsmi As ToolStripMenuItem, ByVal rgb As System.Drawing.Color)
        ' Draws a 16 by 16 swatch of the colour. The menu item gets a copy, so the source bitmap,
        ' graphics and brush can all be disposed here.
        Dim bmp16 As New System.Drawing.Bitmap(16, 16)
        Dim g As Graphics = System.Drawing.Graphics.FromImage(bmp16)
        Dim gBrush As New System.Drawing.SolidBrush(rgb)
        g.FillRectangle(gBrush, g.VisibleClipBounds)
        tsmi.Image = New Bitmap(bmp16)
        bmp16.Dispose()
        g.Dispose()
        gBrush.Dispose()
    End Sub

    Private Sub tsmiAttribute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tsmiAttribute As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        ' Selects the first category in the settings list whose text equals the clicked item's
        ' text. With no match nothing changes.
        Dim nCnt As Integer = 0

        Dim strItem As String
        For Each strItem In m_frmRundam.cmbxCategoryPostit.Items
            If strItem = tsmiAttribute.Text Then
                m_frmRundam.cmbxCategoryPostit.SelectedIndex = nCnt
                Return
            End If
            nCnt = nCnt + 1
        Next

    End Sub

    Private Sub tsmiPICopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPICopy.Click
        ' Copies from the page in front only; the launcher page copies nothing.
        Select Case m_nDisplayTop
            Case PostitType.POSTIT_TEXT
                If rtbText.SelectedText.Length > 0 Then Clipboard.SetText(rtbText.SelectedText)
            Case PostitType.POSTIT_IMAGE
                If Me.pbxPicture.Image Is Nothing = False Then Clipboard.SetImage(Me.pbxPicture.Image)
        End Select
    End Sub

    Private Sub tsmiPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPIPaste.Click
        ' The text and image checks are independent. A clipboard holding both fills the text box
        ' and replaces the picture, whichever page is in front. A pasted image is saved by the
        ' owner at once.
        If Clipboard.ContainsText() Then
            Dim str As String = Clipboard.GetText()
            If rtbText.SelectedText.Length > 0 Then
                ' Setting SelectedText replaces the selection; emptying it first leaves Mono's caret
                ' at its old end.
                rtbText.SelectedText = str
            Else
                rtbText.SelectedText = str
            End If
        End If

        If Clipboard.ContainsImage() Then
            pbxPicture.Image = Clipboard.GetImage
            m_frmRundamBase.SavePostitImage(Me)
        End If
    End Sub

    Private Sub tsmiProperty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiProperty.Click

        Dim frmPIProperty As frmPostitProperty

        frmPIProperty = New frmPostitProperty
        ' The dialog gets the note element. On OK its five category boxes are written back to Atr1
        ' to Atr5, which must already exist as attributes.
        frmPIProperty.xmlElmThis = Me.m_xmlElm

        If frmPIProperty.ShowDialog() = Windows.Forms.DialogResult.OK Then

            m_xmlElm.Attributes("Atr1").Value = frmPIProperty.cbxCategory1.Text
            m_xmlElm.Attributes("Atr2").Value = frmPIProperty.cbxCategory2.Text
            m_xmlElm.Attributes("Atr3").Value = frmPIProperty.cbxCategory3.Text
            m_xmlElm.Attributes("Atr4").Value = frmPIProperty.cbxCategory4.Text
            m_xmlElm.Attributes("Atr5").Value = frmPIProperty.cbxCategory5.Text

            ' The selected category name is kept across the save, clear and reload so InitPostit
            ' can restore it. With nothing selected an empty name is passed.
            Dim strPreviousCategory As String = ""

            If m_frmRundam.cmbxCategoryPostit.SelectedIndex > -1 Then
                strPreviousCategory = m_frmRundam.cmbxCategoryPostit.Items(m_frmRundam.cmbxCategoryPostit.SelectedIndex)
            End If
            m_frmRundamBase.SavePostit()
            m_frmRundamBase.PostitClear()
            m_frmRundamBase.InitPostit(strPreviousCategory)
        End If
        frmPIProperty.Dispose()

    End Sub


#Region "色指定ハンドラ"

    Private Sub tsmiPIColor1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPIColor1.Click

        ' Each colour handler copies one preset's header and body colours to the form, pages and
        ' list. It then calls SetBorder, because borders without an outline take the body colour.
        Me.BackColor = m_frmRundam.pbxPIDefHead1.BackColor
        rtbText.BackColor = m_frmRundam.lblPIDefBody1.BackColor
        rtbText.ForeColor = m_frmRundam.lblPIDefBody1.ForeColor
        pbxPicture.BackColor = m_frmRundam.lblPIDefBody1.BackColor
        lvLauncher.ForeColor = m_frmRundam.lblPIDefBody1.ForeColor
        lvLauncher.BackColor = m_frmRundam.lblPIDefBody1.BackColor

        SetBorder(m_nOutlineType)

    End Sub

    Private Sub tsmiPIColor2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPIColor2.Click

        Me.BackColor = m_frmRundam.pbxPIDefHead2.BackColor
        rtbText.BackColor = m_frmRundam.lblPIDefBody2.BackColor
        rtbText.ForeColor = m_frmRundam.lblPIDefBody2.ForeColor
        pbxPicture.BackColor = m_frmRundam.lblPIDefBody2.BackColor
        lvLauncher.ForeColor = m_frmRundam.lblPIDefBody2.ForeColor
        lvLauncher.BackColor = m_frmRundam.lblPIDefBody2.BackColor

        SetBorder(m_nOutlineType)

    End Sub

    Private Sub tsmiPIColor3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPIColor3.Click

        Me.BackColor = m_frmRundam.pbxPIDefHead3.BackColor
        rtbText.BackColor = m_frmRundam.lblPIDefBody3.BackColor
        rtbText.ForeColor = m_frmRundam.lblPIDefBody3.ForeColor
        pbxPicture.BackColor = m_frmRundam.lblPIDefBody3.BackColor
        lvLauncher.ForeColor = m_frmRundam.lblPIDefBody3.ForeColor
        lvLauncher.BackColor = m_frmRundam.lblPIDefBody3.BackColor

        SetBorder(m_nOutlineType)

    End Sub

    Private Sub tsmiPIColor4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPIColor4.Click

        Me.BackColor = m_frmRundam.pbxPIDefHead4.BackColor
        rtbText.BackColor = m_frmRundam.lblPIDefBody4.BackColor
        rtbText.ForeColor = m_frmRundam.lblPIDefBody4.ForeColor
        pbxPicture.BackColor = m_frmRundam.lblPIDefBody4.BackColor
        lvLauncher.ForeColor = m_frmRundam.lblPIDefBody4.ForeColor
        lvLauncher.BackColor = m_frmRundam.lblPIDefBody4.BackColor

        SetBorder(m_nOutlineType)

    End Sub

    Private Sub tsmiPIColor5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPIColor5.Click

        Me.BackColor = m_frmRundam.pbxPIDefHead5.BackColor
        rtbText.BackColor = m_frmRundam.lblPIDefBody5.BackColor
        rtbText.ForeColor = m_frmRundam.lblPIDefBody5.ForeColor
        pbxPicture.BackColor = m_frmRundam.lblPIDefBody5.BackColor
        lvLauncher.ForeColor = m_frmRundam.lblPIDefBody5.ForeColor
        lvLauncher.BackColor = m_frmRundam.lblPIDefBody5.BackColor

        SetBorder(m_nOutlineType)

    End Sub

    Private Sub tsmiPIColor6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPIColor6.Click

        Me.BackColor = m_frmRundam.pbxPIDefHead6.BackColor
        rtbText.BackColor = m_frmRundam.lblPIDefBody6.BackColor
        rtbText.ForeColor = m_frmRundam.lblPIDefBody6.ForeColor
        pbxPicture.BackColor = m_frmRundam.lblPIDefBody6.BackColor
        lvLauncher.ForeColor = m_frmRundam.lblPIDefBody6.ForeColor
        lvLauncher.BackColor = m_frmRundam.lblPIDefBody6.BackColor

        SetBorder(m_nOutlineType)

    End Sub

    Private Sub tsmiPIColorCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPIColorFromCustom.Click

        Me.BackColor = m_frmRundam.pbxPostitHeader.BackColor
        rtbText.BackColor = m_frmRundam.pbxPostitBody.BackColor
        rtbText.ForeColor = m_frmRundam.ckbxPostitFontColor.ForeColor
        pbxPicture.BackColor = m_frmRundam.pbxPostitBody.BackColor
        lvLauncher.ForeColor = m_frmRundam.ckbxPostitFontColor.ForeColor
        lvLauncher.BackColor = m_frmRundam.pbxPostitBody.BackColor

        SetBorder(m_nOutlineType)

    End Sub

    Private Sub tsmiPIColorToCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPIColorToCustom.Click
        ' Copies this note's current colours into the custom colour controls of the settings form.
        m_frmRundam.pbxPostitHeader.BackColor = Me.BackColor
        m_frmRundam.ckbxPostitCtrlbar.BackColor = m_frmRundam.pbxPostitHeader.BackColor
        m_frmRundam.pbxPostitBody.BackColor = rtbText.BackColor
        m_frmRundam.ckbxPostitBody.BackColor = m_frmRundam.pbxPostitBody.BackColor
        m_frmRundam.ckbxPostitBody.ForeColor = rtbText.ForeColor
        m_frmRundam.ckbxPostitFontColor.ForeColor = rtbText.ForeColor
        m_frmRundam.ckbxPostitFontColor.BackColor = m_frmRundam.pbxPostitBody.BackColor
        m_frmRundam.ckbxPostitBody.ForeColor = rtbText.ForeColor

        ' The check boxes are cleared, and ckbxPostitBody is turned off and then on, so its
        ' Checked value always changes and its CheckedChanged event fires even if it was already
        ' checked.
        If m_frmRundam.ckbxPostitCtrlbar.Checked Then
            m_frmRundam.ckbxPostitCtrlbar.Checked = False
        End If
        If m_frmRundam.ckbxPostitFontColor.Checked Then
            m_frmRundam.ckbxPostitFontColor.Checked = False
        End If
        If m_frmRundam.ckbxPostitOutline.Checked Then
            m_frmRundam.ckbxPostitOutline.Checked = False
        End If
        If m_frmRundam.ckbxPostitBody.Checked Then
            m_frmRundam.ckbxPostitBody.Checked = False
        End If
        m_frmRundam.ckbxPostitBody.Checked = True
    End Sub

#End Region


#Region "ランチャーハンドラ"

    ' レジストリ初期アイコン登録
    Private Sub tsmiRegitsInitIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRegitsInitIcon.Click

        Dim strProgramPath As String
        Dim strSystemDirectory As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
        ' This is the parent of the system folder, where notepad.exe is looked for. For example,
        ' C:\Windows\System32 gives C:\Windows.
        ' Mono gives no system folder (""), which leaves no parent.
        Dim strProgramDirectory As String = strSystemDirectory.Substring(0, Math.Max(0, strSystemDirectory.LastIndexOf("\")))

        If m_frmRundam.ckbxNotePad.Checked = True Then
            strProgramPath = strProgramDirectory + "\notepad.exe"
            RegistLauncher(strProgramPath, "メモ帳")
        End If

        If m_frmRundam.ckbxCalc.Checked = True Then
            ' The other three programs are looked for in the system folder itself. A path that
            ' does not exist is skipped silently by RegistLauncher.
            strProgramPath = strSystemDirectory + "\calc.exe"
            RegistLauncher(strProgramPath, "電卓")
        End If

        If m_frmRundam.ckbxPaint.Checked = True Then
            strProgramPath = strSystemDirectory + "\mspaint.exe"
            RegistLauncher(strProgramPath, "ペイント")
        End If

        If m_frmRundam.ckbxDos.Checked = True Then
            strProgramPath = strSystemDirectory + "\cmd.exe"
            RegistLauncher(strProgramPath, "コマンドプロンプト")
        End If

    End Sub

    ' ランチャー アイコンスタイル
    Private Sub tsmiLauncherStyleIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLauncherStyleIcon.Click
        ' The view style applies to this window only; nothing here writes it back to the
        ' LauncherView attribute.
        lvLauncher.View = View.LargeIcon
    End Sub

    ' ランチャータイルスタイル 
    Private Sub tsmiLauncherStyleITile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLauncherStyleITile.Click
        lvLauncher.View = View.Tile
    End Sub

    ' Calo連携起動
    Private Sub tsmiLaunchCalo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLaunchCalo.Click
        ' The note file is saved first, so the file handed to Calo holds this note's current
        ' state. The arguments are the quoted note file path followed by the quoted GUID.
        m_frmRundamBase.SavePostit()
        Dim strProgramPath As String = SystemConst.GetAppPath()
        Dim strArguments As String = """" + strProgramPath + "\" + SystemConst.POSTIT_FILE + """ """ + m_GUID + """"

        ' Caloプロセス起動
        ProcessLaunch(Path.Combine(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), "Calo.exe"), strArguments, AddressOf proc_CalotExited)

    End Sub


    ' Processを起動する
    Private Sub ProcessLaunch(ByVal strProgramPath As String, ByVal strArguments As String, e As EventHandler)
        ' Starts the program and attaches the given Exited handler. SynchronizingObject = Me makes
        ' Exited run on this form's UI thread, and EnableRaisingEvents must be True for Exited to
        ' fire. A start failure shows the exception message.
        Dim psi As New System.Diagnostics.ProcessStartInfo
        psi.FileName = strProgramPath
        psi.Arguments = strArguments

        Try

            Dim proc As New System.Diagnostics.Process
            proc.StartInfo.FileName = strProgramPath
            proc.StartInfo.Arguments = strArguments

            proc.SynchronizingObject = Me
            AddHandler proc.Exited, e
            proc.EnableRaisingEvents = True

            proc.Start()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "プログラム実行エラー")
        End Try
    End Sub

    ' 完了イベント(画像編集)
    Private Sub proc_GEditExited(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Stops and drops the watcher when the editor exits, which also allows the next edit to
        ' start.
        If m_WatcherGEdit Is Nothing = False Then
            m_WatcherGEdit.EnableRaisingEvents = False
            m_WatcherGEdit.Dispose()
            m_WatcherGEdit = Nothing
        End If
    End Sub

    ' 完了イベント
    Private Sub proc_CalotExited(ByVal sender As Object, ByVal e As System.EventArgs)
        ' After Calo exits, launcher rows whose path no longer exists are removed and the note is
        ' saved again.
        RemoveProcessedIcons()
        m_frmRundamBase.SavePostit()
    End Sub

    Private Sub rtbText_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtbText.LinkClicked
        ' Clicking a detected link in the text launches the link text.
        LauncherFunc.LaunchProgram(e.LinkText, "")
    End Sub


    Private Sub tsmiPIFilePrefixInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPIFilePrefixInsert.Click
        rtbText.SelectedText = "file://"
    End Sub

    Private Sub tsmiHttpPrefixInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiHttpPrefixInsert.Click
        rtbText.SelectedText = "http://"
    End Sub

    Private Sub SetTransparent()

        ' With transparency on, the form's back colour and TransparencyKey both become the body
        ' colour, so every pixel of that colour, in the header and the body, becomes see-through.
        ' Turning it off restores the saved key; the form's back colour keeps the body colour.
        If m_bTransparent Then
            m_colorTransparent = Me.TransparencyKey
            Me.BackColor = rtbText.BackColor
            Me.TransparencyKey = rtbText.BackColor
        Else
            Me.TransparencyKey = m_colorTransparent
        End If

    End Sub


#Region "画像編集ハンドラ"

    Private Sub tsmiEditImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImageEdit.Click

        ' 画像ファイル特定
        Dim strProgramPath As String = SystemConst.GetAppPath()
        ' The picture must already exist as img\<GUID>.gif, because the editor is opened on that
        ' file directly.
        Dim d As String = strProgramPath + "\img"
        Dim strFilePath As String = d + "\" + m_GUID + ".gif"
        If System.IO.File.Exists(strFilePath) = False Then
            MsgBox("イメージファイルがありません。", MsgBoxStyle.Critical, "エラー")
            Return
        End If

        Dim strGEditProgram As String

        ' スタンダードグレードでは画像編集ソフトとしてPaintを使用
        If m_frmRundamBase.Grade = SystemConst.GRADE_STANDARD Then
            Dim strProgramDirectory As String
            strProgramDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
            strGEditProgram = strProgramDirectory & "\mspaint.exe"
        Else
            strGEditProgram = My.Settings.Postit_GEditProgram
        End If

        ' An editor path that does not exist on disk, including an empty setting, stops here with
        ' a message.
        If System.IO.File.Exists(strGEditProgram) = False Then
            MsgBox("画像編集ソフトが設定されていません。", MsgBoxStyle.Critical, "エラー")
            Return
        End If

        ' Only one edit runs at a time; the watcher doubles as the flag that an editor is running.
        If m_WatcherGEdit Is Nothing = False Then
            MsgBox("画像編集ソフトを二重起動しようとしました。", MsgBoxStyle.Critical, "警告")
            Return
        End If
        ' The watcher fires only on last-write changes to this note's .gif. SynchronizingObject
        ' puts its events on the UI thread, so watcher_Changed can update the picture box.
        m_WatcherGEdit = New FileSystemWatcher()

        m_WatcherGEdit.Path = d
        m_WatcherGEdit.NotifyFilter = NotifyFilters.LastWrite

        m_WatcherGEdit.Filter = m_GUID & ".gif"
        m_WatcherGEdit.SynchronizingObject = Me

        ' Add event handlers.
        AddHandler m_WatcherGEdit.Changed, AddressOf watcher_Changed

        m_WatcherGEdit.EnableRaisingEvents = True

        ProcessLaunch(strGEditProgram, """" & strFilePath & """", AddressOf proc_GEditExited)

    End Sub

    Private Sub watcher_Changed(ByVal source As Object, ByVal e As FileSystemEventArgs)

        ' Runs on the UI thread, so the half-second pause blocks the window. Changed can fire
        ' several times per save and while the file is still being written, and each event reloads
        ' the picture.
        System.Threading.Thread.Sleep(500)
        LoadPostitImage()

    End Sub

#End Region

    Private Function InitLauncher(ByVal strCategory As String) As Boolean

        ' Refills the launcher list only when no category is selected, and returns True in every
        ' case.
        If m_frmRundam.cmbxCategoryPostit.SelectedIndex = -1 Then
            DisplaySelectedIcons()
        End If

        Return True

    End Function


    Private Sub lvLauncher_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvLauncher.AfterLabelEdit

        ' A Nothing label means the edit ended without a change. An empty name is refused and the
        ' old text kept. Otherwise the new name is written to the Name attribute of the selected
        ' row's element.
        If e.Label Is Nothing Then
            Exit Sub
        End If

        If e.Label.Length = 0 Then
            e.CancelEdit = True
            Exit Sub
        End If

        Dim lvItemSelected As ListViewItem = lvLauncher.SelectedItems(0)
        Dim xmlElmLauncherItem As XmlElement = CType(lvItemSelected.Tag, XmlElement)
        xmlElmLauncherItem.Attributes("Name").Value = e.Label()

    End Sub

    Private Sub lvLauncher_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLauncher.DoubleClick
        ' Launches the path of the first selected row.
        LauncherFunc.LaunchProgram(lvLauncher.SelectedItems(0).SubItems(1).Text, "")
    End Sub

    Private Sub lvLauncher_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvLauncher.DragEnter

        ' Entering clears the previous drop target. File drops are shown as links, and the window
        ' stays on top for the drag until DragDrop or DragLeave clears TopMost.
        m_lvItemTarget = Nothing
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = System.Windows.Forms.DragDropEffects.Link
            lvLauncher.Focus()    ' クリックテスト
        Else
            e.Effect = System.Windows.Forms.DragDropEffects.None
        End If
        Me.TopMost = True
    End Sub


    Private Sub lvLauncher_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvLauncher.DragOver

        Dim lvItemSelected As ListViewItem
        Dim lviTarget As ListViewItem = Nothing

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            If e.Effect <> System.Windows.Forms.DragDropEffects.None Then
                ' For files from outside, the item under the cursor is selected as the target and
                ' the previous target is deselected; dropping there passes the files to that
                ' item's program. During this list's own outgoing drag no target is chosen.
                If Me.m_bIncomming Then

                    ' ドロップ先のアイテム取得
                    Dim p As Point = lvLauncher.PointToClient(New Point(e.X, e.Y))
                    lviTarget = lvLauncher.GetItemAt(p.X, p.Y)

                    If Not m_lvItemTarget Is Nothing Then
                        If m_lvItemTarget IsNot lviTarget Then
                            m_lvItemTarget.Selected = False
                        End If
                    End If

                    If lviTarget IsNot Nothing Then
                        m_lvItemTarget = lviTarget
                        m_lvItemTarget.Selected = True
                    End If

                End If
                Return
            End If
        Else
            ' Without files, only a drag of this list's selected rows is allowed, as a move.
            ' Dropping onto one of the dragged rows is refused. Otherwise the row under the cursor
            ' is tinted aqua, and when the cursor moves to another row the previous one gets its
            ' saved colour back.
            e.Effect = DragDropEffects.Move

            ' ドラッグしているデータにListViewの選択アイテムが含まれているかを調べる
            If e.Data.GetDataPresent(GetType(ListView.SelectedListViewItemCollection)) Then
                If e.Effect <> System.Windows.Forms.DragDropEffects.None Then

                    ' ドロップ先のアイテム取得
                    Dim p As Point = lvLauncher.PointToClient(New Point(e.X, e.Y))
                    lviTarget = lvLauncher.GetItemAt(p.X, p.Y)

                    If lviTarget Is Nothing = False Then
                        ' ドロップ先が選択後のものならDrop禁止
                        For Each lvItemSelected In lvLauncher.SelectedItems
                            If lvItemSelected Is lviTarget Then
                                e.Effect = DragDropEffects.None
                                Exit For
                            End If
                        Next

                        If e.Effect <> System.Windows.Forms.DragDropEffects.None Then
                            If m_lvItemHighLight Is Nothing Then
                                m_colorPrevLvItemHighLight = lviTarget.SubItems(0).BackColor
                                lviTarget.SubItems(0).BackColor = Color.Aqua
                                m_lvItemHighLight = lviTarget
                            Else
                                If m_lvItemHighLight IsNot lviTarget Then
                                    m_lvItemHighLight.SubItems(0).BackColor = m_colorPrevLvItemHighLight
                                    m_colorPrevLvItemHighLight = lviTarget.SubItems(0).BackColor
                                    lviTarget.SubItems(0).BackColor = Color.Aqua
                                    m_lvItemHighLight = lviTarget
                                End If
                            End If
                        End If
                    End If

                Else
                    e.Effect = System.Windows.Forms.DragDropEffects.None
                End If
            Else
                e.Effect = System.Windows.Forms.DragDropEffects.None
            End If
        End If

    End Sub

    Private Sub lvLauncher_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvLauncher.DragDrop

        ' Anything other than files or this list's selected rows is ignored. The drop ends the
        ' on-top state set in DragEnter and calls the owner's SetIconTopMost.
        If (e.Data.GetDataPresent(DataFormats.FileDrop) = False) And (e.Data.GetDataPresent(GetType(ListView.SelectedListViewItemCollection)) = False) Then
            Exit Sub
        End If

        Me.TopMost = False
        m_frmRundamBase.SetIconTopMost()

        Dim lvItem As ListViewItem = Nothing

        'ドロップされたデータがファイルのとき
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop) Then
            Dim colFiles() As String = CType(e.Data.GetData(System.Windows.Forms.DataFormats.FileDrop), String())


            ' ドロップ箇所
            lvItem = Nothing
            Dim p As Point = lvLauncher.PointToClient(New Point(e.X, e.Y))
            Dim lvTarget As ListViewItem = lvLauncher.GetItemAt(p.X, p.Y)
            Dim strFile As String


            ' Dropped on a row, each file is passed, quoted, as an argument to that row's program.
            ' Dropped on empty space, each file or folder is registered under its name. At the
            ' standard grade, registration stops with a message once the list holds
            ' GRADE_LIMIT_LAUNCHER_ICONS rows, keeping those already added.
            For Each strFile In colFiles
                If lvTarget Is Nothing = False Then
                    LauncherFunc.LaunchProgram(lvTarget.SubItems(1).Text, """" & strFile & """")
                Else
                    If m_frmRundamBase.Grade = SystemConst.GRADE_STANDARD Then
                        If lvLauncher.Items.Count >= SystemConst.GRADE_LIMIT_LAUNCHER_ICONS Then
                            MsgBox("このグレードで登録できるアイコン数は" & SystemConst.GRADE_LIMIT_LAUNCHER_ICONS & "までです。", MsgBoxStyle.Critical, "エラー")
                            Exit For
                        End If
                    End If
                    RegistLauncher(strFile, Path.GetFileName(strFile))
                End If
            Next
            ' Only registration changes the note, so only then is it saved.
            If lvTarget Is Nothing Then
                m_frmRundamBase.SavePostit()
            End If
        End If


        ' ドロップデータに選択アイテムがあったとき
        If e.Data.GetDataPresent(GetType(ListView.SelectedListViewItemCollection)) Then
            ' Any aqua tint from DragOver is undone before the rows move.
            If m_lvItemHighLight Is Nothing = False Then
                m_lvItemHighLight.SubItems(0).BackColor = m_colorPrevLvItemHighLight
            End If
            m_lvItemHighLight = Nothing

            'ドラッグしているデータからListViewの選択アイテムを取得
            Dim itemTransfered As ListView.SelectedListViewItemCollection = CType(e.Data.GetData(GetType(ListView.SelectedListViewItemCollection)), ListView.SelectedListViewItemCollection)
            Dim xmlElmIconTransfered As XmlElement
            Dim xmlElmItem As XmlElement
            Dim xmlElmClone As XmlElement
            Dim lvItemIconTransfered As ListViewItem
            Dim xmlElmDestItem As XmlElement

            xmlElmItem = m_xmlElm

            ' ドロップ箇所
            lvItem = Nothing
            Dim p As Point = lvLauncher.PointToClient(New Point(e.X, e.Y))
            Dim lvTarget As ListViewItem = lvLauncher.GetItemAt(p.X, p.Y)

            ' ListViewの選択アイテムをすべて入れ替え
            For Each lvItemIconTransfered In itemTransfered

                ' Launcher アイコンをソースから分離
                xmlElmIconTransfered = CType(lvItemIconTransfered.Tag, XmlElement)
                xmlElmClone = CType(xmlElmIconTransfered.CloneNode(True), XmlElement)

                ' Launcher Iconクローン作成
                lvItem = CType(lvItemIconTransfered.Clone, ListViewItem)
                lvItem.Tag = xmlElmClone

                ' Launcher Iconドロップ先挿入
                If lvTarget Is Nothing Then
                    xmlElmItem.AppendChild(xmlElmClone)
                    lvLauncher.Items.Add(lvItem)
                Else
                    xmlElmDestItem = CType(lvTarget.Tag, XmlElement)
                    xmlElmItem.InsertBefore(xmlElmClone, xmlElmDestItem)
                    lvLauncher.Items.Insert(lvTarget.Index, lvItem)
                End If

                ' Launcher アイコンをソースから削除
                xmlElmItem.RemoveChild(xmlElmIconTransfered)
                lvItemIconTransfered.Remove()


            Next

        End If

    End Sub

    Private Sub lvLauncher_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLauncher.DragLeave
        ' Leaving ends the on-top state and restores any tinted row.
        Me.TopMost = False
        If m_lvItemHighLight Is Nothing = False Then
            m_lvItemHighLight.SubItems(0).BackColor = m_colorPrevLvItemHighLight
        End If
        m_lvItemHighLight = Nothing
    End Sub

    Private Sub lvLauncher_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvLauncher.ItemDrag

        Dim dragEffect As DragDropEffects
        Dim itemSelected As ListView.SelectedListViewItemCollection = lvLauncher.SelectedItems

        ' ドラッグ開始(移動)
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' With Ctrl held, the selected rows are dragged as a move within the list, handled by
            ' DragOver and DragDrop. The flag is cleared once the drag ends.
            If m_bCtrlKey = True Then
                dragEffect = lvLauncher.DoDragDrop(itemSelected, DragDropEffects.Move)
                m_bCtrlKey = False
                Exit Sub
            End If
        End If

        ' ドラッグ開始(アプリケーション起動)
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' In tile view without Ctrl, the selected rows' paths are dragged out as a file drop;
            ' in icon view without Ctrl nothing is dragged. m_bIncomming stays False for the whole
            ' blocking DoDragDrop. Afterwards, rows whose path no longer exists are removed.
            If lvLauncher.View = View.Tile Then
                If lvLauncher.SelectedItems.Count > 0 Then
                    ' ドラッグが始まった場合、選択中のアイコンすべてのファイル名を格納した配列を作成する
                    Dim arrayFilePath(lvLauncher.SelectedItems.Count - 1) As String
                    Dim nKey As Integer = 0
                    Dim item2 As ListViewItem
                    For Each item2 In lvLauncher.SelectedItems
                        arrayFilePath(nKey) = item2.SubItems(1).Text
                        nKey = nKey + 1
                    Next

                    m_bIncomming = False

                    Dim objFiles As New DataObject(DataFormats.FileDrop, arrayFilePath)
                    dragEffect = lvLauncher.DoDragDrop(objFiles, DragDropEffects.All)
                    m_bIncomming = True

                    ' リストから 存在しないアイコン削除
                    RemoveProcessedIcons()

                End If
            End If
        End If

    End Sub

    Private Sub RemoveProcessedIcons()

        Dim lvItem As ListViewItem
        For Each lvItem In lvLauncher.Items
            ' Rows keyed Folder are checked as folders and all other rows as files. A row whose
            ' path is gone loses both its XML element and its list entry.
            If lvItem.ImageKey = "Folder" Then
                If System.IO.Directory.Exists(lvItem.SubItems(1).Text) = False Then
                    DeleteLauncherItem(lvItem)
                End If
            Else
                If System.IO.File.Exists(lvItem.SubItems(1).Text) = False Then
                    DeleteLauncherItem(lvItem)
                End If
            End If
        Next

    End Sub

    Private Sub lvLauncher_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvLauncher.MouseDown
        ' rtbText_MouseDown と同じく、クリックでキーボードを受け取る(Ctrl+ドラッグ、名前の変更)
        lvLauncher.Focus()
        If e.Button = MouseButtons.Right Then
            m_bIsMouseDownRight = True
        Else
            m_bIsMouseDownRight = False
        End If

    End Sub

    Private Sub lvLauncher_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvLauncher.MouseUp
        If m_bIsMouseDownRight = False Then
            Exit Sub
        End If
        m_bIsMouseDownRight = False

        ' 右クリック時コンテキスト表示
        If e.Button = MouseButtons.Right Then
            Dim lvItemSelected As ListViewItem = Nothing
            ' Right-clicking a row opens the launcher item menu. Empty space opens the note's
            ' operation menu, rebuilt first.
            lvItemSelected = lvLauncher.GetItemAt(e.X, e.Y)
            If lvItemSelected Is Nothing = False Then
                cmsLauncher.Show(lvLauncher, New Point(e.X, e.Y))
            Else
                SetCmsOperation()
                cmsOperation.Show(lvLauncher, New Point(e.X, e.Y))
            End If

        End If
    End Sub

    ''' <summary>
    ''' 属性で絞った状態でランチャー項目を表示
    ''' </summary>
    Private Sub DisplaySelectedIcons()

        ' Clears and refills the list from the note element. A child is shown when any of Atr1 to
        ' Atr5 is either non-blank and equal to the selected category text, or exactly "[Always]".
        ' The GoTo jumps skip the bAdd = True of a slot that meets neither test. Example: under
        ' category Work, an item with Atr1 empty and Atr2 Work is shown, and an item with
        ' "[Always]" in any slot shows under every category.
        Dim xmlElmChild As XmlElement
        Dim xmlElmPostitArea As XmlElement = m_xmlElm

        lvLauncher.Items.Clear()

        Dim bAdd As Boolean
        Dim strCondition As String

        For Each xmlElmChild In xmlElmPostitArea.ChildNodes

            bAdd = False

            strCondition = xmlElmChild.GetAttribute("Atr1")
            If strCondition.Trim.Length > 0 AndAlso strCondition = m_frmRundam.cmbxCategoryPostit.Text Then
            Else
                If strCondition = "[Always]" Then
                Else
                    GoTo AtrEnd1
                End If
            End If
            bAdd = True
AtrEnd1:
            strCondition = xmlElmChild.GetAttribute("Atr2")
            If strCondition.Trim.Length > 0 AndAlso strCondition = m_frmRundam.cmbxCategoryPostit.Text Then
            Else
                If strCondition = "[Always]" Then
                Else
                    GoTo AtrEnd2
                End If
            End If
            bAdd = True
AtrEnd2:

            strCondition = xmlElmChild.GetAttribute("Atr3")
            If strCondition.Trim.Length > 0 AndAlso strCondition = m_frmRundam.cmbxCategoryPostit.Text Then
            Else
                If strCondition = "[Always]" Then
                Else
                    GoTo AtrEnd3
                End If
            End If
            bAdd = True
AtrEnd3:

            strCondition = xmlElmChild.GetAttribute("Atr4")
            If strCondition.Trim.Length > 0 AndAlso strCondition = m_frmRundam.cmbxCategoryPostit.Text Then
            Else
                If strCondition = "[Always]" Then
                Else
                    GoTo AtrEnd4
                End If
            End If
            bAdd = True
AtrEnd4:

            strCondition = xmlElmChild.GetAttribute("Atr5")
            If strCondition.Trim.Length > 0 AndAlso strCondition = m_frmRundam.cmbxCategoryPostit.Text Then
            Else
                If strCondition = "[Always]" Then
                Else
                    GoTo AtrEnd5
                End If
            End If
            bAdd = True
AtrEnd5:
            ' An empty category text shows every item.
            If m_frmRundam.cmbxCategoryPostit.Text = "" Then
                bAdd = True
            End If
            If bAdd = True Then
                DisplayLaunchIcon(xmlElmChild)
            End If

        Next

    End Sub

    Private Sub lvLauncher_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvLauncher.KeyDown

        ' The Ctrl flag is reset on every key press and set again while Ctrl is held. Ctrl+A
        ' selects every row, and Delete removes the selected rows from both the list and the XML.
        m_bCtrlKey = False
        If (e.KeyData And Keys.Control) = Keys.Control Then
            m_bCtrlKey = True

            Select Case e.KeyCode
                Case Keys.A
                    ' 全選択
                    Dim itemx As ListViewItem
                    For Each itemx In lvLauncher.Items
                        itemx.Selected = True
                    Next
                Case Keys.Q
                    m_frmRundam.Show()
            End Select
        End If

        If e.KeyCode = Keys.Delete Then
            DeleteLauncherItems()
        End If

    End Sub

    Private Sub lvLauncher_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvLauncher.KeyUp
        ' Releasing any key ends the Ctrl state that ItemDrag reads.
        m_bCtrlKey = False
    End Sub

    ' アイコン選択削除 DeleteLauncherItems
    Public Function DeleteLauncherItems() As Boolean

        ' Deletes each selected row through DeleteLauncherItem and returns True.
        Dim lviSeleted As ListViewItem
        For Each lviSeleted In lvLauncher.SelectedItems
            DeleteLauncherItem(lviSeleted)
        Next

        Return True

    End Function

    Private Sub DeleteLauncherItem(ByVal lvItem As ListViewItem)

        ' The row's Tag must be its XmlElement. The element is removed from whatever parent it
        ' has, then the row is removed from the list.
        Dim xmlElmLauncherItem As XmlElement = CType(lvItem.Tag, XmlElement)

        ' xml削除
        xmlElmLauncherItem.ParentNode.RemoveChild(xmlElmLauncherItem)

        ' アイコン削除
        lvItem.Remove()
    End Sub

    Private Sub tsmiLauncherProperty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLauncherProperty.Click

        Dim frmLauncherPI As New frmLauncherProperty()
        ' Needs a selected row. The dialog gets the row's name, its path and the image stored
        ' under the path key; on OK only the row's text is updated here.
        Dim lvItemSelected As ListViewItem = lvLauncher.SelectedItems(0)
        frmLauncherPI.txbName.Text = lvLauncher.SelectedItems(0).Text
        frmLauncherPI.txbLink.Text = lvLauncher.SelectedItems(0).SubItems(1).Text
        frmLauncherPI.pbxIcon.Image = ImageList1.Images(frmLauncherPI.txbLink.Text)
        frmLauncherPI.lvItemThis = lvItemSelected
        If frmLauncherPI.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            lvItemSelected.Text = frmLauncherPI.txbName.Text
        End If

        frmLauncherPI.Dispose()


    End Sub

    ' ランチャーに起動アイコン登録
    Public Sub RegistLauncher(ByVal strFilePath As String, ByVal strName As String)

        ' A path that is neither an existing file nor an existing folder is ignored. A file uses
        ' its own path as image key, with its associated icon extracted once per path into
        ' ImageList1. A folder uses the shared Folder key. An icon that cannot be extracted aborts
        ' with a message.
        If System.IO.File.Exists(strFilePath) = False Then
            If System.IO.Directory.Exists(strFilePath) = False Then
                Return
            End If
        End If

        Dim strFileKey As String
        If File.Exists(strFilePath) Then
            strFileKey = strFilePath
        Else
            strFileKey = "Folder"
        End If

        ' アイコン決定
        If File.Exists(strFilePath) Then
            If Me.ImageList1.Images.ContainsKey(strFilePath) = False Then
                Try
                    Dim icon As Icon = Icon.ExtractAssociatedIcon(strFilePath)
                    Me.ImageList1.Images.Add(strFilePath, icon)
                Catch ex As Exception
                    MsgBox(ex.Message(), MsgBoxStyle.Critical, "エラー")
                    Return
                End Try
            End If
        Else
            strFileKey = "Folder"
        End If

        Dim lv As ListViewItem = Me.lvLauncher.Items.Add(strName, strFileKey)
        Dim strCategory As String = ""
        ' Atr1 takes the selected category only when the index is above 0, so both the first entry
        ' and no selection give an empty category.
        If m_frmRundam.cmbxCategoryPostit.SelectedIndex > 0 Then
            strCategory = m_frmRundam.cmbxCategoryPostit.Items(m_frmRundam.cmbxCategoryPostit.SelectedIndex)
        End If
        ' Sub-items follow the column order: path, then Atr1 to Atr5, with only Atr1 filled for a
        ' new row.
        lv.SubItems.Add(strFilePath)
        lv.SubItems.Add(strCategory)
        lv.SubItems.Add("")
        lv.SubItems.Add("")
        lv.SubItems.Add("")
        lv.SubItems.Add("")

        ' XML反映
        LauncherAddNewIconXml(lv)

    End Sub

    Public Sub LauncherAddNewIconXml(ByVal row As ListViewItem)

        Dim xmlDoc As XmlDocument
        Dim xmlElmParent As XmlElement
        Dim xmlElmLauncherItem As XmlElement
        Dim xmlAttr As XmlAttribute

        ' Builds a LauncherItem element with Name, Path and Atr1 to Atr5 taken from sub-items 0 to
        ' 6. It appends the element to the note element and stores it in the row's Tag, the link
        ' every later rename, move and delete relies on.
        xmlElmParent = Me.m_xmlElm
        xmlDoc = xmlElmParent.OwnerDocument
        xmlElmLauncherItem = xmlDoc.CreateElement("LauncherItem")
        xmlAttr = xmlDoc.CreateAttribute("Name")
        xmlAttr.Value = row.Text
        xmlElmLauncherItem.Attributes.Append(xmlAttr)

        xmlAttr = xmlDoc.CreateAttribute("Path")
        xmlAttr.Value = row.SubItems(1).Text
        xmlElmLauncherItem.Attributes.Append(xmlAttr)

        xmlAttr = xmlDoc.CreateAttribute("Atr1")
        xmlAttr.Value = row.SubItems(2).Text
        xmlElmLauncherItem.Attributes.Append(xmlAttr)

        xmlAttr = xmlDoc.CreateAttribute("Atr2")
        xmlAttr.Value = row.SubItems(3).Text
        xmlElmLauncherItem.Attributes.Append(xmlAttr)

        xmlAttr = xmlDoc.CreateAttribute("Atr3")
        xmlAttr.Value = row.SubItems(4).Text
        xmlElmLauncherItem.Attributes.Append(xmlAttr)

        xmlAttr = xmlDoc.CreateAttribute("Atr4")
        xmlAttr.Value = row.SubItems(5).Text
        xmlElmLauncherItem.Attributes.Append(xmlAttr)

        xmlAttr = xmlDoc.CreateAttribute("Atr5")
        xmlAttr.Value = row.SubItems(6).Text
        xmlElmLauncherItem.Attributes.Append(xmlAttr)

        xmlElmParent.AppendChild(xmlElmLauncherItem)
        row.Tag = xmlElmLauncherItem

    End Sub

    ' ランチャー アイコン表示 DisplayLaunchIcon
    Public Sub DisplayLaunchIcon(ByVal xmlElm As XmlElement)

        Dim lv As ListViewItem
        Dim strFileKey As String
        ' Picks the image key: a missing path shows NoImage, a folder shows the Folder image, and
        ' a file shows its own icon, extracted once per path. Unlike RegistLauncher, icon
        ' extraction errors are not caught here.
        Dim strFilePath As String = xmlElm.GetAttribute("Path")
        If System.IO.File.Exists(strFilePath) = False Then
            If System.IO.Directory.Exists(strFilePath) = False Then
                strFileKey = "NoImage"
            Else
                strFileKey = "Folder"
            End If
        Else
            strFileKey = strFilePath
        End If

        Dim strName As String = xmlElm.GetAttribute("Name")
        Dim strCategory As String

        strCategory = Path.GetFileName(strFilePath)


        ' アイコン決定
        If System.IO.File.Exists(strFilePath) Then
            If Me.ImageList1.Images.ContainsKey(strFilePath) = False Then
                Dim icon As Icon = Icon.ExtractAssociatedIcon(strFilePath)
                Me.ImageList1.Images.Add(strFilePath, icon)
            End If
        End If

        ' Attributes missing from the element come back from GetAttribute as empty strings, so
        ' every row still gets all seven sub-items.
        lv = Me.lvLauncher.Items.Add(strName, strFileKey)
        lv.SubItems.Add(strFilePath)
        lv.SubItems.Add(xmlElm.GetAttribute("Atr1"))
        lv.SubItems.Add(xmlElm.GetAttribute("Atr2"))
        lv.SubItems.Add(xmlElm.GetAttribute("Atr3"))
        lv.SubItems.Add(xmlElm.GetAttribute("Atr4"))
        lv.SubItems.Add(xmlElm.GetAttribute("Atr5"))
        lv.Tag = xmlElm

    End Sub

    ' ランチャー名称変更
    Private Sub tsmiLauncherUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLauncherUpdate.Click
        ' Starts an in-place rename of the first selected row; lvLauncher_AfterLabelEdit writes
        ' the result to the XML.
        lvLauncher.SelectedItems(0).BeginEdit()
    End Sub

    ' ランチャー アイコン削除
    Private Sub tsmiLauncherDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLauncherDelete.Click
        DeleteLauncherItems()
    End Sub

#End Region

    Private Sub tsmiImageSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImageSave.Click

        '画像の保存
        Dim sfd As New SaveFileDialog()

        ' The FilterIndex set below preselects the all-files filter, so the typed extension
        ' chooses the format, and DefaultExt adds .gif when none is typed. Only gif, jpg, png, tif
        ' and bmp are matched, case-insensitively, and any other extension writes nothing.
        sfd.FileName = ""
        sfd.Filter = _
            "gif(*.gif)|*.gif|jpg(*.jpg)|*.jpg|png(*.png)|*.png|tif(*.tif)|*.tif|bmp(*.bmp)|*.bmp|すべてのファイル(*.*)|*.*"
        '[ファイルの種類]ではじめに「すべてのファイル」が選択されているようにする
        sfd.FilterIndex = 6
        'タイトルを設定する
        sfd.Title = "プレイリストを外部保存します"
        'ダイアログを表示する前に現在のディレクトリを復元するようにする
        sfd.RestoreDirectory = True
        '既に存在するファイル名を指定したとき警告する
        'デフォルトでTrueなので指定する必要はない
        sfd.OverwritePrompt = True
        '存在しないパスが指定されたとき警告を表示する
        'デフォルトでTrueなので指定する必要はない
        sfd.CheckPathExists = True
        'デフォルトでつけられる拡張子を指定する
        sfd.DefaultExt = "gif"

        'ダイアログを表示する
        If sfd.ShowDialog() = DialogResult.OK Then
            Dim ext As String
            ext = System.IO.Path.GetExtension(sfd.FileName)

            ext = ext.Substring(1)
            ext = ext.ToLower()

            Try
                Select Case ext
                    Case "gif"
                        pbxPicture.Image.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                        Exit Sub
                    Case "jpg"
                        pbxPicture.Image.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                        Exit Sub
                    Case "png"
                        pbxPicture.Image.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Png)
                        Exit Sub
                    Case "tif"
                        pbxPicture.Image.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                        Exit Sub
                    Case "bmp"
                        pbxPicture.Image.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                        Exit Sub
                End Select
            Catch ex As Exception
                MsgBox("保存に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "エラー")
            End Try
        End If

    End Sub

    Private Sub rtbText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbText.KeyDown
        If (e.KeyData And Keys.Control) = Keys.Control Then
            ' Ctrl+Q in the text box shows the settings form, as on the form itself.
            Select Case e.KeyCode
                Case Keys.Q
                    m_frmRundam.Show()
            End Select
        End If
    End Sub


    Private Sub tamiEndRundam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tamiEndRundam.Click
        ' Closes the owner form rather than just this note.
        m_frmRundamBase.Close()
    End Sub

    ' 付箋アイコン並び替え
    Private Class ListViewLauncherComparer
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            ' Orders rows by their current index, so sorting keeps the present order. For example,
            ' rows at indexes 3 and 5 compare as -2.
            Return CType(x, ListViewItem).Index - CType(y, ListViewItem).Index
        End Function
    End Class

End Class
