<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRundam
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRundam))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnEndRundam = New System.Windows.Forms.Button()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPagePostit1 = New System.Windows.Forms.TabPage()
        Me.txbRGB = New System.Windows.Forms.TextBox()
        Me.btnNewPostit = New System.Windows.Forms.Button()
        Me.ckbxPostitCtrlbar = New System.Windows.Forms.CheckBox()
        Me.ckbxPostitFontColor = New System.Windows.Forms.CheckBox()
        Me.pbxPostitHeader = New System.Windows.Forms.PictureBox()
        Me.ckbxPostitBody = New System.Windows.Forms.CheckBox()
        Me.pbxPostitBody = New System.Windows.Forms.PictureBox()
        Me.tbarBlue = New System.Windows.Forms.TrackBar()
        Me.tbarGreen = New System.Windows.Forms.TrackBar()
        Me.btnCamera = New System.Windows.Forms.Button()
        Me.btnSpoit = New System.Windows.Forms.Button()
        Me.cmbxCategoryPostit = New System.Windows.Forms.ComboBox()
        Me.lblPIDefBody3 = New System.Windows.Forms.Label()
        Me.btnClearOutline = New System.Windows.Forms.Button()
        Me.pbxPIDefHead6 = New System.Windows.Forms.PictureBox()
        Me.lblPIDefBody6 = New System.Windows.Forms.Label()
        Me.pbxPIDefHead5 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rtxbPostitRed = New restrictedTextBox()
        Me.lblPIDefBody5 = New System.Windows.Forms.Label()
        Me.rtxbPostitGreen = New restrictedTextBox()
        Me.ckbxHidePostit = New System.Windows.Forms.CheckBox()
        Me.pbxPIDefHead4 = New System.Windows.Forms.PictureBox()
        Me.lblPIDefBody4 = New System.Windows.Forms.Label()
        Me.rtxbPostitBlue = New restrictedTextBox()
        Me.pbxPIDefHead2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtnPIDef6 = New System.Windows.Forms.RadioButton()
        Me.rbtnPIDef5 = New System.Windows.Forms.RadioButton()
        Me.rbtnPIDef4 = New System.Windows.Forms.RadioButton()
        Me.rbtnPIDef3 = New System.Windows.Forms.RadioButton()
        Me.rbtnPIDef2 = New System.Windows.Forms.RadioButton()
        Me.rbtnPIDef1 = New System.Windows.Forms.RadioButton()
        Me.lblPIDefBody2 = New System.Windows.Forms.Label()
        Me.pbxPIDefHead3 = New System.Windows.Forms.PictureBox()
        Me.pbxPIDefHead1 = New System.Windows.Forms.PictureBox()
        Me.btnPISetToDef = New System.Windows.Forms.Button()
        Me.ckbxPostitOutline = New System.Windows.Forms.CheckBox()
        Me.btnPISetToCustom = New System.Windows.Forms.Button()
        Me.lblPIDefBody1 = New System.Windows.Forms.Label()
        Me.pbxPIDefOutline2x = New System.Windows.Forms.PictureBox()
        Me.tbarRed = New System.Windows.Forms.TrackBar()
        Me.pbxPIDefOutline1 = New System.Windows.Forms.PictureBox()
        Me.btnPIColorInit = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnPISetToCustomOutline = New System.Windows.Forms.Button()
        Me.pbxPIDefOutline2 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pbxPIDefOutline1x = New System.Windows.Forms.PictureBox()
        Me.btnPISetToDefOutline = New System.Windows.Forms.Button()
        Me.pbxPIDefOutline3 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtnPIDefOutline3 = New System.Windows.Forms.RadioButton()
        Me.rbtnPIDefOutline2 = New System.Windows.Forms.RadioButton()
        Me.rbtnPIDefOutline1 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pbxPIDefOutline3x = New System.Windows.Forms.PictureBox()
        Me.pbxPIDefOutline4 = New System.Windows.Forms.PictureBox()
        Me.pbxPIDefOutline5 = New System.Windows.Forms.PictureBox()
        Me.pbxPIDefOutline6 = New System.Windows.Forms.PictureBox()
        Me.pbxPostitOutline = New System.Windows.Forms.PictureBox()
        Me.TabPagePostit2 = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbxHotKey = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnSelectGEditProgram = New System.Windows.Forms.Button()
        Me.txbPIGraphicEditProgram = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txbPIFontSize = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txbPIFont = New System.Windows.Forms.TextBox()
        Me.btnSelectFont = New System.Windows.Forms.Button()
        Me.TabPageLauncher = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnLaunchCalo = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ckbxPaint = New System.Windows.Forms.CheckBox()
        Me.ckbxDos = New System.Windows.Forms.CheckBox()
        Me.ckbxCalc = New System.Windows.Forms.CheckBox()
        Me.ckbxNotePad = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPagePostit1.SuspendLayout()
        CType(Me.pbxPostitHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPostitBody, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbarBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbarGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefHead6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefHead5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefHead4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefHead2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbxPIDefHead3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefHead1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefOutline2x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbarRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefOutline1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefOutline2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefOutline1x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefOutline3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbxPIDefOutline3x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefOutline4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefOutline5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPIDefOutline6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPostitOutline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePostit2.SuspendLayout()
        Me.TabPageLauncher.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnEndRundam)
        Me.Panel1.Controls.Add(Me.btnAbout)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 284)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(453, 37)
        Me.Panel1.TabIndex = 1
        '
        'btnEndRundam
        '
        Me.btnEndRundam.Location = New System.Drawing.Point(12, 6)
        Me.btnEndRundam.Name = "btnEndRundam"
        Me.btnEndRundam.Size = New System.Drawing.Size(89, 23)
        Me.btnEndRundam.TabIndex = 96
        Me.btnEndRundam.Text = "Rundam終了"
        Me.btnEndRundam.UseVisualStyleBackColor = True
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(291, 6)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(75, 23)
        Me.btnAbout.TabIndex = 6
        Me.btnAbout.Text = "About"
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(374, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(67, 23)
        Me.btnOK.TabIndex = 95
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TabControl1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(453, 284)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(453, 284)
        Me.ToolStripContainer1.TabIndex = 3
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        Me.ToolStripContainer1.TopToolStripPanelVisible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPagePostit1)
        Me.TabControl1.Controls.Add(Me.TabPagePostit2)
        Me.TabControl1.Controls.Add(Me.TabPageLauncher)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(447, 281)
        Me.TabControl1.TabIndex = 99
        '
        'TabPagePostit1
        '
        Me.TabPagePostit1.Controls.Add(Me.txbRGB)
        Me.TabPagePostit1.Controls.Add(Me.btnNewPostit)
        Me.TabPagePostit1.Controls.Add(Me.ckbxPostitCtrlbar)
        Me.TabPagePostit1.Controls.Add(Me.ckbxPostitFontColor)
        Me.TabPagePostit1.Controls.Add(Me.pbxPostitHeader)
        Me.TabPagePostit1.Controls.Add(Me.ckbxPostitBody)
        Me.TabPagePostit1.Controls.Add(Me.pbxPostitBody)
        Me.TabPagePostit1.Controls.Add(Me.tbarBlue)
        Me.TabPagePostit1.Controls.Add(Me.tbarGreen)
        Me.TabPagePostit1.Controls.Add(Me.btnCamera)
        Me.TabPagePostit1.Controls.Add(Me.btnSpoit)
        Me.TabPagePostit1.Controls.Add(Me.cmbxCategoryPostit)
        Me.TabPagePostit1.Controls.Add(Me.lblPIDefBody3)
        Me.TabPagePostit1.Controls.Add(Me.btnClearOutline)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefHead6)
        Me.TabPagePostit1.Controls.Add(Me.lblPIDefBody6)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefHead5)
        Me.TabPagePostit1.Controls.Add(Me.Label2)
        Me.TabPagePostit1.Controls.Add(Me.rtxbPostitRed)
        Me.TabPagePostit1.Controls.Add(Me.lblPIDefBody5)
        Me.TabPagePostit1.Controls.Add(Me.rtxbPostitGreen)
        Me.TabPagePostit1.Controls.Add(Me.ckbxHidePostit)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefHead4)
        Me.TabPagePostit1.Controls.Add(Me.lblPIDefBody4)
        Me.TabPagePostit1.Controls.Add(Me.rtxbPostitBlue)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefHead2)
        Me.TabPagePostit1.Controls.Add(Me.GroupBox1)
        Me.TabPagePostit1.Controls.Add(Me.lblPIDefBody2)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefHead3)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefHead1)
        Me.TabPagePostit1.Controls.Add(Me.btnPISetToDef)
        Me.TabPagePostit1.Controls.Add(Me.ckbxPostitOutline)
        Me.TabPagePostit1.Controls.Add(Me.btnPISetToCustom)
        Me.TabPagePostit1.Controls.Add(Me.lblPIDefBody1)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefOutline2x)
        Me.TabPagePostit1.Controls.Add(Me.tbarRed)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefOutline1)
        Me.TabPagePostit1.Controls.Add(Me.btnPIColorInit)
        Me.TabPagePostit1.Controls.Add(Me.Label7)
        Me.TabPagePostit1.Controls.Add(Me.btnPISetToCustomOutline)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefOutline2)
        Me.TabPagePostit1.Controls.Add(Me.Label3)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefOutline1x)
        Me.TabPagePostit1.Controls.Add(Me.btnPISetToDefOutline)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefOutline3)
        Me.TabPagePostit1.Controls.Add(Me.Label4)
        Me.TabPagePostit1.Controls.Add(Me.Label6)
        Me.TabPagePostit1.Controls.Add(Me.Label9)
        Me.TabPagePostit1.Controls.Add(Me.GroupBox2)
        Me.TabPagePostit1.Controls.Add(Me.Label5)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefOutline3x)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefOutline4)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefOutline5)
        Me.TabPagePostit1.Controls.Add(Me.pbxPIDefOutline6)
        Me.TabPagePostit1.Controls.Add(Me.pbxPostitOutline)
        Me.TabPagePostit1.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePostit1.Name = "TabPagePostit1"
        Me.TabPagePostit1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePostit1.Size = New System.Drawing.Size(439, 255)
        Me.TabPagePostit1.TabIndex = 0
        Me.TabPagePostit1.Text = "付箋紙1"
        Me.TabPagePostit1.UseVisualStyleBackColor = True
        '
        'txbRGB
        '
        Me.txbRGB.Location = New System.Drawing.Point(328, 123)
        Me.txbRGB.Name = "txbRGB"
        Me.txbRGB.ReadOnly = True
        Me.txbRGB.Size = New System.Drawing.Size(63, 19)
        Me.txbRGB.TabIndex = 28
        Me.txbRGB.Text = "000000"
        Me.txbRGB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnNewPostit
        '
        Me.btnNewPostit.Location = New System.Drawing.Point(16, 6)
        Me.btnNewPostit.Name = "btnNewPostit"
        Me.btnNewPostit.Size = New System.Drawing.Size(75, 23)
        Me.btnNewPostit.TabIndex = 6
        Me.btnNewPostit.Text = "新規付箋"
        Me.btnNewPostit.UseVisualStyleBackColor = True
        '
        'ckbxPostitCtrlbar
        '
        Me.ckbxPostitCtrlbar.AutoSize = True
        Me.ckbxPostitCtrlbar.Location = New System.Drawing.Point(26, 52)
        Me.ckbxPostitCtrlbar.Name = "ckbxPostitCtrlbar"
        Me.ckbxPostitCtrlbar.Size = New System.Drawing.Size(110, 16)
        Me.ckbxPostitCtrlbar.TabIndex = 16
        Me.ckbxPostitCtrlbar.Text = "コントロールバー色"
        Me.ckbxPostitCtrlbar.UseVisualStyleBackColor = True
        '
        'ckbxPostitFontColor
        '
        Me.ckbxPostitFontColor.AutoSize = True
        Me.ckbxPostitFontColor.Location = New System.Drawing.Point(26, 100)
        Me.ckbxPostitFontColor.Name = "ckbxPostitFontColor"
        Me.ckbxPostitFontColor.Size = New System.Drawing.Size(60, 16)
        Me.ckbxPostitFontColor.TabIndex = 87
        Me.ckbxPostitFontColor.Text = "文字色"
        Me.ckbxPostitFontColor.UseVisualStyleBackColor = True
        '
        'pbxPostitHeader
        '
        Me.pbxPostitHeader.BackColor = System.Drawing.Color.Black
        Me.pbxPostitHeader.Location = New System.Drawing.Point(19, 49)
        Me.pbxPostitHeader.Name = "pbxPostitHeader"
        Me.pbxPostitHeader.Size = New System.Drawing.Size(120, 22)
        Me.pbxPostitHeader.TabIndex = 13
        Me.pbxPostitHeader.TabStop = False
        '
        'ckbxPostitBody
        '
        Me.ckbxPostitBody.AutoSize = True
        Me.ckbxPostitBody.Location = New System.Drawing.Point(26, 77)
        Me.ckbxPostitBody.Name = "ckbxPostitBody"
        Me.ckbxPostitBody.Size = New System.Drawing.Size(60, 16)
        Me.ckbxPostitBody.TabIndex = 17
        Me.ckbxPostitBody.Text = "本体色"
        Me.ckbxPostitBody.UseVisualStyleBackColor = True
        '
        'pbxPostitBody
        '
        Me.pbxPostitBody.BackColor = System.Drawing.Color.Black
        Me.pbxPostitBody.Location = New System.Drawing.Point(19, 70)
        Me.pbxPostitBody.Name = "pbxPostitBody"
        Me.pbxPostitBody.Size = New System.Drawing.Size(120, 50)
        Me.pbxPostitBody.TabIndex = 12
        Me.pbxPostitBody.TabStop = False
        '
        'tbarBlue
        '
        Me.tbarBlue.BackColor = System.Drawing.SystemColors.Window
        Me.tbarBlue.LargeChange = 1
        Me.tbarBlue.Location = New System.Drawing.Point(160, 97)
        Me.tbarBlue.Maximum = 255
        Me.tbarBlue.Name = "tbarBlue"
        Me.tbarBlue.Size = New System.Drawing.Size(190, 45)
        Me.tbarBlue.TabIndex = 21
        Me.tbarBlue.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbarGreen
        '
        Me.tbarGreen.BackColor = System.Drawing.SystemColors.Window
        Me.tbarGreen.LargeChange = 1
        Me.tbarGreen.Location = New System.Drawing.Point(160, 69)
        Me.tbarGreen.Maximum = 255
        Me.tbarGreen.Name = "tbarGreen"
        Me.tbarGreen.Size = New System.Drawing.Size(190, 45)
        Me.tbarGreen.TabIndex = 20
        Me.tbarGreen.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'btnCamera
        '
        Me.btnCamera.Image = CType(resources.GetObject("btnCamera.Image"), System.Drawing.Image)
        Me.btnCamera.Location = New System.Drawing.Point(396, 81)
        Me.btnCamera.Name = "btnCamera"
        Me.btnCamera.Size = New System.Drawing.Size(36, 28)
        Me.btnCamera.TabIndex = 98
        Me.btnCamera.UseVisualStyleBackColor = True
        '
        'btnSpoit
        '
        Me.btnSpoit.Image = CType(resources.GetObject("btnSpoit.Image"), System.Drawing.Image)
        Me.btnSpoit.Location = New System.Drawing.Point(402, 42)
        Me.btnSpoit.Name = "btnSpoit"
        Me.btnSpoit.Size = New System.Drawing.Size(24, 32)
        Me.btnSpoit.TabIndex = 97
        Me.btnSpoit.UseVisualStyleBackColor = True
        '
        'cmbxCategoryPostit
        '
        Me.cmbxCategoryPostit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxCategoryPostit.FormattingEnabled = True
        Me.cmbxCategoryPostit.Location = New System.Drawing.Point(135, 9)
        Me.cmbxCategoryPostit.Name = "cmbxCategoryPostit"
        Me.cmbxCategoryPostit.Size = New System.Drawing.Size(130, 20)
        Me.cmbxCategoryPostit.TabIndex = 10
        '
        'lblPIDefBody3
        '
        Me.lblPIDefBody3.Location = New System.Drawing.Point(118, 221)
        Me.lblPIDefBody3.Name = "lblPIDefBody3"
        Me.lblPIDefBody3.Size = New System.Drawing.Size(41, 26)
        Me.lblPIDefBody3.TabIndex = 90
        Me.lblPIDefBody3.Text = "Aあ"
        Me.lblPIDefBody3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClearOutline
        '
        Me.btnClearOutline.Location = New System.Drawing.Point(76, 129)
        Me.btnClearOutline.Name = "btnClearOutline"
        Me.btnClearOutline.Size = New System.Drawing.Size(68, 19)
        Me.btnClearOutline.TabIndex = 94
        Me.btnClearOutline.Text = "外枠消去"
        Me.btnClearOutline.UseVisualStyleBackColor = True
        '
        'pbxPIDefHead6
        '
        Me.pbxPIDefHead6.Location = New System.Drawing.Point(271, 211)
        Me.pbxPIDefHead6.Name = "pbxPIDefHead6"
        Me.pbxPIDefHead6.Size = New System.Drawing.Size(41, 10)
        Me.pbxPIDefHead6.TabIndex = 62
        Me.pbxPIDefHead6.TabStop = False
        '
        'lblPIDefBody6
        '
        Me.lblPIDefBody6.Location = New System.Drawing.Point(271, 221)
        Me.lblPIDefBody6.Name = "lblPIDefBody6"
        Me.lblPIDefBody6.Size = New System.Drawing.Size(41, 26)
        Me.lblPIDefBody6.TabIndex = 93
        Me.lblPIDefBody6.Text = "Aあ"
        Me.lblPIDefBody6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbxPIDefHead5
        '
        Me.pbxPIDefHead5.Location = New System.Drawing.Point(220, 211)
        Me.pbxPIDefHead5.Name = "pbxPIDefHead5"
        Me.pbxPIDefHead5.Size = New System.Drawing.Size(41, 10)
        Me.pbxPIDefHead5.TabIndex = 59
        Me.pbxPIDefHead5.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(100, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "属性"
        '
        'rtxbPostitRed
        '
        Me.rtxbPostitRed.BackColor = System.Drawing.Color.Black
        Me.rtxbPostitRed.ForeColor = System.Drawing.Color.White
        Me.rtxbPostitRed.Location = New System.Drawing.Point(357, 41)
        Me.rtxbPostitRed.Name = "rtxbPostitRed"
        Me.rtxbPostitRed.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57)}
        Me.rtxbPostitRed.ReadOnly = True
        Me.rtxbPostitRed.Size = New System.Drawing.Size(34, 19)
        Me.rtxbPostitRed.TabIndex = 68
        Me.rtxbPostitRed.Text = "0"
        Me.rtxbPostitRed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPIDefBody5
        '
        Me.lblPIDefBody5.Location = New System.Drawing.Point(220, 221)
        Me.lblPIDefBody5.Name = "lblPIDefBody5"
        Me.lblPIDefBody5.Size = New System.Drawing.Size(41, 26)
        Me.lblPIDefBody5.TabIndex = 92
        Me.lblPIDefBody5.Text = "Aあ"
        Me.lblPIDefBody5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rtxbPostitGreen
        '
        Me.rtxbPostitGreen.BackColor = System.Drawing.Color.Black
        Me.rtxbPostitGreen.ForeColor = System.Drawing.Color.White
        Me.rtxbPostitGreen.Location = New System.Drawing.Point(357, 68)
        Me.rtxbPostitGreen.Name = "rtxbPostitGreen"
        Me.rtxbPostitGreen.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57)}
        Me.rtxbPostitGreen.ReadOnly = True
        Me.rtxbPostitGreen.Size = New System.Drawing.Size(34, 19)
        Me.rtxbPostitGreen.TabIndex = 69
        Me.rtxbPostitGreen.Text = "0"
        Me.rtxbPostitGreen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckbxHidePostit
        '
        Me.ckbxHidePostit.AutoSize = True
        Me.ckbxHidePostit.Location = New System.Drawing.Point(275, 13)
        Me.ckbxHidePostit.Name = "ckbxHidePostit"
        Me.ckbxHidePostit.Size = New System.Drawing.Size(91, 16)
        Me.ckbxHidePostit.TabIndex = 11
        Me.ckbxHidePostit.Text = "全付箋を隠す"
        Me.ckbxHidePostit.UseVisualStyleBackColor = True
        '
        'pbxPIDefHead4
        '
        Me.pbxPIDefHead4.Location = New System.Drawing.Point(169, 211)
        Me.pbxPIDefHead4.Name = "pbxPIDefHead4"
        Me.pbxPIDefHead4.Size = New System.Drawing.Size(41, 10)
        Me.pbxPIDefHead4.TabIndex = 56
        Me.pbxPIDefHead4.TabStop = False
        '
        'lblPIDefBody4
        '
        Me.lblPIDefBody4.Location = New System.Drawing.Point(169, 221)
        Me.lblPIDefBody4.Name = "lblPIDefBody4"
        Me.lblPIDefBody4.Size = New System.Drawing.Size(41, 26)
        Me.lblPIDefBody4.TabIndex = 91
        Me.lblPIDefBody4.Text = "Aあ"
        Me.lblPIDefBody4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rtxbPostitBlue
        '
        Me.rtxbPostitBlue.BackColor = System.Drawing.Color.Black
        Me.rtxbPostitBlue.ForeColor = System.Drawing.Color.White
        Me.rtxbPostitBlue.Location = New System.Drawing.Point(357, 97)
        Me.rtxbPostitBlue.Name = "rtxbPostitBlue"
        Me.rtxbPostitBlue.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57)}
        Me.rtxbPostitBlue.ReadOnly = True
        Me.rtxbPostitBlue.Size = New System.Drawing.Size(34, 19)
        Me.rtxbPostitBlue.TabIndex = 70
        Me.rtxbPostitBlue.Text = "0"
        Me.rtxbPostitBlue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pbxPIDefHead2
        '
        Me.pbxPIDefHead2.Location = New System.Drawing.Point(67, 211)
        Me.pbxPIDefHead2.Name = "pbxPIDefHead2"
        Me.pbxPIDefHead2.Size = New System.Drawing.Size(41, 10)
        Me.pbxPIDefHead2.TabIndex = 50
        Me.pbxPIDefHead2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtnPIDef6)
        Me.GroupBox1.Controls.Add(Me.rbtnPIDef5)
        Me.GroupBox1.Controls.Add(Me.rbtnPIDef4)
        Me.GroupBox1.Controls.Add(Me.rbtnPIDef3)
        Me.GroupBox1.Controls.Add(Me.rbtnPIDef2)
        Me.GroupBox1.Controls.Add(Me.rbtnPIDef1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(16, 182)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 23)
        Me.GroupBox1.TabIndex = 72
        Me.GroupBox1.TabStop = False
        '
        'rbtnPIDef6
        '
        Me.rbtnPIDef6.AutoSize = True
        Me.rbtnPIDef6.Location = New System.Drawing.Point(267, 7)
        Me.rbtnPIDef6.Name = "rbtnPIDef6"
        Me.rbtnPIDef6.Size = New System.Drawing.Size(14, 13)
        Me.rbtnPIDef6.TabIndex = 73
        Me.rbtnPIDef6.TabStop = True
        Me.rbtnPIDef6.UseVisualStyleBackColor = True
        '
        'rbtnPIDef5
        '
        Me.rbtnPIDef5.AutoSize = True
        Me.rbtnPIDef5.Location = New System.Drawing.Point(217, 7)
        Me.rbtnPIDef5.Name = "rbtnPIDef5"
        Me.rbtnPIDef5.Size = New System.Drawing.Size(14, 13)
        Me.rbtnPIDef5.TabIndex = 73
        Me.rbtnPIDef5.TabStop = True
        Me.rbtnPIDef5.UseVisualStyleBackColor = True
        '
        'rbtnPIDef4
        '
        Me.rbtnPIDef4.AutoSize = True
        Me.rbtnPIDef4.Location = New System.Drawing.Point(167, 7)
        Me.rbtnPIDef4.Name = "rbtnPIDef4"
        Me.rbtnPIDef4.Size = New System.Drawing.Size(14, 13)
        Me.rbtnPIDef4.TabIndex = 73
        Me.rbtnPIDef4.TabStop = True
        Me.rbtnPIDef4.UseVisualStyleBackColor = True
        '
        'rbtnPIDef3
        '
        Me.rbtnPIDef3.AutoSize = True
        Me.rbtnPIDef3.Location = New System.Drawing.Point(116, 7)
        Me.rbtnPIDef3.Name = "rbtnPIDef3"
        Me.rbtnPIDef3.Size = New System.Drawing.Size(14, 13)
        Me.rbtnPIDef3.TabIndex = 73
        Me.rbtnPIDef3.TabStop = True
        Me.rbtnPIDef3.UseVisualStyleBackColor = True
        '
        'rbtnPIDef2
        '
        Me.rbtnPIDef2.AutoSize = True
        Me.rbtnPIDef2.Location = New System.Drawing.Point(64, 7)
        Me.rbtnPIDef2.Name = "rbtnPIDef2"
        Me.rbtnPIDef2.Size = New System.Drawing.Size(14, 13)
        Me.rbtnPIDef2.TabIndex = 73
        Me.rbtnPIDef2.TabStop = True
        Me.rbtnPIDef2.UseVisualStyleBackColor = True
        '
        'rbtnPIDef1
        '
        Me.rbtnPIDef1.AutoSize = True
        Me.rbtnPIDef1.Location = New System.Drawing.Point(13, 7)
        Me.rbtnPIDef1.Name = "rbtnPIDef1"
        Me.rbtnPIDef1.Size = New System.Drawing.Size(14, 13)
        Me.rbtnPIDef1.TabIndex = 71
        Me.rbtnPIDef1.TabStop = True
        Me.rbtnPIDef1.UseVisualStyleBackColor = True
        '
        'lblPIDefBody2
        '
        Me.lblPIDefBody2.Location = New System.Drawing.Point(67, 221)
        Me.lblPIDefBody2.Name = "lblPIDefBody2"
        Me.lblPIDefBody2.Size = New System.Drawing.Size(41, 26)
        Me.lblPIDefBody2.TabIndex = 89
        Me.lblPIDefBody2.Text = "Aあ"
        Me.lblPIDefBody2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbxPIDefHead3
        '
        Me.pbxPIDefHead3.Location = New System.Drawing.Point(118, 211)
        Me.pbxPIDefHead3.Name = "pbxPIDefHead3"
        Me.pbxPIDefHead3.Size = New System.Drawing.Size(41, 10)
        Me.pbxPIDefHead3.TabIndex = 53
        Me.pbxPIDefHead3.TabStop = False
        '
        'pbxPIDefHead1
        '
        Me.pbxPIDefHead1.Location = New System.Drawing.Point(16, 211)
        Me.pbxPIDefHead1.Name = "pbxPIDefHead1"
        Me.pbxPIDefHead1.Size = New System.Drawing.Size(41, 10)
        Me.pbxPIDefHead1.TabIndex = 31
        Me.pbxPIDefHead1.TabStop = False
        '
        'btnPISetToDef
        '
        Me.btnPISetToDef.Location = New System.Drawing.Point(114, 153)
        Me.btnPISetToDef.Name = "btnPISetToDef"
        Me.btnPISetToDef.Size = New System.Drawing.Size(25, 23)
        Me.btnPISetToDef.TabIndex = 73
        Me.btnPISetToDef.Text = "↓"
        Me.btnPISetToDef.UseVisualStyleBackColor = True
        '
        'ckbxPostitOutline
        '
        Me.ckbxPostitOutline.AutoSize = True
        Me.ckbxPostitOutline.Location = New System.Drawing.Point(31, 131)
        Me.ckbxPostitOutline.Name = "ckbxPostitOutline"
        Me.ckbxPostitOutline.Size = New System.Drawing.Size(48, 16)
        Me.ckbxPostitOutline.TabIndex = 18
        Me.ckbxPostitOutline.Text = "外枠"
        Me.ckbxPostitOutline.UseVisualStyleBackColor = True
        '
        'btnPISetToCustom
        '
        Me.btnPISetToCustom.Location = New System.Drawing.Point(47, 153)
        Me.btnPISetToCustom.Name = "btnPISetToCustom"
        Me.btnPISetToCustom.Size = New System.Drawing.Size(25, 23)
        Me.btnPISetToCustom.TabIndex = 74
        Me.btnPISetToCustom.Text = "↑"
        Me.btnPISetToCustom.UseVisualStyleBackColor = True
        '
        'lblPIDefBody1
        '
        Me.lblPIDefBody1.Location = New System.Drawing.Point(16, 221)
        Me.lblPIDefBody1.Name = "lblPIDefBody1"
        Me.lblPIDefBody1.Size = New System.Drawing.Size(41, 26)
        Me.lblPIDefBody1.TabIndex = 88
        Me.lblPIDefBody1.Text = "Aあ"
        Me.lblPIDefBody1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbxPIDefOutline2x
        '
        Me.pbxPIDefOutline2x.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxPIDefOutline2x.Location = New System.Drawing.Point(63, 206)
        Me.pbxPIDefOutline2x.Name = "pbxPIDefOutline2x"
        Me.pbxPIDefOutline2x.Size = New System.Drawing.Size(49, 47)
        Me.pbxPIDefOutline2x.TabIndex = 49
        Me.pbxPIDefOutline2x.TabStop = False
        '
        'tbarRed
        '
        Me.tbarRed.BackColor = System.Drawing.SystemColors.Window
        Me.tbarRed.LargeChange = 1
        Me.tbarRed.Location = New System.Drawing.Point(160, 43)
        Me.tbarRed.Maximum = 255
        Me.tbarRed.Name = "tbarRed"
        Me.tbarRed.Size = New System.Drawing.Size(190, 45)
        Me.tbarRed.TabIndex = 19
        Me.tbarRed.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'pbxPIDefOutline1
        '
        Me.pbxPIDefOutline1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxPIDefOutline1.Location = New System.Drawing.Point(370, 193)
        Me.pbxPIDefOutline1.Name = "pbxPIDefOutline1"
        Me.pbxPIDefOutline1.Size = New System.Drawing.Size(49, 11)
        Me.pbxPIDefOutline1.TabIndex = 75
        Me.pbxPIDefOutline1.TabStop = False
        '
        'btnPIColorInit
        '
        Me.btnPIColorInit.Location = New System.Drawing.Point(183, 153)
        Me.btnPIColorInit.Name = "btnPIColorInit"
        Me.btnPIColorInit.Size = New System.Drawing.Size(82, 23)
        Me.btnPIColorInit.TabIndex = 86
        Me.btnPIColorInit.Text = "規定値に戻す"
        Me.btnPIColorInit.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(78, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "付箋"
        '
        'btnPISetToCustomOutline
        '
        Me.btnPISetToCustomOutline.Location = New System.Drawing.Point(327, 153)
        Me.btnPISetToCustomOutline.Name = "btnPISetToCustomOutline"
        Me.btnPISetToCustomOutline.Size = New System.Drawing.Size(25, 23)
        Me.btnPISetToCustomOutline.TabIndex = 85
        Me.btnPISetToCustomOutline.Text = "↑"
        Me.btnPISetToCustomOutline.UseVisualStyleBackColor = True
        '
        'pbxPIDefOutline2
        '
        Me.pbxPIDefOutline2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxPIDefOutline2.Location = New System.Drawing.Point(370, 210)
        Me.pbxPIDefOutline2.Name = "pbxPIDefOutline2"
        Me.pbxPIDefOutline2.Size = New System.Drawing.Size(49, 11)
        Me.pbxPIDefOutline2.TabIndex = 76
        Me.pbxPIDefOutline2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(150, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 12)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "R"
        '
        'pbxPIDefOutline1x
        '
        Me.pbxPIDefOutline1x.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxPIDefOutline1x.Location = New System.Drawing.Point(12, 206)
        Me.pbxPIDefOutline1x.Name = "pbxPIDefOutline1x"
        Me.pbxPIDefOutline1x.Size = New System.Drawing.Size(49, 47)
        Me.pbxPIDefOutline1x.TabIndex = 30
        Me.pbxPIDefOutline1x.TabStop = False
        '
        'btnPISetToDefOutline
        '
        Me.btnPISetToDefOutline.Location = New System.Drawing.Point(393, 153)
        Me.btnPISetToDefOutline.Name = "btnPISetToDefOutline"
        Me.btnPISetToDefOutline.Size = New System.Drawing.Size(25, 23)
        Me.btnPISetToDefOutline.TabIndex = 84
        Me.btnPISetToDefOutline.Text = "↓"
        Me.btnPISetToDefOutline.UseVisualStyleBackColor = True
        '
        'pbxPIDefOutline3
        '
        Me.pbxPIDefOutline3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxPIDefOutline3.Location = New System.Drawing.Point(370, 227)
        Me.pbxPIDefOutline3.Name = "pbxPIDefOutline3"
        Me.pbxPIDefOutline3.Size = New System.Drawing.Size(49, 11)
        Me.pbxPIDefOutline3.TabIndex = 77
        Me.pbxPIDefOutline3.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(150, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 12)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "G"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(293, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "RGB"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(358, 158)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 83
        Me.Label9.Text = "外枠"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtnPIDefOutline3)
        Me.GroupBox2.Controls.Add(Me.rbtnPIDefOutline2)
        Me.GroupBox2.Controls.Add(Me.rbtnPIDefOutline1)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Location = New System.Drawing.Point(339, 186)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(25, 58)
        Me.GroupBox2.TabIndex = 81
        Me.GroupBox2.TabStop = False
        '
        'rbtnPIDefOutline3
        '
        Me.rbtnPIDefOutline3.AutoSize = True
        Me.rbtnPIDefOutline3.Location = New System.Drawing.Point(6, 38)
        Me.rbtnPIDefOutline3.Name = "rbtnPIDefOutline3"
        Me.rbtnPIDefOutline3.Size = New System.Drawing.Size(14, 13)
        Me.rbtnPIDefOutline3.TabIndex = 73
        Me.rbtnPIDefOutline3.TabStop = True
        Me.rbtnPIDefOutline3.UseVisualStyleBackColor = True
        '
        'rbtnPIDefOutline2
        '
        Me.rbtnPIDefOutline2.AutoSize = True
        Me.rbtnPIDefOutline2.Location = New System.Drawing.Point(6, 22)
        Me.rbtnPIDefOutline2.Name = "rbtnPIDefOutline2"
        Me.rbtnPIDefOutline2.Size = New System.Drawing.Size(14, 13)
        Me.rbtnPIDefOutline2.TabIndex = 73
        Me.rbtnPIDefOutline2.TabStop = True
        Me.rbtnPIDefOutline2.UseVisualStyleBackColor = True
        '
        'rbtnPIDefOutline1
        '
        Me.rbtnPIDefOutline1.AutoSize = True
        Me.rbtnPIDefOutline1.Location = New System.Drawing.Point(6, 7)
        Me.rbtnPIDefOutline1.Name = "rbtnPIDefOutline1"
        Me.rbtnPIDefOutline1.Size = New System.Drawing.Size(14, 13)
        Me.rbtnPIDefOutline1.TabIndex = 71
        Me.rbtnPIDefOutline1.TabStop = True
        Me.rbtnPIDefOutline1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(150, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 12)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "B"
        '
        'pbxPIDefOutline3x
        '
        Me.pbxPIDefOutline3x.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxPIDefOutline3x.Location = New System.Drawing.Point(114, 206)
        Me.pbxPIDefOutline3x.Name = "pbxPIDefOutline3x"
        Me.pbxPIDefOutline3x.Size = New System.Drawing.Size(49, 47)
        Me.pbxPIDefOutline3x.TabIndex = 52
        Me.pbxPIDefOutline3x.TabStop = False
        '
        'pbxPIDefOutline4
        '
        Me.pbxPIDefOutline4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxPIDefOutline4.Location = New System.Drawing.Point(165, 206)
        Me.pbxPIDefOutline4.Name = "pbxPIDefOutline4"
        Me.pbxPIDefOutline4.Size = New System.Drawing.Size(49, 47)
        Me.pbxPIDefOutline4.TabIndex = 55
        Me.pbxPIDefOutline4.TabStop = False
        '
        'pbxPIDefOutline5
        '
        Me.pbxPIDefOutline5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxPIDefOutline5.Location = New System.Drawing.Point(216, 206)
        Me.pbxPIDefOutline5.Name = "pbxPIDefOutline5"
        Me.pbxPIDefOutline5.Size = New System.Drawing.Size(49, 47)
        Me.pbxPIDefOutline5.TabIndex = 58
        Me.pbxPIDefOutline5.TabStop = False
        '
        'pbxPIDefOutline6
        '
        Me.pbxPIDefOutline6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxPIDefOutline6.Location = New System.Drawing.Point(267, 206)
        Me.pbxPIDefOutline6.Name = "pbxPIDefOutline6"
        Me.pbxPIDefOutline6.Size = New System.Drawing.Size(49, 47)
        Me.pbxPIDefOutline6.TabIndex = 61
        Me.pbxPIDefOutline6.TabStop = False
        '
        'pbxPostitOutline
        '
        Me.pbxPostitOutline.BackColor = System.Drawing.Color.Transparent
        Me.pbxPostitOutline.Location = New System.Drawing.Point(14, 43)
        Me.pbxPostitOutline.Name = "pbxPostitOutline"
        Me.pbxPostitOutline.Size = New System.Drawing.Size(130, 82)
        Me.pbxPostitOutline.TabIndex = 14
        Me.pbxPostitOutline.TabStop = False
        '
        'TabPagePostit2
        '
        Me.TabPagePostit2.Controls.Add(Me.Label11)
        Me.TabPagePostit2.Controls.Add(Me.cmbxHotKey)
        Me.TabPagePostit2.Controls.Add(Me.Label10)
        Me.TabPagePostit2.Controls.Add(Me.btnSelectGEditProgram)
        Me.TabPagePostit2.Controls.Add(Me.txbPIGraphicEditProgram)
        Me.TabPagePostit2.Controls.Add(Me.Label17)
        Me.TabPagePostit2.Controls.Add(Me.Label16)
        Me.TabPagePostit2.Controls.Add(Me.txbPIFontSize)
        Me.TabPagePostit2.Controls.Add(Me.Label15)
        Me.TabPagePostit2.Controls.Add(Me.Label14)
        Me.TabPagePostit2.Controls.Add(Me.txbPIFont)
        Me.TabPagePostit2.Controls.Add(Me.btnSelectFont)
        Me.TabPagePostit2.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePostit2.Name = "TabPagePostit2"
        Me.TabPagePostit2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePostit2.Size = New System.Drawing.Size(439, 255)
        Me.TabPagePostit2.TabIndex = 1
        Me.TabPagePostit2.Text = "付箋紙2"
        Me.TabPagePostit2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(195, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(164, 17)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Rundamの再起動が必要です。"
        '
        'cmbxHotKey
        '
        Me.cmbxHotKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxHotKey.FormattingEnabled = True
        Me.cmbxHotKey.Location = New System.Drawing.Point(138, 12)
        Me.cmbxHotKey.Name = "cmbxHotKey"
        Me.cmbxHotKey.Size = New System.Drawing.Size(42, 20)
        Me.cmbxHotKey.TabIndex = 32
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(119, 12)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "ホットキー　[Ctrl]+[Alt}+"
        '
        'btnSelectGEditProgram
        '
        Me.btnSelectGEditProgram.Location = New System.Drawing.Point(311, 133)
        Me.btnSelectGEditProgram.Name = "btnSelectGEditProgram"
        Me.btnSelectGEditProgram.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectGEditProgram.TabIndex = 30
        Me.btnSelectGEditProgram.Text = "参照..."
        Me.btnSelectGEditProgram.UseVisualStyleBackColor = True
        '
        'txbPIGraphicEditProgram
        '
        Me.txbPIGraphicEditProgram.Location = New System.Drawing.Point(17, 133)
        Me.txbPIGraphicEditProgram.Name = "txbPIGraphicEditProgram"
        Me.txbPIGraphicEditProgram.ReadOnly = True
        Me.txbPIGraphicEditProgram.Size = New System.Drawing.Size(279, 19)
        Me.txbPIGraphicEditProgram.TabIndex = 29
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(15, 109)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(98, 12)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "画像編集プログラム"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(96, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(165, 18)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "Rundamの再起動が必要です。"
        '
        'txbPIFontSize
        '
        Me.txbPIFontSize.Location = New System.Drawing.Point(292, 74)
        Me.txbPIFontSize.Name = "txbPIFontSize"
        Me.txbPIFontSize.ReadOnly = True
        Me.txbPIFontSize.Size = New System.Drawing.Size(43, 19)
        Me.txbPIFontSize.TabIndex = 26
        Me.txbPIFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(252, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 12)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "サイズ"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 77)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 12)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "フォント"
        '
        'txbPIFont
        '
        Me.txbPIFont.Location = New System.Drawing.Point(71, 74)
        Me.txbPIFont.Name = "txbPIFont"
        Me.txbPIFont.ReadOnly = True
        Me.txbPIFont.Size = New System.Drawing.Size(166, 19)
        Me.txbPIFont.TabIndex = 23
        '
        'btnSelectFont
        '
        Me.btnSelectFont.Location = New System.Drawing.Point(15, 45)
        Me.btnSelectFont.Name = "btnSelectFont"
        Me.btnSelectFont.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectFont.TabIndex = 22
        Me.btnSelectFont.Text = "フォント設定"
        Me.btnSelectFont.UseVisualStyleBackColor = True
        '
        'TabPageLauncher
        '
        Me.TabPageLauncher.Controls.Add(Me.Label1)
        Me.TabPageLauncher.Controls.Add(Me.btnLaunchCalo)
        Me.TabPageLauncher.Controls.Add(Me.Label8)
        Me.TabPageLauncher.Controls.Add(Me.ckbxPaint)
        Me.TabPageLauncher.Controls.Add(Me.ckbxDos)
        Me.TabPageLauncher.Controls.Add(Me.ckbxCalc)
        Me.TabPageLauncher.Controls.Add(Me.ckbxNotePad)
        Me.TabPageLauncher.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLauncher.Name = "TabPageLauncher"
        Me.TabPageLauncher.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLauncher.Size = New System.Drawing.Size(439, 255)
        Me.TabPageLauncher.TabIndex = 2
        Me.TabPageLauncher.Text = "ランチャー"
        Me.TabPageLauncher.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 12)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Calo単独起動"
        '
        'btnLaunchCalo
        '
        Me.btnLaunchCalo.BackgroundImage = CType(resources.GetObject("btnLaunchCalo.BackgroundImage"), System.Drawing.Image)
        Me.btnLaunchCalo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLaunchCalo.Location = New System.Drawing.Point(12, 63)
        Me.btnLaunchCalo.Name = "btnLaunchCalo"
        Me.btnLaunchCalo.Size = New System.Drawing.Size(32, 32)
        Me.btnLaunchCalo.TabIndex = 15
        Me.btnLaunchCalo.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 12)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "基本アイコン"
        '
        'ckbxPaint
        '
        Me.ckbxPaint.AutoSize = True
        Me.ckbxPaint.Location = New System.Drawing.Point(249, 28)
        Me.ckbxPaint.Name = "ckbxPaint"
        Me.ckbxPaint.Size = New System.Drawing.Size(60, 16)
        Me.ckbxPaint.TabIndex = 13
        Me.ckbxPaint.Text = "ペイント"
        Me.ckbxPaint.UseVisualStyleBackColor = True
        '
        'ckbxDos
        '
        Me.ckbxDos.AutoSize = True
        Me.ckbxDos.Location = New System.Drawing.Point(140, 28)
        Me.ckbxDos.Name = "ckbxDos"
        Me.ckbxDos.Size = New System.Drawing.Size(103, 16)
        Me.ckbxDos.TabIndex = 12
        Me.ckbxDos.Text = "コマンドプロンプト"
        Me.ckbxDos.UseVisualStyleBackColor = True
        '
        'ckbxCalc
        '
        Me.ckbxCalc.AutoSize = True
        Me.ckbxCalc.Location = New System.Drawing.Point(86, 28)
        Me.ckbxCalc.Name = "ckbxCalc"
        Me.ckbxCalc.Size = New System.Drawing.Size(48, 16)
        Me.ckbxCalc.TabIndex = 11
        Me.ckbxCalc.Text = "電卓"
        Me.ckbxCalc.UseVisualStyleBackColor = True
        '
        'ckbxNotePad
        '
        Me.ckbxNotePad.AutoSize = True
        Me.ckbxNotePad.Location = New System.Drawing.Point(17, 28)
        Me.ckbxNotePad.Name = "ckbxNotePad"
        Me.ckbxNotePad.Size = New System.Drawing.Size(53, 16)
        Me.ckbxNotePad.TabIndex = 10
        Me.ckbxNotePad.Text = "メモ帳"
        Me.ckbxNotePad.UseVisualStyleBackColor = True
        '
        'frmRundam
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(453, 321)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRundam"
        Me.Text = "Rundam設定"
        Me.Panel1.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPagePostit1.ResumeLayout(False)
        Me.TabPagePostit1.PerformLayout()
        CType(Me.pbxPostitHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPostitBody, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbarBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbarGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefHead6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefHead5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefHead4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefHead2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbxPIDefHead3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefHead1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefOutline2x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbarRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefOutline1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefOutline2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefOutline1x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefOutline3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pbxPIDefOutline3x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefOutline4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefOutline5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPIDefOutline6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPostitOutline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePostit2.ResumeLayout(False)
        Me.TabPagePostit2.PerformLayout()
        Me.TabPageLauncher.ResumeLayout(False)
        Me.TabPageLauncher.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnCamera As System.Windows.Forms.Button
    Friend WithEvents btnSpoit As System.Windows.Forms.Button
    Friend WithEvents cmbxCategoryPostit As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pbxPostitOutline As System.Windows.Forms.PictureBox
    Friend WithEvents btnClearOutline As System.Windows.Forms.Button
    Friend WithEvents btnNewPostit As System.Windows.Forms.Button
    Friend WithEvents lblPIDefBody6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblPIDefBody5 As System.Windows.Forms.Label
    Friend WithEvents ckbxHidePostit As System.Windows.Forms.CheckBox
    Friend WithEvents lblPIDefBody4 As System.Windows.Forms.Label
    Friend WithEvents pbxPostitBody As System.Windows.Forms.PictureBox
    Friend WithEvents lblPIDefBody3 As System.Windows.Forms.Label
    Friend WithEvents pbxPostitHeader As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPIDefHead2 As System.Windows.Forms.PictureBox
    Friend WithEvents ckbxPostitCtrlbar As System.Windows.Forms.CheckBox
    Friend WithEvents lblPIDefBody2 As System.Windows.Forms.Label
    Friend WithEvents ckbxPostitBody As System.Windows.Forms.CheckBox
    Friend WithEvents pbxPIDefHead1 As System.Windows.Forms.PictureBox
    Friend WithEvents ckbxPostitOutline As System.Windows.Forms.CheckBox
    Friend WithEvents lblPIDefBody1 As System.Windows.Forms.Label
    Friend WithEvents tbarRed As System.Windows.Forms.TrackBar
    Friend WithEvents ckbxPostitFontColor As System.Windows.Forms.CheckBox
    Friend WithEvents tbarGreen As System.Windows.Forms.TrackBar
    Friend WithEvents btnPIColorInit As System.Windows.Forms.Button
    Friend WithEvents tbarBlue As System.Windows.Forms.TrackBar
    Friend WithEvents btnPISetToCustomOutline As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnPISetToDefOutline As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnPIDefOutline3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPIDefOutline2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPIDefOutline1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pbxPIDefOutline3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPIDefOutline1x As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPIDefOutline2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pbxPIDefOutline1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPIDefOutline2x As System.Windows.Forms.PictureBox
    Friend WithEvents btnPISetToCustom As System.Windows.Forms.Button
    Friend WithEvents pbxPIDefOutline3x As System.Windows.Forms.PictureBox
    Friend WithEvents btnPISetToDef As System.Windows.Forms.Button
    Friend WithEvents pbxPIDefHead3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnPIDef6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPIDef5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPIDef4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPIDef3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPIDef2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPIDef1 As System.Windows.Forms.RadioButton
    Friend WithEvents pbxPIDefOutline4 As System.Windows.Forms.PictureBox
    Friend WithEvents rtxbPostitBlue As restrictedTextBox
    Friend WithEvents pbxPIDefHead4 As System.Windows.Forms.PictureBox
    Friend WithEvents rtxbPostitGreen As restrictedTextBox
    Friend WithEvents pbxPIDefOutline5 As System.Windows.Forms.PictureBox
    Friend WithEvents rtxbPostitRed As restrictedTextBox
    Friend WithEvents pbxPIDefHead5 As System.Windows.Forms.PictureBox
    Friend WithEvents txbRGB As System.Windows.Forms.TextBox
    Friend WithEvents pbxPIDefOutline6 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPIDefHead6 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPagePostit1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePostit2 As System.Windows.Forms.TabPage
    Friend WithEvents btnSelectGEditProgram As System.Windows.Forms.Button
    Friend WithEvents txbPIGraphicEditProgram As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txbPIFontSize As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txbPIFont As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectFont As System.Windows.Forms.Button
    Friend WithEvents TabPageLauncher As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ckbxPaint As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxDos As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxCalc As System.Windows.Forms.CheckBox
    Friend WithEvents ckbxNotePad As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnLaunchCalo As System.Windows.Forms.Button
    Friend WithEvents cmbxHotKey As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnEndRundam As System.Windows.Forms.Button
End Class
