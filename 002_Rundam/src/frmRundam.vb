' Runs the settings window for the sticky notes, which are owned by a frmRundamBase that holds the
' note and color XML documents and the list of open note forms. Load restores the saved window
' geometry and fills the option controls from My.Settings. Shown hides the window once any notes
' exist, and the note buttons pass their work to the owner. The color editor lets one of four
' checkboxes choose which part of the preview (header, body, text or outline) the RGB trackbars
' edit. Six stored presets map to nodes 1 to 6 of the owner's color document, three outline
' presets map to nodes 7 to 9, and node 0 holds the custom color. Every other handler depends on
' m_frmRundamBase, which is set only in Load, so Load must run first.
Imports System.IO

Public Class frmRundam
    ''' <summary>
    ''' Reference to the owner form, which holds the note data and the note commands; it stays
    ''' Nothing until Load runs, so Grade and every note action depend on Load having run.
    ''' </summary>
    Dim m_frmRundamBase As frmRundamBase
    Public ReadOnly Property Grade As Integer
        Get
            Return m_frmRundamBase.Grade
        End Get
    End Property
    Dim m_bIsMouseDownRight = False 'マウス右ボタンダウンの判定
    Dim m_lvItemTarget As ListViewItem = Nothing  'ドラッグアンドドロップの対象アイテムの保持先
    Dim m_bClipFromSelf = False  'コピーする内容がRundamアイテムによるものかの判定

    '選択される可能性のあるListViewItem
    Dim m_lvItemHighLight As ListViewItem
    '選択される前の色
    Dim m_colorPrevLvItemHighLight As Color

    Private Sub frmRundam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form must be shown with a frmRundamBase as its Owner, because Owner is converted to
        ' that type by this implicit assignment.
        m_frmRundamBase = Owner 'frmhRundamからフォームへのポインタを取得

        ' A stored 0 counts as "never saved", so the designer default stays in place; for the same
        ' reason a window saved exactly at Left 0 or Top 0 opens at its default position instead.
        If My.Settings.Window_Left <> 0 Then
            Me.Left = My.Settings.Window_Left
        End If
        If My.Settings.Window_Top <> 0 Then
            Me.Top = My.Settings.Window_Top
        End If
        If My.Settings.Window_Height <> 0 Then
            Me.Height = My.Settings.Window_Height
        End If
        If My.Settings.Window_Width <> 0 Then
            Me.Width = My.Settings.Window_Width
        End If

        ' OptionInit fills in any empty settings with defaults before copying them into the
        ' controls.
        OptionInit()

        ' Preset 1 and outline preset 1 start selected, and Body starts as the part being edited,
        ' so each radio group and the part checkboxes begin with one choice.
        rbtnPIDef1.Checked = True
        rbtnPIDefOutline1.Checked = True
        ckbxPostitBody.Checked = True

        Init()

        'STANDARDの場合、画像編集プログラムの指定はできない(利用することもないので)
        If (m_frmRundamBase.Grade = SystemConst.GRADE_STANDARD) Then
            ' At the Standard grade the image-editor path can only keep the value that OptionInit
            ' wrote.
            Me.btnSelectGEditProgram.Enabled = False
        End If

    End Sub

    Private Sub frmRundam_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'フォーム表示時の処理...
        ' Mono raises Shown inside Show(), before frmRundamBase.init has loaded the notes; the check
        ' then waits for the message loop, where Windows raises it.
        If m_frmRundamBase.xmlDocPostit Is Nothing Then
            ' Reposting through BeginInvoke queues this same handler behind the pending messages,
            ' and it keeps requeuing until the owner has loaded the note document.
            Me.BeginInvoke(New EventHandler(AddressOf frmRundam_Shown), sender, e)
            Return
        End If
        '付箋処理の初期化
        With m_frmRundamBase.xmlDocPostit.DocumentElement
            ' The window hides itself when the note document has at least one child node, so it
            ' stays visible on first start, when there are no notes yet.
            If (.ChildNodes.Count > 0) Then
                Me.Hide()
            End If
        End With
    End Sub

    ''' <summary>
    ''' The only visible effect is applying the always-on-top setting, so it can be called again
    ''' after that setting changes.
    ''' </summary>
    Public Sub Init()
        Dim sAppPath As String = SystemConst.GetAppPath()

        '常に手前に表示
        Me.TopMost = My.Settings.General_MostFront

    End Sub

    ''' <summary>
    ''' 付箋エディタ用に定義されている色を設定
    ''' </summary>
    ''' <param name="bInitCustomColor"></param>
    ''' <remarks></remarks>
    Public Sub SetDefineColors(ByVal bInitCustomColor As Boolean)
        ' Node layout of the color document: node 0 is the custom color and nodes 1 to 6 are
        ' presets, each with Head, Body and Font attributes; nodes 7 to 9 are outline presets with
        ' a single Value attribute. Passing True also loads node 0 into the editing preview.
        ' Passing False refreshes only the preset swatches and leaves the colors currently being
        ' edited alone.
        Dim sColor As String
        With m_frmRundamBase.xmlDocPostitColor.DocumentElement
            If (bInitCustomColor = True) Then
                'ユーザー定義色を初期化する場合
                sColor = .ChildNodes(0).Attributes("Head").Value '見出し
                Me.pbxPostitHeader.BackColor = CommonFunc.HexToColor(sColor)
                sColor = .ChildNodes(0).Attributes("Body").Value '本体
                Me.pbxPostitBody.BackColor = CommonFunc.HexToColor(sColor)
                sColor = .ChildNodes(0).Attributes("Font").Value 'フォント
                ' The checkbox backgrounds copy the preview boxes so the part selectors show the
                ' same colors as the preview.
                Me.ckbxPostitCtrlbar.BackColor = Me.pbxPostitHeader.BackColor
                Me.ckbxPostitBody.BackColor = Me.pbxPostitBody.BackColor
                Me.ckbxPostitFontColor.BackColor = Me.pbxPostitBody.BackColor
                ' The text color goes on both the body checkbox and the font checkbox, so the body
                ' sample shows its text in that color.
                Me.ckbxPostitBody.ForeColor = CommonFunc.HexToColor(sColor)
                Me.ckbxPostitFontColor.ForeColor = CommonFunc.HexToColor(sColor)
            End If

            '見出し
            sColor = .ChildNodes(1).Attributes("Head").Value
            ' Each preset shows its header color on a picture box and its body and text colors on
            ' a label; the label's ForeColor is what btnPISetToCustom later reads back as the text
            ' color.
            Me.pbxPIDefHead1.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(1).Attributes("Body").Value
            Me.lblPIDefBody1.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(1).Attributes("Font").Value
            Me.lblPIDefBody1.ForeColor = CommonFunc.HexToColor(sColor)


            sColor = .ChildNodes(2).Attributes("Head").Value
            Me.pbxPIDefHead2.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(2).Attributes("Body").Value
            Me.lblPIDefBody2.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(2).Attributes("Font").Value
            Me.lblPIDefBody2.ForeColor = CommonFunc.HexToColor(sColor)

            sColor = .ChildNodes(3).Attributes("Head").Value
            Me.pbxPIDefHead3.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(3).Attributes("Body").Value
            Me.lblPIDefBody3.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(3).Attributes("Font").Value
            Me.lblPIDefBody3.ForeColor = CommonFunc.HexToColor(sColor)

            sColor = .ChildNodes(4).Attributes("Head").Value
            Me.pbxPIDefHead4.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(4).Attributes("Body").Value
            Me.lblPIDefBody4.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(4).Attributes("Font").Value
            Me.lblPIDefBody4.ForeColor = CommonFunc.HexToColor(sColor)

            sColor = .ChildNodes(5).Attributes("Head").Value
            Me.pbxPIDefHead5.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(5).Attributes("Body").Value
            Me.lblPIDefBody5.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(5).Attributes("Font").Value
            Me.lblPIDefBody5.ForeColor = CommonFunc.HexToColor(sColor)

            sColor = .ChildNodes(6).Attributes("Head").Value
            Me.pbxPIDefHead6.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(6).Attributes("Body").Value
            Me.lblPIDefBody6.BackColor = CommonFunc.HexToColor(sColor)
            sColor = .ChildNodes(6).Attributes("Font").Value
            Me.lblPIDefBody6.ForeColor = CommonFunc.HexToColor(sColor)

            '枠
            sColor = .ChildNodes(7).Attributes("Value").Value
            ' Outline presets read the Value attribute, unlike the Head/Body/Font triple used by
            ' nodes 0 to 6.
            Me.pbxPIDefOutline1.BackColor = CommonFunc.HexToColor(sColor)

            sColor = .ChildNodes(8).Attributes("Value").Value
            Me.pbxPIDefOutline2.BackColor = CommonFunc.HexToColor(sColor)

            sColor = .ChildNodes(9).Attributes("Value").Value
            Me.pbxPIDefOutline3.BackColor = CommonFunc.HexToColor(sColor)

        End With
    End Sub


    ''' <summary>
    ''' オプション画面(付箋設定)の初期化
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OptionInit()
        ' iIndex holds the index that Items.Add returns, so the saved hotkey can be selected while
        ' the list is being built.
        Dim i, iIndex As Integer

        ' Empty or zero settings are replaced with defaults and written back to My.Settings, so
        ' the text boxes below never show an empty font or a size of 0.
        If (My.Settings.Postit_Font.Length = 0) Then
            My.Settings.Postit_Font = Me.Font.Name
        End If

        If (My.Settings.Postit_FontSize = 0) Then
            My.Settings.Postit_FontSize = 10 'デフォルト10
        End If

        ' The default image editor is a program in the Windows system folder; the path is built by
        ' plain string concatenation with a backslash.
        If (My.Settings.Postit_GEditProgram.Length = 0) Then
            'デフォルトでペイントを設定する
            Dim sWinPath As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
            My.Settings.Postit_GEditProgram = sWinPath & "\mspaint.exe"
        End If

        '付箋社付箋設定
        Me.txbPIFont.Text = My.Settings.Postit_Font
        ' The integer size is converted implicitly to text here, and btnSelectFont_Click converts
        ' it back with CType.
        Me.txbPIFontSize.Text = My.Settings.Postit_FontSize
        Me.txbPIGraphicEditProgram.Text = My.Settings.Postit_GEditProgram
        ' Codes 65 to 90 are the capital letters A to Z, so the combo gets 26 items and item i -
        ' 65 matches code i. For example, HotKey = 67 selects "C" at index 2. If the saved value
        ' is outside this range, nothing is selected.
        For i = 65 To 90
            iIndex = Me.cmbxHotKey.Items.Add(Microsoft.VisualBasic.Chr(i))
            If (My.Settings.HotKey = i) Then
                Me.cmbxHotKey.SelectedIndex = iIndex
            End If
        Next

        'ランチャー設定
        Me.ckbxNotePad.Checked = My.Settings.Launcher_NotePad
        Me.ckbxCalc.Checked = My.Settings.Launcher_Calc
        Me.ckbxDos.Checked = My.Settings.Launcher_Dos
        Me.ckbxPaint.Checked = My.Settings.Launcher_Paint
    End Sub

    #Region "付箋1タブ"

    ''' <summary>
    ''' 付箋追加
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPostit_Click(sender As Object, e As EventArgs) Handles btnNewPostit.Click
        ' The owner creates the note and gets this form as its argument.
        Me.m_frmRundamBase.NewPostit(Me)
    End Sub

    ''' <summary>
    ''' 付箋カテゴリー選択時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbxCategoryPostit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbxCategoryPostit.SelectedIndexChanged
        '付箋内容を格納
        Me.m_frmRundamBase.SavePostit()
        'フォーム上の付箋を削除
        Me.m_frmRundamBase.PostitClear()
        '保存した付箋を既存内容を表示
        Me.m_frmRundamBase.DisplaySelectedPostit(Me.cmbxCategoryPostit.Text)

    End Sub

    ''' <summary>
    ''' 全付箋表示/非表示の切り替え
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ckbxHidePostit_CheckedChanged(sender As Object, e As EventArgs) Handles ckbxHidePostit.CheckedChanged
        ' Both branches save and then clear in that order, so edits in the open notes are stored
        ' before those forms are removed. When the box is checked, the new-note button and the
        ' category list are disabled so no note can be shown while hiding is on.
        If (Me.ckbxHidePostit.Checked) Then
            Me.btnNewPostit.Enabled = False
            Me.cmbxCategoryPostit.Enabled = False
            '付箋内容を格納
            Me.m_frmRundamBase.SavePostit()
            'フォーム上の付箋を削除
            Me.m_frmRundamBase.PostitClear()
        Else
            '付箋内容を格納
            Me.m_frmRundamBase.SavePostit()
            'フォーム上の付箋を削除
            Me.m_frmRundamBase.PostitClear()
            ' The controls are enabled again before the redisplay, and the notes of the category
            ' in the combo are shown again.
            Me.btnNewPostit.Enabled = True
            Me.cmbxCategoryPostit.Enabled = True
            '保存した付箋を既存内容を表示
            Me.m_frmRundamBase.DisplaySelectedPostit(Me.cmbxCategoryPostit.Text)
        End If

        ' Focus goes back to this window after the note forms have been removed or recreated.
        Me.Focus()
    End Sub

    ''' <summary>
    ''' トラックバー移動時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tbarRed_Scroll(sender As Object, e As EventArgs) Handles tbarRed.Scroll, tbarGreen.Scroll, tbarBlue.Scroll
        '付箋を選択して表示
        SetDesignPostitColor()

        ' Red, Green and Blue all share this handler; sender is compared by reference to find the
        ' one trackbar that moved, and only that channel's sample box is repainted.
        Dim tbarTemp As TrackBar
        tbarTemp = sender
        ' Each sample box shows only its own channel. For example, red at 200 paints (200, 0, 0)
        ' and shows the text 200, while txbRGB shows the mix of all three values.
        If (tbarTemp Is Me.tbarRed) Then
            Me.rtxbPostitRed.BackColor = Color.FromArgb(Me.tbarRed.Value, 0, 0)
            Me.rtxbPostitRed.Text = Me.tbarRed.Value
        End If

        If (tbarTemp Is Me.tbarGreen) Then
            Me.rtxbPostitGreen.BackColor = Color.FromArgb(0, Me.tbarGreen.Value, 0)
            Me.rtxbPostitGreen.Text = Me.tbarGreen.Value
        End If

        If (tbarTemp Is Me.tbarBlue) Then
            Me.rtxbPostitBlue.BackColor = Color.FromArgb(0, 0, Me.tbarBlue.Value)
            Me.rtxbPostitBlue.Text = Me.tbarBlue.Value
        End If

        ' The hex text is built from the three trackbar values, not from a preview box, so it
        ' always matches the sliders.
        Me.txbRGB.Text = CommonFunc.ColorToHex(Me.tbarRed.Value, Me.tbarGreen.Value, Me.tbarBlue.Value)

    End Sub

    ''' <summary>
    ''' デザイン画面上の付箋色を変更
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDesignPostitColor()
        '見出し
        If (Me.ckbxPostitCtrlbar.Checked) Then
            ' Each checked part takes the full mix of the three trackbars; the four checkboxes are
            ' kept mutually exclusive, so in practice only one part changes per scroll.
            Me.pbxPostitHeader.BackColor = Color.FromArgb(Me.tbarRed.Value, Me.tbarGreen.Value, Me.tbarBlue.Value)
            Me.ckbxPostitCtrlbar.BackColor = Me.pbxPostitHeader.BackColor 'マウスを外しても色を戻さない
        End If

        '本体
        If (Me.ckbxPostitBody.Checked) Then
            ' The body color is also the background of the text-color checkbox, so the text sample
            ' is always seen against the current body color.
            Me.pbxPostitBody.BackColor = Color.FromArgb(Me.tbarRed.Value, Me.tbarGreen.Value, Me.tbarBlue.Value)
            Me.ckbxPostitBody.BackColor = Me.pbxPostitBody.BackColor 'マウスを外しても色を戻さない
            Me.ckbxPostitFontColor.BackColor = Me.pbxPostitBody.BackColor
        End If

        '文字色
        If (Me.ckbxPostitFontColor.Checked) Then
            ' The text color lives only in the ForeColor of the two checkboxes; there is no
            ' separate preview box for it.
            Me.ckbxPostitFontColor.ForeColor = Color.FromArgb(Me.tbarRed.Value, Me.tbarGreen.Value, Me.tbarBlue.Value)
            Me.ckbxPostitBody.ForeColor = Color.FromArgb(Me.tbarRed.Value, Me.tbarGreen.Value, Me.tbarBlue.Value)
        End If

        '外枠色
        If (Me.ckbxPostitOutline.Checked) Then
            ' The outline preview changes only here and through the outline copy, clear and
            ' eyedropper actions; the checkbox keeps its own colors.
            Me.pbxPostitOutline.BackColor = Color.FromArgb(Me.tbarRed.Value, Me.tbarGreen.Value, Me.tbarBlue.Value)
        End If

    End Sub

    ''' <summary>
    ''' 見出し/本体/外枠チェックボックスのチェックマーク切り替え時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ckbxBody_CheckedChanged(sender As Object, e As EventArgs) Handles ckbxPostitCtrlbar.CheckedChanged, ckbxPostitBody.CheckedChanged, ckbxPostitFontColor.CheckedChanged, ckbxPostitOutline.CheckedChanged
        ' All four part checkboxes share this handler and behave like a radio group that cannot be
        ' left empty. Setting Checked from code raises this handler again, and the nested calls
        ' end at one of the two early exits.
        Dim clickTemp As CheckBox
        clickTemp = sender


        ' If the user unchecks the only checked box, it is checked again, which re-enters this
        ' handler with the box checked and loads the trackbars from that part.
        If (Me.ckbxPostitCtrlbar.Checked = False _
            AndAlso Me.ckbxPostitBody.Checked = False _
            AndAlso Me.ckbxPostitFontColor.Checked = False _
            AndAlso Me.ckbxPostitOutline.Checked = False) Then
            ' Re-checking the sender re-enters this handler, and that nested call (which finds the
            ' box checked) is the one that loads the trackbars.
            clickTemp.Checked = True
            Exit Sub
        End If

        ' Unchecking a box without leaving all four empty needs no further work. The other three
        ' boxes reach this exit when the branches below uncheck them.
        If (clickTemp.Checked = False) Then
            Exit Sub
        End If

        '他コントロールの選択を解除する
        If (clickTemp Is Me.ckbxPostitCtrlbar) Then
            ' Clearing the other three boxes re-enters this handler for each of them, and each of
            ' those calls stops at the exit above.
            Me.ckbxPostitBody.Checked = False
            Me.ckbxPostitFontColor.Checked = False
            Me.ckbxPostitOutline.Checked = False

            '選択した項目の色を据え置く
            Me.tbarRed.Value = Me.pbxPostitHeader.BackColor.R
            ' Trackbar values are loaded from the selected part's current color so the next scroll
            ' starts from it. Setting Value from code does not raise Scroll, so the preview is not
            ' repainted here.
            Me.rtxbPostitRed.Text = Me.tbarRed.Value
            Me.tbarGreen.Value = Me.pbxPostitHeader.BackColor.G
            Me.rtxbPostitGreen.Text = Me.tbarGreen.Value
            Me.tbarBlue.Value = Me.pbxPostitHeader.BackColor.B
            Me.rtxbPostitBlue.Text = Me.tbarBlue.Value
        End If

        '他コントロールの選択を解除する
        If (clickTemp Is Me.ckbxPostitBody) Then
            Me.ckbxPostitCtrlbar.Checked = False
            Me.ckbxPostitFontColor.Checked = False
            Me.ckbxPostitOutline.Checked = False

            '選択した項目の色を据え置く
            Me.tbarRed.Value = Me.pbxPostitBody.BackColor.R
            Me.rtxbPostitRed.Text = Me.tbarRed.Value
            Me.tbarGreen.Value = Me.pbxPostitBody.BackColor.G
            Me.rtxbPostitGreen.Text = Me.tbarGreen.Value
            Me.tbarBlue.Value = Me.pbxPostitBody.BackColor.B
            Me.rtxbPostitBlue.Text = Me.tbarBlue.Value
        End If

        '他コントロールの選択を解除する
        If (clickTemp Is Me.ckbxPostitFontColor) Then
            Me.ckbxPostitCtrlbar.Checked = False
            Me.ckbxPostitBody.Checked = False
            Me.ckbxPostitOutline.Checked = False

            '選択した項目の色を据え置く
            Me.tbarRed.Value = Me.ckbxPostitFontColor.ForeColor.R
            Me.rtxbPostitRed.Text = Me.tbarRed.Value
            Me.tbarGreen.Value = Me.ckbxPostitFontColor.ForeColor.G
            Me.rtxbPostitGreen.Text = Me.tbarGreen.Value
            Me.tbarBlue.Value = Me.ckbxPostitFontColor.ForeColor.B
            Me.rtxbPostitBlue.Text = Me.tbarBlue.Value
        End If

        '他コントロールの選択を解除する
        If (clickTemp Is Me.ckbxPostitOutline) Then
            Me.ckbxPostitCtrlbar.Checked = False
            Me.ckbxPostitBody.Checked = False
            Me.ckbxPostitFontColor.Checked = False

            '選択した項目の色を据え置く
            Me.tbarRed.Value = Me.pbxPostitOutline.BackColor.R
            Me.rtxbPostitRed.Text = Me.tbarRed.Value
            Me.tbarGreen.Value = Me.pbxPostitOutline.BackColor.G
            Me.rtxbPostitGreen.Text = Me.tbarGreen.Value
            Me.tbarBlue.Value = Me.pbxPostitOutline.BackColor.B
            Me.rtxbPostitBlue.Text = Me.tbarBlue.Value
        End If

        ' The channel samples and the hex text are refreshed here by hand, because changing the
        ' trackbar values above did not raise Scroll.
        Me.rtxbPostitRed.BackColor = Color.FromArgb(Me.tbarRed.Value, 0, 0)
        Me.rtxbPostitGreen.BackColor = Color.FromArgb(0, Me.tbarGreen.Value, 0)
        Me.rtxbPostitBlue.BackColor = Color.FromArgb(0, 0, Me.tbarBlue.Value)
        Me.txbRGB.Text = CommonFunc.ColorToHex(Me.tbarRed.Value, Me.tbarGreen.Value, Me.tbarBlue.Value)
    End Sub
    
    ''' <summary>
    ''' 保存済み付箋色クリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub pbxPIDefBody1_Click(sender As Object, e As EventArgs) Handles pbxPIDefHead1.Click, pbxPIDefOutline1x.Click, pbxPIDefHead2.Click, pbxPIDefOutline2x.Click, pbxPIDefHead3.Click, pbxPIDefOutline3x.Click, pbxPIDefHead4.Click, pbxPIDefOutline4.Click, pbxPIDefHead5.Click, pbxPIDefOutline5.Click, pbxPIDefHead6.Click, pbxPIDefOutline6.Click
        ' Clicking a preset's header box or its outline box selects the matching preset radio
        ' button, so a swatch click acts like clicking the radio button.
        Dim clickTemp As PictureBox
        clickTemp = sender
        ' Each pair of controls maps to one radio button; for example, pbxPIDefHead3 selects
        ' rbtnPIDef3.
        If (clickTemp Is Me.pbxPIDefHead1 OrElse clickTemp Is Me.pbxPIDefOutline1x) Then
            Me.rbtnPIDef1.Checked = True
        End If
        If (clickTemp Is Me.pbxPIDefHead2 OrElse clickTemp Is Me.pbxPIDefOutline2x) Then
            Me.rbtnPIDef2.Checked = True
        End If
        If (clickTemp Is Me.pbxPIDefHead3 OrElse clickTemp Is Me.pbxPIDefOutline3x) Then
            Me.rbtnPIDef3.Checked = True
        End If
        If (clickTemp Is Me.pbxPIDefHead4 OrElse clickTemp Is Me.pbxPIDefOutline4) Then
            Me.rbtnPIDef4.Checked = True
        End If
        If (clickTemp Is Me.pbxPIDefHead5 OrElse clickTemp Is Me.pbxPIDefOutline5) Then
            Me.rbtnPIDef5.Checked = True
        End If
        If (clickTemp Is Me.pbxPIDefHead6 OrElse clickTemp Is Me.pbxPIDefOutline6) Then
            Me.rbtnPIDef6.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' 保存済み付箋色のラベルがクリックされたときの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lblPIDefBody1_Click(sender As Object, e As EventArgs) Handles lblPIDefBody1.Click, lblPIDefBody2.Click, lblPIDefBody3.Click, lblPIDefBody4.Click, lblPIDefBody5.Click, lblPIDefBody6.Click
        ' Clicking a preset's body label selects the same radio button as its header box.
        Dim clickTemp As Label
        clickTemp = sender
        If (clickTemp Is Me.lblPIDefBody1) Then
            Me.rbtnPIDef1.Checked = True
        End If
        If (clickTemp Is Me.lblPIDefBody2) Then
            Me.rbtnPIDef2.Checked = True
        End If
        If (clickTemp Is Me.lblPIDefBody3) Then
            Me.rbtnPIDef3.Checked = True
        End If
        If (clickTemp Is Me.lblPIDefBody4) Then
            Me.rbtnPIDef4.Checked = True
        End If
        If (clickTemp Is Me.lblPIDefBody5) Then
            Me.rbtnPIDef5.Checked = True
        End If
        If (clickTemp Is Me.lblPIDefBody6) Then
            Me.rbtnPIDef6.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' 保存済み付箋を新規付箋へコピー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPISetToCustom_Click(sender As Object, e As EventArgs) Handles btnPISetToCustom.Click
        ' Only the header, body and text colors are copied from the selected preset; the outline
        ' preview is left as it is.
        If (Me.rbtnPIDef1.Checked) Then
            Me.pbxPostitHeader.BackColor = Me.pbxPIDefHead1.BackColor
            Me.pbxPostitBody.BackColor = Me.lblPIDefBody1.BackColor
            Me.ckbxPostitFontColor.ForeColor = Me.lblPIDefBody1.ForeColor
        End If

        If (Me.rbtnPIDef2.Checked) Then
            Me.pbxPostitHeader.BackColor = Me.pbxPIDefHead2.BackColor
            Me.pbxPostitBody.BackColor = Me.lblPIDefBody2.BackColor
            Me.ckbxPostitFontColor.ForeColor = Me.lblPIDefBody2.ForeColor
        End If

        If (Me.rbtnPIDef3.Checked) Then
            Me.pbxPostitHeader.BackColor = Me.pbxPIDefHead3.BackColor
            Me.pbxPostitBody.BackColor = Me.lblPIDefBody3.BackColor
            Me.ckbxPostitFontColor.ForeColor = Me.lblPIDefBody3.ForeColor
        End If

        If (Me.rbtnPIDef4.Checked) Then
            Me.pbxPostitHeader.BackColor = Me.pbxPIDefHead4.BackColor
            Me.pbxPostitBody.BackColor = Me.lblPIDefBody4.BackColor
            Me.ckbxPostitFontColor.ForeColor = Me.lblPIDefBody4.ForeColor
        End If

        If (Me.rbtnPIDef5.Checked) Then
            Me.pbxPostitHeader.BackColor = Me.pbxPIDefHead5.BackColor
            Me.pbxPostitBody.BackColor = Me.lblPIDefBody5.BackColor
            Me.ckbxPostitFontColor.ForeColor = Me.lblPIDefBody5.ForeColor
        End If

        If (Me.rbtnPIDef6.Checked) Then
            Me.pbxPostitHeader.BackColor = Me.pbxPIDefHead6.BackColor
            Me.pbxPostitBody.BackColor = Me.lblPIDefBody6.BackColor
            Me.ckbxPostitFontColor.ForeColor = Me.lblPIDefBody6.ForeColor
        End If

        ' The checkbox colors are synced by hand, because the preview boxes were assigned directly
        ' and SetDesignPostitColor does not run.
        Me.ckbxPostitCtrlbar.BackColor = Me.pbxPostitHeader.BackColor 'マウスを外しても色を戻さない
        Me.ckbxPostitBody.BackColor = Me.pbxPostitBody.BackColor 'マウスを外しても色を戻さない
        Me.ckbxPostitFontColor.BackColor = Me.pbxPostitBody.BackColor 'マウスを外しても色を戻さない
        Me.ckbxPostitBody.ForeColor = Me.ckbxPostitFontColor.ForeColor 'マウスを外しても色を戻さない

        '一旦、余計なエリアのチェックを外し、本体のみチェックを入れる(表示を更新するため)
        Me.ckbxPostitCtrlbar.Checked = True
        ' Unchecking Ctrlbar leaves all four boxes empty, so the handler checks it again. Checking
        ' Body then unchecks the rest, which leaves only Body checked with the trackbars loaded
        ' from the new body color.
        Me.ckbxPostitCtrlbar.Checked = False
        Me.ckbxPostitBody.Checked = True
    End Sub

    ''' <summary>
    ''' 新規色を登録済み位置へコピーする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPISetToDef_Click(sender As Object, e As EventArgs) Handles btnPISetToDef.Click
        ' iDefine becomes the color document node number; preset radio n maps to node n (1 to 6),
        ' so node 0, the custom color, is never overwritten here.
        Dim iDefine As Integer = 0
        ' Copying goes from the editing preview to the preset, the reverse of
        ' btnPISetToCustom_Click.
        If (Me.rbtnPIDef1.Checked) Then
            Me.pbxPIDefHead1.BackColor = Me.pbxPostitHeader.BackColor
            Me.lblPIDefBody1.BackColor = Me.pbxPostitBody.BackColor
            Me.lblPIDefBody1.ForeColor = Me.ckbxPostitFontColor.ForeColor
            iDefine = 1
        End If

        If (Me.rbtnPIDef2.Checked) Then
            Me.pbxPIDefHead2.BackColor = Me.pbxPostitHeader.BackColor
            Me.lblPIDefBody2.BackColor = Me.pbxPostitBody.BackColor
            Me.lblPIDefBody2.ForeColor = Me.ckbxPostitFontColor.ForeColor
            iDefine = 2
        End If

        If (Me.rbtnPIDef3.Checked) Then
            Me.pbxPIDefHead3.BackColor = Me.pbxPostitHeader.BackColor
            Me.lblPIDefBody3.BackColor = Me.pbxPostitBody.BackColor
            Me.lblPIDefBody3.ForeColor = Me.ckbxPostitFontColor.ForeColor
            iDefine = 3
        End If

        If (Me.rbtnPIDef4.Checked) Then
            Me.pbxPIDefHead4.BackColor = Me.pbxPostitHeader.BackColor
            Me.lblPIDefBody4.BackColor = Me.pbxPostitBody.BackColor
            Me.lblPIDefBody4.ForeColor = Me.ckbxPostitFontColor.ForeColor
            iDefine = 4
        End If

        If (Me.rbtnPIDef5.Checked) Then
            Me.pbxPIDefHead5.BackColor = Me.pbxPostitHeader.BackColor
            Me.lblPIDefBody5.BackColor = Me.pbxPostitBody.BackColor
            Me.lblPIDefBody5.ForeColor = Me.ckbxPostitFontColor.ForeColor
            iDefine = 5
        End If

        If (Me.rbtnPIDef6.Checked) Then
            Me.pbxPIDefHead6.BackColor = Me.pbxPostitHeader.BackColor
            Me.lblPIDefBody6.BackColor = Me.pbxPostitBody.BackColor
            Me.lblPIDefBody6.ForeColor = Me.ckbxPostitFontColor.ForeColor
            iDefine = 6
        End If

        '設定データにもコピー
        With Me.m_frmRundamBase.xmlDocPostitColor.DocumentElement
            ' The hex text comes from the preview boxes, which the preset swatches were just set
            ' to match, so the document and the swatch stay in step. Only the owner's in-memory
            ' document changes here.
            .ChildNodes(iDefine).Attributes("Head").Value = CommonFunc.ColorToHex(Me.pbxPostitHeader.BackColor)
            .ChildNodes(iDefine).Attributes("Body").Value = CommonFunc.ColorToHex(Me.pbxPostitBody.BackColor)
            .ChildNodes(iDefine).Attributes("Font").Value = CommonFunc.ColorToHex(Me.ckbxPostitFontColor.ForeColor)
        End With
    End Sub

    ''' <summary>
    ''' 外枠を新規付箋へコピー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPISetToCustomOutline_Click(sender As Object, e As EventArgs) Handles btnPISetToCustomOutline.Click
        ' Only the outline preview changes; the header, body and text previews are left alone.
        If (Me.rbtnPIDefOutline1.Checked) Then
            Me.pbxPostitOutline.BackColor = Me.pbxPIDefOutline1.BackColor
        End If

        If (Me.rbtnPIDefOutline2.Checked) Then
            Me.pbxPostitOutline.BackColor = Me.pbxPIDefOutline2.BackColor
        End If

        If (Me.rbtnPIDefOutline3.Checked) Then
            Me.pbxPostitOutline.BackColor = Me.pbxPIDefOutline3.BackColor
        End If

        ' If Outline was the only checked box, unchecking it makes the handler check it again
        ' right away; otherwise checking it here raises the handler. Either way the trackbars end
        ' up loaded from the new outline color.
        Me.ckbxPostitOutline.Checked = False
        Me.ckbxPostitOutline.Checked = True

    End Sub

    ''' <summary>
    ''' 新規外枠を登録済み位置へコピーする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPISetToDefOutline_Click(sender As Object, e As EventArgs) Handles btnPISetToDefOutline.Click
        ' Outline radios 1 to 3 map to nodes 7 to 9; for example, radio 2 writes node 8.
        Dim iDefine As Integer = 0
        If (Me.rbtnPIDefOutline1.Checked) Then
            Me.pbxPIDefOutline1.BackColor = Me.pbxPostitOutline.BackColor
            iDefine = 7
        End If

        If (Me.rbtnPIDefOutline2.Checked) Then
            Me.pbxPIDefOutline2.BackColor = Me.pbxPostitOutline.BackColor
            iDefine = 8
        End If

        If (Me.rbtnPIDefOutline3.Checked) Then
            Me.pbxPIDefOutline3.BackColor = Me.pbxPostitOutline.BackColor
            iDefine = 9
        End If

        '設定データにもコピー
        With Me.m_frmRundamBase.xmlDocPostitColor.DocumentElement
            ' The outline node stores its color in the Value attribute, matching what
            ' SetDefineColors reads.
            .ChildNodes(iDefine).Attributes("Value").Value = CommonFunc.ColorToHex(Me.pbxPostitOutline.BackColor)
        End With

        '現状存在するすべての付箋の外枠を更新する
        Dim frmPostit As frmPostit
        ' Every open note re-applies its own outline type, so any note that uses the changed
        ' preset picks up the new color.
        For Each frmPostit In Me.m_frmRundamBase.listFrmPostit
            frmPostit.SetBorder(frmPostit.OutlienType)
        Next
    End Sub

    ''' <summary>
    ''' Clicking an outline preset swatch selects its radio button, so the copy buttons act on that
    ''' preset.
    ''' </summary>
    Private Sub pbxPIDefOutline1_Click(sender As Object, e As EventArgs) Handles pbxPIDefOutline1.Click, pbxPIDefOutline2.Click, pbxPIDefOutline3.Click
        Dim clickTemp As PictureBox
        clickTemp = sender
        If (clickTemp Is Me.pbxPIDefOutline1) Then
            Me.rbtnPIDefOutline1.Checked = True
        End If
        If (clickTemp Is Me.pbxPIDefOutline2) Then
            Me.rbtnPIDefOutline2.Checked = True
        End If
        If (clickTemp Is Me.pbxPIDefOutline3) Then
            Me.rbtnPIDefOutline3.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Only the preview turns white; the trackbars, the outline presets and the color document are
    ''' left unchanged.
    ''' </summary>
    Private Sub btnClearOutline_Click(sender As Object, e As EventArgs) Handles btnClearOutline.Click
        Me.pbxPostitOutline.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' 規定色に戻す
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPIColorInit_Click(sender As Object, e As EventArgs) Handles btnPIColorInit.Click
        ' The owner resets the color definitions first, and SetDefineColors(False) then reloads
        ' only the preset swatches, so the colors being edited are kept.
        Me.m_frmRundamBase.PostitDefineDefault()
        '保存済み付箋色の更新
        SetDefineColors(False)

        '現状存在するすべての付箋の外枠を更新する
        Dim frmPostit As frmPostit
        ' Open notes re-apply their outline after the reset, just as after
        ' btnPISetToDefOutline_Click.
        For Each frmPostit In Me.m_frmRundamBase.listFrmPostit
            frmPostit.SetBorder(frmPostit.OutlienType)
        Next
    End Sub

    ''' <summary>
    ''' The eyedropper logic lives in a public method, so other code can start it as well as this
    ''' button.
    ''' </summary>
    Private Sub btnSpoit_Click(sender As Object, e As EventArgs) Handles btnSpoit.Click
        Me.ExecSpoit()
    End Sub

    ''' <summary>
    ''' スポイトコマンドの起動
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecSpoit()
        ' The picker is shown modally with this window as its owner; the picked color is read from
        ' its hex text box only when it returns OK.
        Dim frmColorPicker As frmColorPicker = New frmColorPicker
        If (frmColorPicker.ShowDialog(Me) = DialogResult.OK) Then
            ' The picked color goes only to the part whose checkbox is checked, and the four boxes
            ' are kept mutually exclusive.
            Dim colorPicked As Color = CommonFunc.HexToColor(frmColorPicker.txbColorHex.Text)
            If (Me.ckbxPostitCtrlbar.Checked) Then
                Me.pbxPostitHeader.BackColor = colorPicked
                Me.ckbxPostitCtrlbar.BackColor = colorPicked
                ' Unchecking and checking again runs the part handler, which loads the trackbars,
                ' channel samples and hex text from the new color. If this was the only checked
                ' box, unchecking it makes the handler check it again first.
                Me.ckbxPostitCtrlbar.Checked = False
                Me.ckbxPostitCtrlbar.Checked = True
            End If

            If (Me.ckbxPostitFontColor.Checked) Then
                ' The text color is stored on both checkboxes, as in SetDesignPostitColor.
                Me.ckbxPostitBody.ForeColor = colorPicked
                Me.ckbxPostitFontColor.ForeColor = colorPicked
                Me.ckbxPostitFontColor.Checked = False
                Me.ckbxPostitFontColor.Checked = True
            End If

            If (Me.ckbxPostitBody.Checked) Then
                Me.pbxPostitBody.BackColor = colorPicked
                Me.ckbxPostitBody.BackColor = colorPicked
                Me.ckbxPostitFontColor.BackColor = colorPicked
                Me.ckbxPostitBody.Checked = False
                Me.ckbxPostitBody.Checked = True
            End If

            If (Me.ckbxPostitOutline.Checked) Then
                Me.pbxPostitOutline.BackColor = colorPicked
                Me.ckbxPostitOutline.Checked = False
                Me.ckbxPostitOutline.Checked = True
            End If

        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its value has been read.
        frmColorPicker.Dispose()
    End Sub

    ''' <summary>
    ''' The owner runs the camera command.
    ''' </summary>
    Private Sub btnCamera_Click(sender As Object, e As EventArgs) Handles btnCamera.Click
        Me.m_frmRundamBase.ExecCamera()
    End Sub


    #End Region


    #Region "付箋2タブ"

    ''' <summary>
    ''' The choice is written only to the font text boxes; the settings are not changed here.
    ''' </summary>
    Private Sub btnSelectFont_Click(sender As Object, e As EventArgs) Handles btnSelectFont.Click
        Dim dlgFont As System.Windows.Forms.FontDialog = New System.Windows.Forms.FontDialog

        'デフォルトで現在のフォントやサイズをダイアログ上で初期表示する
        If (Me.txbPIFont.Text.Length > 0) Then
            ' The size box must hold a number, because its text is converted to Single to build
            ' the starting font shown in the dialog.
            Dim fontCurrent As Font = New Font(Me.txbPIFont.Text, CType(Me.txbPIFontSize.Text, Single))
            dlgFont.Font = fontCurrent
        Else
            dlgFont.Font = Me.Font
        End If

        ' Only existing, horizontal fonts can be chosen, and color and effects are hidden, so only
        ' the family name and size matter.
        dlgFont.FontMustExist = True
        dlgFont.AllowVerticalFonts = False
        dlgFont.ShowColor = False
        dlgFont.ShowEffects = False
        dlgFont.FixedPitchOnly = False
        dlgFont.AllowVectorFonts = True

        ' Any result other than Cancel is taken as acceptance, and the chosen name and size are
        ' copied back into the text boxes.
        If (dlgFont.ShowDialog() <> Windows.Forms.DialogResult.Cancel) Then
            Me.txbPIFont.Text = dlgFont.Font.Name
            Me.txbPIFontSize.Text = dlgFont.Font.Size
        End If

        dlgFont.Dispose()

    End Sub

    ''' <summary>
    ''' The chosen path goes only into the text box; CheckFileExists and CheckPathExists make the
    ''' dialog accept only an existing file.
    ''' </summary>
    Private Sub btnSelectGEditProgram_Click(sender As Object, e As EventArgs) Handles btnSelectGEditProgram.Click
        Dim dlgOpen As System.Windows.Forms.OpenFileDialog = New System.Windows.Forms.OpenFileDialog

        dlgOpen.FileName = ""
        dlgOpen.Filter = "すべてのファイル(*.*)|*.*"
        dlgOpen.FilterIndex = 1
        dlgOpen.Title = "画像編集プログラムを選択してください"
        dlgOpen.RestoreDirectory = True
        dlgOpen.CheckFileExists = True
        dlgOpen.CheckPathExists = True

        If (dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Me.txbPIGraphicEditProgram.Text = dlgOpen.FileName
        End If

    End Sub


    #End Region


    #Region "付箋3(ランチャー)タブ"

    ''' <summary>
    ''' The window is hidden rather than closed, so the same instance and its control values stay
    ''' available for the owner to show again.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Hide()
    End Sub

    Private Sub btnLaunchCalo_Click(sender As Object, e As EventArgs) Handles btnLaunchCalo.Click
        ' The program is looked for in the folder of the running assembly, not the current
        ' directory, and is started with empty arguments.
        Dim sPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        LauncherFunc.LaunchProgram(sPath & "\Calo.exe", "")
    End Sub

    #End Region

    ''' <summary>
    ''' The owner shows the about box.
    ''' </summary>
    Private Sub btnAbout_Click(sender As Object, e As EventArgs) Handles btnAbout.Click
        Me.m_frmRundamBase.ShowAbout()
    End Sub

    ''' <summary>
    ''' Closing the owner also closes this form, because it is an owned form.
    ''' </summary>
    Private Sub btnEndRundam_Click(sender As Object, e As EventArgs) Handles btnEndRundam.Click
        '画面を閉じる
        Me.m_frmRundamBase.Close()
    End Sub

End Class
