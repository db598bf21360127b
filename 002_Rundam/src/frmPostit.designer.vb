<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPostit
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPostit))
        Me.pbxPIRight = New System.Windows.Forms.PictureBox()
        Me.pbxDelete = New System.Windows.Forms.PictureBox()
        Me.pbxNewPostit = New System.Windows.Forms.PictureBox()
        Me.rtbText = New System.Windows.Forms.RichTextBox()
        Me.pbxPILeft = New System.Windows.Forms.PictureBox()
        Me.pbxPIBottom = New System.Windows.Forms.PictureBox()
        Me.pbxPIRightBottom = New System.Windows.Forms.PictureBox()
        Me.pbxPILeftBottom = New System.Windows.Forms.PictureBox()
        Me.cmsOperation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiShowCmd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPICopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPIPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPITextInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPIFilePrefixInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHttpPrefixInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.付箋紙色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPIColor1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPIColor2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPIColor3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPIColor4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPIColor5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPIColor6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPIColorFromCustom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiPIColorToCustom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiSelectAttribute = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImageEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImageSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLauncher = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLauncherStyleIcon = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLauncherStyleITile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLaunchCalo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRegitsInitIcon = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiProperty = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tamiEndRundam = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbxPicture = New System.Windows.Forms.PictureBox()
        Me.pbxModeText = New System.Windows.Forms.PictureBox()
        Me.pbxChangeOutline = New System.Windows.Forms.PictureBox()
        Me.pbxPITop = New System.Windows.Forms.PictureBox()
        Me.pbxModePicture = New System.Windows.Forms.PictureBox()
        Me.pbxTransparent = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmsLauncher = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiLauncherProperty = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLauncherUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLauncherDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbxModeLauncher = New System.Windows.Forms.PictureBox()
        Me.lvLauncher = New System.Windows.Forms.ListView()
        Me.tsmiSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.pbxPIRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxNewPostit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPILeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIRightBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPILeftBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsOperation.SuspendLayout()
        CType(Me.pbxPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxModeText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxChangeOutline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPITop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxModePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTransparent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsLauncher.SuspendLayout()
        CType(Me.pbxModeLauncher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxPIRight
        '
        Me.pbxPIRight.BackColor = System.Drawing.SystemColors.Window
        Me.pbxPIRight.Location = New System.Drawing.Point(168, 24)
        Me.pbxPIRight.Name = "pbxPIRight"
        Me.pbxPIRight.Size = New System.Drawing.Size(10, 67)
        Me.pbxPIRight.TabIndex = 1
        Me.pbxPIRight.TabStop = False
        '
        'pbxDelete
        '
        Me.pbxDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbxDelete.Image = CType(resources.GetObject("pbxDelete.Image"), System.Drawing.Image)
        Me.pbxDelete.Location = New System.Drawing.Point(156, 6)
        Me.pbxDelete.Name = "pbxDelete"
        Me.pbxDelete.Size = New System.Drawing.Size(12, 12)
        Me.pbxDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxDelete.TabIndex = 2
        Me.pbxDelete.TabStop = False
        '
        'pbxNewPostit
        '
        Me.pbxNewPostit.Image = CType(resources.GetObject("pbxNewPostit.Image"), System.Drawing.Image)
        Me.pbxNewPostit.Location = New System.Drawing.Point(7, 6)
        Me.pbxNewPostit.Name = "pbxNewPostit"
        Me.pbxNewPostit.Size = New System.Drawing.Size(12, 12)
        Me.pbxNewPostit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxNewPostit.TabIndex = 3
        Me.pbxNewPostit.TabStop = False
        '
        'rtbText
        '
        Me.rtbText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbText.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rtbText.Location = New System.Drawing.Point(33, 37)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbText.Size = New System.Drawing.Size(30, 28)
        Me.rtbText.TabIndex = 4
        Me.rtbText.Text = ""
        '
        'pbxPILeft
        '
        Me.pbxPILeft.BackColor = System.Drawing.SystemColors.Window
        Me.pbxPILeft.Location = New System.Drawing.Point(1, 24)
        Me.pbxPILeft.Name = "pbxPILeft"
        Me.pbxPILeft.Size = New System.Drawing.Size(11, 67)
        Me.pbxPILeft.TabIndex = 5
        Me.pbxPILeft.TabStop = False
        '
        'pbxPIBottom
        '
        Me.pbxPIBottom.BackColor = System.Drawing.SystemColors.Window
        Me.pbxPIBottom.Location = New System.Drawing.Point(33, 104)
        Me.pbxPIBottom.Name = "pbxPIBottom"
        Me.pbxPIBottom.Size = New System.Drawing.Size(97, 10)
        Me.pbxPIBottom.TabIndex = 6
        Me.pbxPIBottom.TabStop = False
        '
        'pbxPIRightBottom
        '
        Me.pbxPIRightBottom.BackColor = System.Drawing.SystemColors.Window
        Me.pbxPIRightBottom.Location = New System.Drawing.Point(161, 98)
        Me.pbxPIRightBottom.Name = "pbxPIRightBottom"
        Me.pbxPIRightBottom.Size = New System.Drawing.Size(17, 16)
        Me.pbxPIRightBottom.TabIndex = 7
        Me.pbxPIRightBottom.TabStop = False
        '
        'pbxPILeftBottom
        '
        Me.pbxPILeftBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbxPILeftBottom.BackColor = System.Drawing.SystemColors.Window
        Me.pbxPILeftBottom.Location = New System.Drawing.Point(1, 98)
        Me.pbxPILeftBottom.Name = "pbxPILeftBottom"
        Me.pbxPILeftBottom.Size = New System.Drawing.Size(17, 16)
        Me.pbxPILeftBottom.TabIndex = 8
        Me.pbxPILeftBottom.TabStop = False
        '
        'cmsOperation
        '
        Me.cmsOperation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSettings, Me.tsmiShowCmd, Me.ToolStripSeparator5, Me.tsmiPICopy, Me.tsmiPIPaste, Me.tsmiPITextInsert, Me.ToolStripSeparator2, Me.付箋紙色ToolStripMenuItem, Me.ToolStripSeparator1, Me.tsmiPIColorToCustom, Me.ToolStripSeparator4, Me.tsmiSelectAttribute, Me.tsmiImageEdit, Me.tsmiImageSave, Me.tsmiLauncher, Me.ToolStripSeparator3, Me.tsmiProperty, Me.終了ToolStripMenuItem})
        Me.cmsOperation.Name = "ContextMenuStrip1"
        Me.cmsOperation.Size = New System.Drawing.Size(173, 342)
        '
        'tsmiShowCmd
        '
        Me.tsmiShowCmd.Name = "tsmiShowCmd"
        Me.tsmiShowCmd.Size = New System.Drawing.Size(172, 22)
        Me.tsmiShowCmd.Text = "付箋コマンド"
        '
        'tsmiPICopy
        '
        Me.tsmiPICopy.Name = "tsmiPICopy"
        Me.tsmiPICopy.Size = New System.Drawing.Size(172, 22)
        Me.tsmiPICopy.Text = "コピー"
        '
        'tsmiPIPaste
        '
        Me.tsmiPIPaste.Name = "tsmiPIPaste"
        Me.tsmiPIPaste.Size = New System.Drawing.Size(172, 22)
        Me.tsmiPIPaste.Text = "貼り付け"
        '
        'tsmiPITextInsert
        '
        Me.tsmiPITextInsert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPIFilePrefixInsert, Me.tsmiHttpPrefixInsert})
        Me.tsmiPITextInsert.Name = "tsmiPITextInsert"
        Me.tsmiPITextInsert.Size = New System.Drawing.Size(172, 22)
        Me.tsmiPITextInsert.Text = "特殊テキスト貼付"
        '
        'tsmiPIFilePrefixInsert
        '
        Me.tsmiPIFilePrefixInsert.Name = "tsmiPIFilePrefixInsert"
        Me.tsmiPIFilePrefixInsert.Size = New System.Drawing.Size(115, 22)
        Me.tsmiPIFilePrefixInsert.Text = "file://"
        '
        'tsmiHttpPrefixInsert
        '
        Me.tsmiHttpPrefixInsert.Name = "tsmiHttpPrefixInsert"
        Me.tsmiHttpPrefixInsert.Size = New System.Drawing.Size(115, 22)
        Me.tsmiHttpPrefixInsert.Text = "http://"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(169, 6)
        '
        '付箋紙色ToolStripMenuItem
        '
        Me.付箋紙色ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPIColor1, Me.tsmiPIColor2, Me.tsmiPIColor3, Me.tsmiPIColor4, Me.tsmiPIColor5, Me.tsmiPIColor6, Me.tsmiPIColorFromCustom})
        Me.付箋紙色ToolStripMenuItem.Name = "付箋紙色ToolStripMenuItem"
        Me.付箋紙色ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.付箋紙色ToolStripMenuItem.Text = "付箋紙色"
        '
        'tsmiPIColor1
        '
        Me.tsmiPIColor1.Name = "tsmiPIColor1"
        Me.tsmiPIColor1.Size = New System.Drawing.Size(136, 22)
        Me.tsmiPIColor1.Text = "定義色1"
        '
        'tsmiPIColor2
        '
        Me.tsmiPIColor2.Name = "tsmiPIColor2"
        Me.tsmiPIColor2.Size = New System.Drawing.Size(136, 22)
        Me.tsmiPIColor2.Text = "定義色2"
        '
        'tsmiPIColor3
        '
        Me.tsmiPIColor3.Name = "tsmiPIColor3"
        Me.tsmiPIColor3.Size = New System.Drawing.Size(136, 22)
        Me.tsmiPIColor3.Text = "定義色3"
        '
        'tsmiPIColor4
        '
        Me.tsmiPIColor4.Name = "tsmiPIColor4"
        Me.tsmiPIColor4.Size = New System.Drawing.Size(136, 22)
        Me.tsmiPIColor4.Text = "定義色4"
        '
        'tsmiPIColor5
        '
        Me.tsmiPIColor5.Name = "tsmiPIColor5"
        Me.tsmiPIColor5.Size = New System.Drawing.Size(136, 22)
        Me.tsmiPIColor5.Text = "定義色5"
        '
        'tsmiPIColor6
        '
        Me.tsmiPIColor6.Name = "tsmiPIColor6"
        Me.tsmiPIColor6.Size = New System.Drawing.Size(136, 22)
        Me.tsmiPIColor6.Text = "定義色6"
        '
        'tsmiPIColorFromCustom
        '
        Me.tsmiPIColorFromCustom.Name = "tsmiPIColorFromCustom"
        Me.tsmiPIColorFromCustom.Size = New System.Drawing.Size(136, 22)
        Me.tsmiPIColorFromCustom.Text = "カスタム色"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'tsmiPIColorToCustom
        '
        Me.tsmiPIColorToCustom.Name = "tsmiPIColorToCustom"
        Me.tsmiPIColorToCustom.Size = New System.Drawing.Size(172, 22)
        Me.tsmiPIColorToCustom.Text = "カスタム色へ反映"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(169, 6)
        '
        'tsmiSelectAttribute
        '
        Me.tsmiSelectAttribute.Name = "tsmiSelectAttribute"
        Me.tsmiSelectAttribute.Size = New System.Drawing.Size(172, 22)
        Me.tsmiSelectAttribute.Text = "属性変更"
        '
        'tsmiImageEdit
        '
        Me.tsmiImageEdit.Name = "tsmiImageEdit"
        Me.tsmiImageEdit.Size = New System.Drawing.Size(172, 22)
        Me.tsmiImageEdit.Text = "画像編集"
        '
        'tsmiImageSave
        '
        Me.tsmiImageSave.Name = "tsmiImageSave"
        Me.tsmiImageSave.Size = New System.Drawing.Size(172, 22)
        Me.tsmiImageSave.Text = "画像保存"
        '
        'tsmiLauncher
        '
        Me.tsmiLauncher.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLauncherStyleIcon, Me.tsmiLauncherStyleITile, Me.tsmiLaunchCalo, Me.tsmiRegitsInitIcon})
        Me.tsmiLauncher.Name = "tsmiLauncher"
        Me.tsmiLauncher.Size = New System.Drawing.Size(172, 22)
        Me.tsmiLauncher.Text = "ランチャー"
        '
        'tsmiLauncherStyleIcon
        '
        Me.tsmiLauncherStyleIcon.Name = "tsmiLauncherStyleIcon"
        Me.tsmiLauncherStyleIcon.Size = New System.Drawing.Size(172, 22)
        Me.tsmiLauncherStyleIcon.Text = "起動付箋紙"
        '
        'tsmiLauncherStyleITile
        '
        Me.tsmiLauncherStyleITile.Name = "tsmiLauncherStyleITile"
        Me.tsmiLauncherStyleITile.Size = New System.Drawing.Size(172, 22)
        Me.tsmiLauncherStyleITile.Text = "変形型起動付箋紙"
        '
        'tsmiLaunchCalo
        '
        Me.tsmiLaunchCalo.Name = "tsmiLaunchCalo"
        Me.tsmiLaunchCalo.Size = New System.Drawing.Size(172, 22)
        Me.tsmiLaunchCalo.Text = "Calo連携起動"
        '
        'tsmiRegitsInitIcon
        '
        Me.tsmiRegitsInitIcon.Name = "tsmiRegitsInitIcon"
        Me.tsmiRegitsInitIcon.Size = New System.Drawing.Size(172, 22)
        Me.tsmiRegitsInitIcon.Text = "初期アイコン追加"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(169, 6)
        '
        'tsmiProperty
        '
        Me.tsmiProperty.Name = "tsmiProperty"
        Me.tsmiProperty.Size = New System.Drawing.Size(172, 22)
        Me.tsmiProperty.Text = "プロパティ"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tamiEndRundam})
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        'tamiEndRundam
        '
        Me.tamiEndRundam.Name = "tamiEndRundam"
        Me.tamiEndRundam.Size = New System.Drawing.Size(148, 22)
        Me.tamiEndRundam.Text = "Rundam終了"
        '
        'pbxPicture
        '
        Me.pbxPicture.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbxPicture.BackColor = System.Drawing.Color.White
        Me.pbxPicture.Location = New System.Drawing.Point(78, 37)
        Me.pbxPicture.Name = "pbxPicture"
        Me.pbxPicture.Size = New System.Drawing.Size(34, 28)
        Me.pbxPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxPicture.TabIndex = 9
        Me.pbxPicture.TabStop = False
        '
        'pbxModeText
        '
        Me.pbxModeText.Image = CType(resources.GetObject("pbxModeText.Image"), System.Drawing.Image)
        Me.pbxModeText.Location = New System.Drawing.Point(33, 6)
        Me.pbxModeText.Name = "pbxModeText"
        Me.pbxModeText.Size = New System.Drawing.Size(12, 12)
        Me.pbxModeText.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxModeText.TabIndex = 10
        Me.pbxModeText.TabStop = False
        '
        'pbxChangeOutline
        '
        Me.pbxChangeOutline.Image = CType(resources.GetObject("pbxChangeOutline.Image"), System.Drawing.Image)
        Me.pbxChangeOutline.Location = New System.Drawing.Point(51, 6)
        Me.pbxChangeOutline.Name = "pbxChangeOutline"
        Me.pbxChangeOutline.Size = New System.Drawing.Size(12, 12)
        Me.pbxChangeOutline.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxChangeOutline.TabIndex = 11
        Me.pbxChangeOutline.TabStop = False
        '
        'pbxPITop
        '
        Me.pbxPITop.BackColor = System.Drawing.SystemColors.Window
        Me.pbxPITop.Location = New System.Drawing.Point(33, 24)
        Me.pbxPITop.Name = "pbxPITop"
        Me.pbxPITop.Size = New System.Drawing.Size(97, 10)
        Me.pbxPITop.TabIndex = 12
        Me.pbxPITop.TabStop = False
        '
        'pbxModePicture
        '
        Me.pbxModePicture.Image = CType(resources.GetObject("pbxModePicture.Image"), System.Drawing.Image)
        Me.pbxModePicture.Location = New System.Drawing.Point(138, 6)
        Me.pbxModePicture.Name = "pbxModePicture"
        Me.pbxModePicture.Size = New System.Drawing.Size(12, 12)
        Me.pbxModePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxModePicture.TabIndex = 13
        Me.pbxModePicture.TabStop = False
        '
        'pbxTransparent
        '
        Me.pbxTransparent.Image = CType(resources.GetObject("pbxTransparent.Image"), System.Drawing.Image)
        Me.pbxTransparent.Location = New System.Drawing.Point(69, 6)
        Me.pbxTransparent.Name = "pbxTransparent"
        Me.pbxTransparent.Size = New System.Drawing.Size(12, 12)
        Me.pbxTransparent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxTransparent.TabIndex = 14
        Me.pbxTransparent.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "NoImage")
        Me.ImageList1.Images.SetKeyName(1, "Folder")
        '
        'cmsLauncher
        '
        Me.cmsLauncher.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLauncherProperty, Me.tsmiLauncherUpdate, Me.tsmiLauncherDelete})
        Me.cmsLauncher.Name = "cmsLauncher"
        Me.cmsLauncher.Size = New System.Drawing.Size(137, 70)
        '
        'tsmiLauncherProperty
        '
        Me.tsmiLauncherProperty.Name = "tsmiLauncherProperty"
        Me.tsmiLauncherProperty.Size = New System.Drawing.Size(136, 22)
        Me.tsmiLauncherProperty.Text = "プロパティ"
        '
        'tsmiLauncherUpdate
        '
        Me.tsmiLauncherUpdate.Name = "tsmiLauncherUpdate"
        Me.tsmiLauncherUpdate.Size = New System.Drawing.Size(136, 22)
        Me.tsmiLauncherUpdate.Text = "名前の変更"
        '
        'tsmiLauncherDelete
        '
        Me.tsmiLauncherDelete.Name = "tsmiLauncherDelete"
        Me.tsmiLauncherDelete.Size = New System.Drawing.Size(136, 22)
        Me.tsmiLauncherDelete.Text = "削除"
        '
        'pbxModeLauncher
        '
        Me.pbxModeLauncher.Image = CType(resources.GetObject("pbxModeLauncher.Image"), System.Drawing.Image)
        Me.pbxModeLauncher.Location = New System.Drawing.Point(120, 6)
        Me.pbxModeLauncher.Name = "pbxModeLauncher"
        Me.pbxModeLauncher.Size = New System.Drawing.Size(12, 12)
        Me.pbxModeLauncher.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxModeLauncher.TabIndex = 18
        Me.pbxModeLauncher.TabStop = False
        '
        'lvLauncher
        '
        Me.lvLauncher.AllowDrop = True
        Me.lvLauncher.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvLauncher.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvLauncher.LargeImageList = Me.ImageList1
        Me.lvLauncher.Location = New System.Drawing.Point(118, 37)
        Me.lvLauncher.Name = "lvLauncher"
        Me.lvLauncher.Size = New System.Drawing.Size(32, 28)
        Me.lvLauncher.SmallImageList = Me.ImageList1
        Me.lvLauncher.TabIndex = 19
        Me.lvLauncher.UseCompatibleStateImageBehavior = False
        '
        'tsmiSettings
        '
        Me.tsmiSettings.Name = "tsmiSettings"
        Me.tsmiSettings.Size = New System.Drawing.Size(172, 22)
        Me.tsmiSettings.Text = "設定"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(169, 6)
        '
        'frmPostit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(178, 117)
        Me.Controls.Add(Me.lvLauncher)
        Me.Controls.Add(Me.pbxTransparent)
        Me.Controls.Add(Me.pbxModePicture)
        Me.Controls.Add(Me.pbxModeLauncher)
        Me.Controls.Add(Me.pbxPITop)
        Me.Controls.Add(Me.pbxModeText)
        Me.Controls.Add(Me.pbxChangeOutline)
        Me.Controls.Add(Me.pbxPILeftBottom)
        Me.Controls.Add(Me.rtbText)
        Me.Controls.Add(Me.pbxPILeft)
        Me.Controls.Add(Me.pbxPIBottom)
        Me.Controls.Add(Me.pbxPicture)
        Me.Controls.Add(Me.pbxPIRightBottom)
        Me.Controls.Add(Me.pbxNewPostit)
        Me.Controls.Add(Me.pbxDelete)
        Me.Controls.Add(Me.pbxPIRight)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimumSize = New System.Drawing.Size(40, 40)
        Me.Name = "frmPostit"
        CType(Me.pbxPIRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxNewPostit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPILeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIRightBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPILeftBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsOperation.ResumeLayout(False)
        CType(Me.pbxPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxModeText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxChangeOutline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPITop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxModePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTransparent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsLauncher.ResumeLayout(False)
        CType(Me.pbxModeLauncher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbxPIRight As System.Windows.Forms.PictureBox
    Friend WithEvents pbxDelete As System.Windows.Forms.PictureBox
    Friend WithEvents pbxNewPostit As System.Windows.Forms.PictureBox
    Friend WithEvents rtbText As System.Windows.Forms.RichTextBox
    Friend WithEvents pbxPILeft As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPIBottom As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPIRightBottom As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPILeftBottom As System.Windows.Forms.PictureBox
    Friend WithEvents cmsOperation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiPIPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbxPicture As System.Windows.Forms.PictureBox
    Friend WithEvents tsmiPICopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbxModeText As System.Windows.Forms.PictureBox
    Friend WithEvents pbxChangeOutline As System.Windows.Forms.PictureBox
    Friend WithEvents tsmiProperty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbxPITop As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiPIColorToCustom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiPITextInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPIFilePrefixInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHttpPrefixInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbxModePicture As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTransparent As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiImageEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsLauncher As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiLauncherUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLauncherDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pbxModeLauncher As System.Windows.Forms.PictureBox
    Friend WithEvents tsmiLauncher As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLauncherStyleIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLauncherStyleITile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRegitsInitIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvLauncher As System.Windows.Forms.ListView
    Friend WithEvents tsmiLauncherProperty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLaunchCalo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImageSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 付箋紙色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPIColor1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPIColor2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPIColor3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPIColor4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPIColor5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPIColor6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPIColorFromCustom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tamiEndRundam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSelectAttribute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiShowCmd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
End Class
