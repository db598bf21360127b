<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOption))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageImage = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.rtxbTimer1 = New Rundam.restrictedTextBox
        Me.cbxSubFolder = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ckbxPng = New System.Windows.Forms.CheckBox
        Me.ckbxGif = New System.Windows.Forms.CheckBox
        Me.ckbxJpg = New System.Windows.Forms.CheckBox
        Me.ckbxIco = New System.Windows.Forms.CheckBox
        Me.ckbxWmf = New System.Windows.Forms.CheckBox
        Me.ckbxBmp = New System.Windows.Forms.CheckBox
        Me.btnSelectFolder = New System.Windows.Forms.Button
        Me.txbImageFolder = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPageShopping = New System.Windows.Forms.TabPage
        Me.ckbxShopContinue = New System.Windows.Forms.CheckBox
        Me.btnDataReNew = New System.Windows.Forms.Button
        Me.btnCatalogReNew = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbbxMainCategory = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbbxCategory2 = New System.Windows.Forms.ComboBox
        Me.cbbxCategory1 = New System.Windows.Forms.ComboBox
        Me.TabPageClipBoard = New System.Windows.Forms.TabPage
        Me.ckbxCBViewEnable = New System.Windows.Forms.CheckBox
        Me.rtxbCBHistory = New Rundam.restrictedTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPageLauncher = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.ckbxPaint = New System.Windows.Forms.CheckBox
        Me.ckbxDos = New System.Windows.Forms.CheckBox
        Me.ckbxCalc = New System.Windows.Forms.CheckBox
        Me.ckbxNotePad = New System.Windows.Forms.CheckBox
        Me.TabPagePostit = New System.Windows.Forms.TabPage
        Me.btnSelectGEditProgram = New System.Windows.Forms.Button
        Me.txbPIGraphicEditProgram = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txbPIFontSize = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txbPIFont = New System.Windows.Forms.TextBox
        Me.btnSelectFont = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.ckbxIconicFirst = New System.Windows.Forms.CheckBox
        Me.TabPageGeneral = New System.Windows.Forms.TabPage
        Me.gpbxStartupOption = New System.Windows.Forms.GroupBox
        Me.rbtnInitTabBGM = New System.Windows.Forms.RadioButton
        Me.ckbxDeleteBGM = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.rbtnInitTabPostit = New System.Windows.Forms.RadioButton
        Me.rbtnInitTabLauncher = New System.Windows.Forms.RadioButton
        Me.rbtnInitTabClipboard = New System.Windows.Forms.RadioButton
        Me.rbtnInitTaCatalog = New System.Windows.Forms.RadioButton
        Me.rBtnInitTabViewer = New System.Windows.Forms.RadioButton
        Me.ckbxDeletePostit = New System.Windows.Forms.CheckBox
        Me.ckbxDeleteViewer = New System.Windows.Forms.CheckBox
        Me.ckbxDeleteLauncher = New System.Windows.Forms.CheckBox
        Me.ckbxDeleteCatalog = New System.Windows.Forms.CheckBox
        Me.ckbxDeleteClipboard = New System.Windows.Forms.CheckBox
        Me.ckbxMostFront = New System.Windows.Forms.CheckBox
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPageImage.SuspendLayout()
        Me.TabPageShopping.SuspendLayout()
        Me.TabPageClipBoard.SuspendLayout()
        Me.TabPageLauncher.SuspendLayout()
        Me.TabPagePostit.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.gpbxStartupOption.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageImage)
        Me.TabControl1.Controls.Add(Me.TabPageShopping)
        Me.TabControl1.Controls.Add(Me.TabPageClipBoard)
        Me.TabControl1.Controls.Add(Me.TabPageLauncher)
        Me.TabControl1.Controls.Add(Me.TabPagePostit)
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(397, 217)
        Me.TabControl1.TabIndex = 8
        '
        'TabPageImage
        '
        Me.TabPageImage.Controls.Add(Me.Label7)
        Me.TabPageImage.Controls.Add(Me.Label6)
        Me.TabPageImage.Controls.Add(Me.rtxbTimer1)
        Me.TabPageImage.Controls.Add(Me.cbxSubFolder)
        Me.TabPageImage.Controls.Add(Me.Label5)
        Me.TabPageImage.Controls.Add(Me.ckbxPng)
        Me.TabPageImage.Controls.Add(Me.ckbxGif)
        Me.TabPageImage.Controls.Add(Me.ckbxJpg)
        Me.TabPageImage.Controls.Add(Me.ckbxIco)
        Me.TabPageImage.Controls.Add(Me.ckbxWmf)
        Me.TabPageImage.Controls.Add(Me.ckbxBmp)
        Me.TabPageImage.Controls.Add(Me.btnSelectFolder)
        Me.TabPageImage.Controls.Add(Me.txbImageFolder)
        Me.TabPageImage.Controls.Add(Me.Label4)
        Me.TabPageImage.Location = New System.Drawing.Point(4, 22)
        Me.TabPageImage.Name = "TabPageImage"
        Me.TabPageImage.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageImage.Size = New System.Drawing.Size(389, 191)
        Me.TabPageImage.TabIndex = 0
        Me.TabPageImage.Text = "画像"
        Me.TabPageImage.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(104, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "秒（買物と共有）"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "表示間隔"
        '
        'rtxbTimer1
        '
        Me.rtxbTimer1.Location = New System.Drawing.Point(65, 108)
        Me.rtxbTimer1.Name = "rtxbTimer1"
        Me.rtxbTimer1.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57)}
        Me.rtxbTimer1.Size = New System.Drawing.Size(34, 19)
        Me.rtxbTimer1.TabIndex = 11
        Me.rtxbTimer1.Text = "10"
        Me.rtxbTimer1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxSubFolder
        '
        Me.cbxSubFolder.AutoSize = True
        Me.cbxSubFolder.Location = New System.Drawing.Point(169, 37)
        Me.cbxSubFolder.Name = "cbxSubFolder"
        Me.cbxSubFolder.Size = New System.Drawing.Size(138, 16)
        Me.cbxSubFolder.TabIndex = 10
        Me.cbxSubFolder.Text = "サブフォルダも対象とする"
        Me.cbxSubFolder.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "対象拡張子"
        '
        'ckbxPng
        '
        Me.ckbxPng.AutoSize = True
        Me.ckbxPng.Location = New System.Drawing.Point(163, 66)
        Me.ckbxPng.Name = "ckbxPng"
        Me.ckbxPng.Size = New System.Drawing.Size(42, 16)
        Me.ckbxPng.TabIndex = 8
        Me.ckbxPng.Text = "png"
        Me.ckbxPng.UseVisualStyleBackColor = True
        '
        'ckbxGif
        '
        Me.ckbxGif.AutoSize = True
        Me.ckbxGif.Location = New System.Drawing.Point(120, 66)
        Me.ckbxGif.Name = "ckbxGif"
        Me.ckbxGif.Size = New System.Drawing.Size(37, 16)
        Me.ckbxGif.TabIndex = 7
        Me.ckbxGif.Text = "gif"
        Me.ckbxGif.UseVisualStyleBackColor = True
        '
        'ckbxJpg
        '
        Me.ckbxJpg.AutoSize = True
        Me.ckbxJpg.Location = New System.Drawing.Point(75, 66)
        Me.ckbxJpg.Name = "ckbxJpg"
        Me.ckbxJpg.Size = New System.Drawing.Size(39, 16)
        Me.ckbxJpg.TabIndex = 6
        Me.ckbxJpg.Text = "jpg"
        Me.ckbxJpg.UseVisualStyleBackColor = True
        '
        'ckbxIco
        '
        Me.ckbxIco.AutoSize = True
        Me.ckbxIco.Location = New System.Drawing.Point(313, 66)
        Me.ckbxIco.Name = "ckbxIco"
        Me.ckbxIco.Size = New System.Drawing.Size(39, 16)
        Me.ckbxIco.TabIndex = 5
        Me.ckbxIco.Text = "ico"
        Me.ckbxIco.UseVisualStyleBackColor = True
        '
        'ckbxWmf
        '
        Me.ckbxWmf.AutoSize = True
        Me.ckbxWmf.Location = New System.Drawing.Point(262, 66)
        Me.ckbxWmf.Name = "ckbxWmf"
        Me.ckbxWmf.Size = New System.Drawing.Size(45, 16)
        Me.ckbxWmf.TabIndex = 4
        Me.ckbxWmf.Text = "wmf"
        Me.ckbxWmf.UseVisualStyleBackColor = True
        '
        'ckbxBmp
        '
        Me.ckbxBmp.AutoSize = True
        Me.ckbxBmp.Location = New System.Drawing.Point(211, 66)
        Me.ckbxBmp.Name = "ckbxBmp"
        Me.ckbxBmp.Size = New System.Drawing.Size(45, 16)
        Me.ckbxBmp.TabIndex = 3
        Me.ckbxBmp.Text = "bmp"
        Me.ckbxBmp.UseVisualStyleBackColor = True
        '
        'btnSelectFolder
        '
        Me.btnSelectFolder.Location = New System.Drawing.Point(311, 10)
        Me.btnSelectFolder.Name = "btnSelectFolder"
        Me.btnSelectFolder.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectFolder.TabIndex = 2
        Me.btnSelectFolder.Text = "参照..."
        Me.btnSelectFolder.UseVisualStyleBackColor = True
        '
        'txbImageFolder
        '
        Me.txbImageFolder.Location = New System.Drawing.Point(54, 12)
        Me.txbImageFolder.Name = "txbImageFolder"
        Me.txbImageFolder.ReadOnly = True
        Me.txbImageFolder.Size = New System.Drawing.Size(252, 19)
        Me.txbImageFolder.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "フォルダ"
        '
        'TabPageShopping
        '
        Me.TabPageShopping.Controls.Add(Me.ckbxShopContinue)
        Me.TabPageShopping.Controls.Add(Me.btnDataReNew)
        Me.TabPageShopping.Controls.Add(Me.btnCatalogReNew)
        Me.TabPageShopping.Controls.Add(Me.Label3)
        Me.TabPageShopping.Controls.Add(Me.cbbxMainCategory)
        Me.TabPageShopping.Controls.Add(Me.Label2)
        Me.TabPageShopping.Controls.Add(Me.Label1)
        Me.TabPageShopping.Controls.Add(Me.cbbxCategory2)
        Me.TabPageShopping.Controls.Add(Me.cbbxCategory1)
        Me.TabPageShopping.Location = New System.Drawing.Point(4, 22)
        Me.TabPageShopping.Name = "TabPageShopping"
        Me.TabPageShopping.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageShopping.Size = New System.Drawing.Size(389, 191)
        Me.TabPageShopping.TabIndex = 1
        Me.TabPageShopping.Text = "カタログ"
        Me.TabPageShopping.UseVisualStyleBackColor = True
        '
        'ckbxShopContinue
        '
        Me.ckbxShopContinue.AutoSize = True
        Me.ckbxShopContinue.Location = New System.Drawing.Point(8, 149)
        Me.ckbxShopContinue.Name = "ckbxShopContinue"
        Me.ckbxShopContinue.Size = New System.Drawing.Size(140, 16)
        Me.ckbxShopContinue.TabIndex = 16
        Me.ckbxShopContinue.Text = "前回の続きから表示する"
        Me.ckbxShopContinue.UseVisualStyleBackColor = True
        '
        'btnDataReNew
        '
        Me.btnDataReNew.Location = New System.Drawing.Point(8, 110)
        Me.btnDataReNew.Name = "btnDataReNew"
        Me.btnDataReNew.Size = New System.Drawing.Size(127, 23)
        Me.btnDataReNew.TabIndex = 15
        Me.btnDataReNew.Text = "データ最新化"
        Me.btnDataReNew.UseVisualStyleBackColor = True
        '
        'btnCatalogReNew
        '
        Me.btnCatalogReNew.Location = New System.Drawing.Point(8, 6)
        Me.btnCatalogReNew.Name = "btnCatalogReNew"
        Me.btnCatalogReNew.Size = New System.Drawing.Size(127, 23)
        Me.btnCatalogReNew.TabIndex = 8
        Me.btnCatalogReNew.Text = "カテゴリ最新化"
        Me.btnCatalogReNew.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "カテゴリ２"
        '
        'cbbxMainCategory
        '
        Me.cbbxMainCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbxMainCategory.FormattingEnabled = True
        Me.cbbxMainCategory.Location = New System.Drawing.Point(75, 35)
        Me.cbbxMainCategory.Name = "cbbxMainCategory"
        Me.cbbxMainCategory.Size = New System.Drawing.Size(185, 20)
        Me.cbbxMainCategory.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "カテゴリ１"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "メインカテゴリ"
        '
        'cbbxCategory2
        '
        Me.cbbxCategory2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbxCategory2.FormattingEnabled = True
        Me.cbbxCategory2.Location = New System.Drawing.Point(75, 84)
        Me.cbbxCategory2.Name = "cbbxCategory2"
        Me.cbbxCategory2.Size = New System.Drawing.Size(185, 20)
        Me.cbbxCategory2.TabIndex = 12
        '
        'cbbxCategory1
        '
        Me.cbbxCategory1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbxCategory1.FormattingEnabled = True
        Me.cbbxCategory1.Location = New System.Drawing.Point(75, 61)
        Me.cbbxCategory1.Name = "cbbxCategory1"
        Me.cbbxCategory1.Size = New System.Drawing.Size(185, 20)
        Me.cbbxCategory1.TabIndex = 11
        '
        'TabPageClipBoard
        '
        Me.TabPageClipBoard.Controls.Add(Me.ckbxCBViewEnable)
        Me.TabPageClipBoard.Controls.Add(Me.rtxbCBHistory)
        Me.TabPageClipBoard.Controls.Add(Me.Label9)
        Me.TabPageClipBoard.Location = New System.Drawing.Point(4, 22)
        Me.TabPageClipBoard.Name = "TabPageClipBoard"
        Me.TabPageClipBoard.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageClipBoard.Size = New System.Drawing.Size(389, 191)
        Me.TabPageClipBoard.TabIndex = 2
        Me.TabPageClipBoard.Text = "クリップボード"
        Me.TabPageClipBoard.UseVisualStyleBackColor = True
        '
        'ckbxCBViewEnable
        '
        Me.ckbxCBViewEnable.AutoSize = True
        Me.ckbxCBViewEnable.Location = New System.Drawing.Point(10, 15)
        Me.ckbxCBViewEnable.Name = "ckbxCBViewEnable"
        Me.ckbxCBViewEnable.Size = New System.Drawing.Size(193, 16)
        Me.ckbxCBViewEnable.TabIndex = 13
        Me.ckbxCBViewEnable.Text = "クリップボード履歴機能を無効にする"
        Me.ckbxCBViewEnable.UseVisualStyleBackColor = True
        '
        'rtxbCBHistory
        '
        Me.rtxbCBHistory.Location = New System.Drawing.Point(55, 37)
        Me.rtxbCBHistory.Name = "rtxbCBHistory"
        Me.rtxbCBHistory.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57)}
        Me.rtxbCBHistory.Size = New System.Drawing.Size(34, 19)
        Me.rtxbCBHistory.TabIndex = 12
        Me.rtxbCBHistory.Text = "10"
        Me.rtxbCBHistory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "履歴数"
        '
        'TabPageLauncher
        '
        Me.TabPageLauncher.Controls.Add(Me.Label8)
        Me.TabPageLauncher.Controls.Add(Me.ckbxPaint)
        Me.TabPageLauncher.Controls.Add(Me.ckbxDos)
        Me.TabPageLauncher.Controls.Add(Me.ckbxCalc)
        Me.TabPageLauncher.Controls.Add(Me.ckbxNotePad)
        Me.TabPageLauncher.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLauncher.Name = "TabPageLauncher"
        Me.TabPageLauncher.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLauncher.Size = New System.Drawing.Size(389, 191)
        Me.TabPageLauncher.TabIndex = 3
        Me.TabPageLauncher.Text = "起動"
        Me.TabPageLauncher.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "基本アイコン"
        '
        'ckbxPaint
        '
        Me.ckbxPaint.AutoSize = True
        Me.ckbxPaint.Location = New System.Drawing.Point(249, 27)
        Me.ckbxPaint.Name = "ckbxPaint"
        Me.ckbxPaint.Size = New System.Drawing.Size(60, 16)
        Me.ckbxPaint.TabIndex = 3
        Me.ckbxPaint.Text = "ペイント"
        Me.ckbxPaint.UseVisualStyleBackColor = True
        '
        'ckbxDos
        '
        Me.ckbxDos.AutoSize = True
        Me.ckbxDos.Location = New System.Drawing.Point(140, 27)
        Me.ckbxDos.Name = "ckbxDos"
        Me.ckbxDos.Size = New System.Drawing.Size(103, 16)
        Me.ckbxDos.TabIndex = 2
        Me.ckbxDos.Text = "コマンドプロンプト"
        Me.ckbxDos.UseVisualStyleBackColor = True
        '
        'ckbxCalc
        '
        Me.ckbxCalc.AutoSize = True
        Me.ckbxCalc.Location = New System.Drawing.Point(86, 27)
        Me.ckbxCalc.Name = "ckbxCalc"
        Me.ckbxCalc.Size = New System.Drawing.Size(48, 16)
        Me.ckbxCalc.TabIndex = 1
        Me.ckbxCalc.Text = "電卓"
        Me.ckbxCalc.UseVisualStyleBackColor = True
        '
        'ckbxNotePad
        '
        Me.ckbxNotePad.AutoSize = True
        Me.ckbxNotePad.Location = New System.Drawing.Point(17, 27)
        Me.ckbxNotePad.Name = "ckbxNotePad"
        Me.ckbxNotePad.Size = New System.Drawing.Size(53, 16)
        Me.ckbxNotePad.TabIndex = 0
        Me.ckbxNotePad.Text = "メモ帳"
        Me.ckbxNotePad.UseVisualStyleBackColor = True
        '
        'TabPagePostit
        '
        Me.TabPagePostit.Controls.Add(Me.btnSelectGEditProgram)
        Me.TabPagePostit.Controls.Add(Me.txbPIGraphicEditProgram)
        Me.TabPagePostit.Controls.Add(Me.Label17)
        Me.TabPagePostit.Controls.Add(Me.Label16)
        Me.TabPagePostit.Controls.Add(Me.txbPIFontSize)
        Me.TabPagePostit.Controls.Add(Me.Label15)
        Me.TabPagePostit.Controls.Add(Me.Label14)
        Me.TabPagePostit.Controls.Add(Me.txbPIFont)
        Me.TabPagePostit.Controls.Add(Me.btnSelectFont)
        Me.TabPagePostit.Controls.Add(Me.Label13)
        Me.TabPagePostit.Controls.Add(Me.ckbxIconicFirst)
        Me.TabPagePostit.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePostit.Name = "TabPagePostit"
        Me.TabPagePostit.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePostit.Size = New System.Drawing.Size(389, 191)
        Me.TabPagePostit.TabIndex = 4
        Me.TabPagePostit.Text = "付箋"
        Me.TabPagePostit.UseVisualStyleBackColor = True
        '
        'btnSelectGEditProgram
        '
        Me.btnSelectGEditProgram.Location = New System.Drawing.Point(306, 125)
        Me.btnSelectGEditProgram.Name = "btnSelectGEditProgram"
        Me.btnSelectGEditProgram.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectGEditProgram.TabIndex = 21
        Me.btnSelectGEditProgram.Text = "参照..."
        Me.btnSelectGEditProgram.UseVisualStyleBackColor = True
        '
        'txbPIGraphicEditProgram
        '
        Me.txbPIGraphicEditProgram.Location = New System.Drawing.Point(12, 125)
        Me.txbPIGraphicEditProgram.Name = "txbPIGraphicEditProgram"
        Me.txbPIGraphicEditProgram.ReadOnly = True
        Me.txbPIGraphicEditProgram.Size = New System.Drawing.Size(279, 19)
        Me.txbPIGraphicEditProgram.TabIndex = 20
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 101)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(98, 12)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "画像編集プログラム"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(91, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(226, 15)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "このオプションは次回起動時から有効です。"
        '
        'txbPIFontSize
        '
        Me.txbPIFontSize.Location = New System.Drawing.Point(287, 66)
        Me.txbPIFontSize.Name = "txbPIFontSize"
        Me.txbPIFontSize.ReadOnly = True
        Me.txbPIFontSize.Size = New System.Drawing.Size(43, 19)
        Me.txbPIFontSize.TabIndex = 17
        Me.txbPIFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(247, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 12)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "サイズ"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 69)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 12)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "フォント"
        '
        'txbPIFont
        '
        Me.txbPIFont.Location = New System.Drawing.Point(66, 66)
        Me.txbPIFont.Name = "txbPIFont"
        Me.txbPIFont.ReadOnly = True
        Me.txbPIFont.Size = New System.Drawing.Size(166, 19)
        Me.txbPIFont.TabIndex = 14
        '
        'btnSelectFont
        '
        Me.btnSelectFont.Location = New System.Drawing.Point(10, 37)
        Me.btnSelectFont.Name = "btnSelectFont"
        Me.btnSelectFont.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectFont.TabIndex = 13
        Me.btnSelectFont.Text = "フォント設定"
        Me.btnSelectFont.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(160, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(226, 15)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "このオプションは次回起動時から有効です。"
        '
        'ckbxIconicFirst
        '
        Me.ckbxIconicFirst.AutoSize = True
        Me.ckbxIconicFirst.Location = New System.Drawing.Point(10, 15)
        Me.ckbxIconicFirst.Name = "ckbxIconicFirst"
        Me.ckbxIconicFirst.Size = New System.Drawing.Size(144, 16)
        Me.ckbxIconicFirst.TabIndex = 8
        Me.ckbxIconicFirst.Text = "最初からアイコン表示する"
        Me.ckbxIconicFirst.UseVisualStyleBackColor = True
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.Controls.Add(Me.gpbxStartupOption)
        Me.TabPageGeneral.Controls.Add(Me.ckbxMostFront)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(389, 191)
        Me.TabPageGeneral.TabIndex = 5
        Me.TabPageGeneral.Text = "全般"
        Me.TabPageGeneral.UseVisualStyleBackColor = True
        '
        'gpbxStartupOption
        '
        Me.gpbxStartupOption.Controls.Add(Me.rbtnInitTabBGM)
        Me.gpbxStartupOption.Controls.Add(Me.ckbxDeleteBGM)
        Me.gpbxStartupOption.Controls.Add(Me.Label11)
        Me.gpbxStartupOption.Controls.Add(Me.Label12)
        Me.gpbxStartupOption.Controls.Add(Me.Label10)
        Me.gpbxStartupOption.Controls.Add(Me.rbtnInitTabPostit)
        Me.gpbxStartupOption.Controls.Add(Me.rbtnInitTabLauncher)
        Me.gpbxStartupOption.Controls.Add(Me.rbtnInitTabClipboard)
        Me.gpbxStartupOption.Controls.Add(Me.rbtnInitTaCatalog)
        Me.gpbxStartupOption.Controls.Add(Me.rBtnInitTabViewer)
        Me.gpbxStartupOption.Controls.Add(Me.ckbxDeletePostit)
        Me.gpbxStartupOption.Controls.Add(Me.ckbxDeleteViewer)
        Me.gpbxStartupOption.Controls.Add(Me.ckbxDeleteLauncher)
        Me.gpbxStartupOption.Controls.Add(Me.ckbxDeleteCatalog)
        Me.gpbxStartupOption.Controls.Add(Me.ckbxDeleteClipboard)
        Me.gpbxStartupOption.Location = New System.Drawing.Point(10, 28)
        Me.gpbxStartupOption.Name = "gpbxStartupOption"
        Me.gpbxStartupOption.Size = New System.Drawing.Size(273, 157)
        Me.gpbxStartupOption.TabIndex = 8
        Me.gpbxStartupOption.TabStop = False
        Me.gpbxStartupOption.Text = "初期表示及び使用しない機能"
        '
        'rbtnInitTabBGM
        '
        Me.rbtnInitTabBGM.AutoSize = True
        Me.rbtnInitTabBGM.Location = New System.Drawing.Point(6, 130)
        Me.rbtnInitTabBGM.Name = "rbtnInitTabBGM"
        Me.rbtnInitTabBGM.Size = New System.Drawing.Size(14, 13)
        Me.rbtnInitTabBGM.TabIndex = 13
        Me.rbtnInitTabBGM.TabStop = True
        Me.rbtnInitTabBGM.UseVisualStyleBackColor = True
        '
        'ckbxDeleteBGM
        '
        Me.ckbxDeleteBGM.AutoSize = True
        Me.ckbxDeleteBGM.Location = New System.Drawing.Point(23, 129)
        Me.ckbxDeleteBGM.Name = "ckbxDeleteBGM"
        Me.ckbxDeleteBGM.Size = New System.Drawing.Size(49, 16)
        Me.ckbxDeleteBGM.TabIndex = 12
        Me.ckbxDeleteBGM.Text = "BGM"
        Me.ckbxDeleteBGM.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(149, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(118, 22)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "に有効となります。"
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(149, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(124, 19)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "アプリケーション再起動後"
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(149, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 15)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "この枠での変更は"
        '
        'rbtnInitTabPostit
        '
        Me.rbtnInitTabPostit.AutoSize = True
        Me.rbtnInitTabPostit.Location = New System.Drawing.Point(6, 108)
        Me.rbtnInitTabPostit.Name = "rbtnInitTabPostit"
        Me.rbtnInitTabPostit.Size = New System.Drawing.Size(14, 13)
        Me.rbtnInitTabPostit.TabIndex = 8
        Me.rbtnInitTabPostit.TabStop = True
        Me.rbtnInitTabPostit.UseVisualStyleBackColor = True
        '
        'rbtnInitTabLauncher
        '
        Me.rbtnInitTabLauncher.AutoSize = True
        Me.rbtnInitTabLauncher.Location = New System.Drawing.Point(6, 86)
        Me.rbtnInitTabLauncher.Name = "rbtnInitTabLauncher"
        Me.rbtnInitTabLauncher.Size = New System.Drawing.Size(14, 13)
        Me.rbtnInitTabLauncher.TabIndex = 8
        Me.rbtnInitTabLauncher.TabStop = True
        Me.rbtnInitTabLauncher.UseVisualStyleBackColor = True
        '
        'rbtnInitTabClipboard
        '
        Me.rbtnInitTabClipboard.AutoSize = True
        Me.rbtnInitTabClipboard.Location = New System.Drawing.Point(6, 64)
        Me.rbtnInitTabClipboard.Name = "rbtnInitTabClipboard"
        Me.rbtnInitTabClipboard.Size = New System.Drawing.Size(14, 13)
        Me.rbtnInitTabClipboard.TabIndex = 8
        Me.rbtnInitTabClipboard.TabStop = True
        Me.rbtnInitTabClipboard.UseVisualStyleBackColor = True
        '
        'rbtnInitTaCatalog
        '
        Me.rbtnInitTaCatalog.AutoSize = True
        Me.rbtnInitTaCatalog.Location = New System.Drawing.Point(6, 42)
        Me.rbtnInitTaCatalog.Name = "rbtnInitTaCatalog"
        Me.rbtnInitTaCatalog.Size = New System.Drawing.Size(14, 13)
        Me.rbtnInitTaCatalog.TabIndex = 8
        Me.rbtnInitTaCatalog.TabStop = True
        Me.rbtnInitTaCatalog.UseVisualStyleBackColor = True
        '
        'rBtnInitTabViewer
        '
        Me.rBtnInitTabViewer.AutoSize = True
        Me.rBtnInitTabViewer.Location = New System.Drawing.Point(6, 19)
        Me.rBtnInitTabViewer.Name = "rBtnInitTabViewer"
        Me.rBtnInitTabViewer.Size = New System.Drawing.Size(14, 13)
        Me.rBtnInitTabViewer.TabIndex = 7
        Me.rBtnInitTabViewer.TabStop = True
        Me.rBtnInitTabViewer.UseVisualStyleBackColor = True
        '
        'ckbxDeletePostit
        '
        Me.ckbxDeletePostit.AutoSize = True
        Me.ckbxDeletePostit.Location = New System.Drawing.Point(23, 107)
        Me.ckbxDeletePostit.Name = "ckbxDeletePostit"
        Me.ckbxDeletePostit.Size = New System.Drawing.Size(48, 16)
        Me.ckbxDeletePostit.TabIndex = 6
        Me.ckbxDeletePostit.Text = "付箋"
        Me.ckbxDeletePostit.UseVisualStyleBackColor = True
        '
        'ckbxDeleteViewer
        '
        Me.ckbxDeleteViewer.AutoSize = True
        Me.ckbxDeleteViewer.Location = New System.Drawing.Point(23, 19)
        Me.ckbxDeleteViewer.Name = "ckbxDeleteViewer"
        Me.ckbxDeleteViewer.Size = New System.Drawing.Size(48, 16)
        Me.ckbxDeleteViewer.TabIndex = 1
        Me.ckbxDeleteViewer.Text = "画像"
        Me.ckbxDeleteViewer.UseVisualStyleBackColor = True
        '
        'ckbxDeleteLauncher
        '
        Me.ckbxDeleteLauncher.AutoSize = True
        Me.ckbxDeleteLauncher.Location = New System.Drawing.Point(23, 85)
        Me.ckbxDeleteLauncher.Name = "ckbxDeleteLauncher"
        Me.ckbxDeleteLauncher.Size = New System.Drawing.Size(48, 16)
        Me.ckbxDeleteLauncher.TabIndex = 5
        Me.ckbxDeleteLauncher.Text = "起動"
        Me.ckbxDeleteLauncher.UseVisualStyleBackColor = True
        '
        'ckbxDeleteCatalog
        '
        Me.ckbxDeleteCatalog.AutoSize = True
        Me.ckbxDeleteCatalog.Location = New System.Drawing.Point(23, 41)
        Me.ckbxDeleteCatalog.Name = "ckbxDeleteCatalog"
        Me.ckbxDeleteCatalog.Size = New System.Drawing.Size(132, 16)
        Me.ckbxDeleteCatalog.TabIndex = 2
        Me.ckbxDeleteCatalog.Text = "カタログ及びブックマーク"
        Me.ckbxDeleteCatalog.UseVisualStyleBackColor = True
        '
        'ckbxDeleteClipboard
        '
        Me.ckbxDeleteClipboard.AutoSize = True
        Me.ckbxDeleteClipboard.Location = New System.Drawing.Point(23, 63)
        Me.ckbxDeleteClipboard.Name = "ckbxDeleteClipboard"
        Me.ckbxDeleteClipboard.Size = New System.Drawing.Size(84, 16)
        Me.ckbxDeleteClipboard.TabIndex = 4
        Me.ckbxDeleteClipboard.Text = "クリップボード"
        Me.ckbxDeleteClipboard.UseVisualStyleBackColor = True
        '
        'ckbxMostFront
        '
        Me.ckbxMostFront.AutoSize = True
        Me.ckbxMostFront.Location = New System.Drawing.Point(10, 6)
        Me.ckbxMostFront.Name = "ckbxMostFront"
        Me.ckbxMostFront.Size = New System.Drawing.Size(81, 16)
        Me.ckbxMostFront.TabIndex = 7
        Me.ckbxMostFront.Text = "常に最前面"
        Me.ckbxMostFront.UseVisualStyleBackColor = True
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TabControl1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(397, 217)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(397, 217)
        Me.ToolStripContainer1.TabIndex = 9
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        Me.ToolStripContainer1.TopToolStripPanelVisible = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 217)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(397, 3)
        Me.Splitter1.TabIndex = 10
        Me.Splitter1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 219)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(397, 31)
        Me.Panel1.TabIndex = 11
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(95, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(14, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmOption
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(397, 250)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "オプション"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageImage.ResumeLayout(False)
        Me.TabPageImage.PerformLayout()
        Me.TabPageShopping.ResumeLayout(False)
        Me.TabPageShopping.PerformLayout()
        Me.TabPageClipBoard.ResumeLayout(False)
        Me.TabPageClipBoard.PerformLayout()
        Me.TabPageLauncher.ResumeLayout(False)
        Me.TabPageLauncher.PerformLayout()
        Me.TabPagePostit.ResumeLayout(False)
        Me.TabPagePostit.PerformLayout()
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.gpbxStartupOption.ResumeLayout(False)
        Me.gpbxStartupOption.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageImage As System.Windows.Forms.TabPage
    Friend WithEvents TabPageShopping As System.Windows.Forms.TabPage
    Friend WithEvents btnDataReNew As System.Windows.Forms.Button
    Friend WithEvents btnCatalogReNew As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbbxMainCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbbxCategory2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbbxCategory1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rtxbTimer1 As Rundam.restrictedTextBox
    Friend WithEvents cbxSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ckbxPng As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxGif As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxJpg As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxIco As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxWmf As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxBmp As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelectFolder As System.Windows.Forms.Button
    Friend WithEvents txbImageFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ckbxShopContinue As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageClipBoard As System.Windows.Forms.TabPage
    Friend WithEvents TabPageLauncher As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ckbxPaint As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxDos As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxCalc As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxNotePad As System.Windows.Forms.CheckBox
    Friend WithEvents TabPagePostit As System.Windows.Forms.TabPage
    Friend WithEvents ckbxCBViewEnable As System.Windows.Forms.CheckBox
    Friend WithEvents rtxbCBHistory As Rundam.restrictedTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPageGeneral As System.Windows.Forms.TabPage
    Friend WithEvents gpbxStartupOption As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rbtnInitTabPostit As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnInitTabLauncher As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnInitTabClipboard As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnInitTaCatalog As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnInitTabViewer As System.Windows.Forms.RadioButton
    Friend WithEvents ckbxDeletePostit As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxDeleteViewer As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxDeleteLauncher As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxDeleteCatalog As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxDeleteClipboard As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxMostFront As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxIconicFirst As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnSelectFont As System.Windows.Forms.Button
    Friend WithEvents txbPIFontSize As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txbPIFont As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents rbtnInitTabBGM As System.Windows.Forms.RadioButton
    Friend WithEvents ckbxDeleteBGM As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelectGEditProgram As System.Windows.Forms.Button
    Friend WithEvents txbPIGraphicEditProgram As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
