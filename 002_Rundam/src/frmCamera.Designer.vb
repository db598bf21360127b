<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCamera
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCamera))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnClipToPI = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnShutter = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbxCaptureArea = New System.Windows.Forms.PictureBox()
        Me.lblArea = New System.Windows.Forms.Label()
        Me.btnChangeArea = New System.Windows.Forms.Button()
        Me.rtxbWidth = New Rundam.restrictedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rtxbHeight = New Rundam.restrictedTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnResume = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.pbxCaptureArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.GreenYellow
        Me.Panel1.Controls.Add(Me.btnClipToPI)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnShutter)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(309, 30)
        Me.Panel1.TabIndex = 0
        '
        'btnClipToPI
        '
        Me.btnClipToPI.BackgroundImage = CType(resources.GetObject("btnClipToPI.BackgroundImage"), System.Drawing.Image)
        Me.btnClipToPI.Location = New System.Drawing.Point(56, 4)
        Me.btnClipToPI.Name = "btnClipToPI"
        Me.btnClipToPI.Size = New System.Drawing.Size(41, 23)
        Me.btnClipToPI.TabIndex = 3
        Me.btnClipToPI.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(255, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(42, 20)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "終了"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnShutter
        '
        Me.btnShutter.Image = CType(resources.GetObject("btnShutter.Image"), System.Drawing.Image)
        Me.btnShutter.Location = New System.Drawing.Point(12, 3)
        Me.btnShutter.Name = "btnShutter"
        Me.btnShutter.Size = New System.Drawing.Size(38, 24)
        Me.btnShutter.TabIndex = 0
        Me.btnShutter.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(103, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 27)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "PrtScで全画面" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Altl+PrtScでアクティブ画面"
        '
        'pbxCaptureArea
        '
        Me.pbxCaptureArea.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbxCaptureArea.BackColor = System.Drawing.Color.Green
        Me.pbxCaptureArea.Location = New System.Drawing.Point(0, 30)
        Me.pbxCaptureArea.Name = "pbxCaptureArea"
        Me.pbxCaptureArea.Size = New System.Drawing.Size(309, 207)
        Me.pbxCaptureArea.TabIndex = 1
        Me.pbxCaptureArea.TabStop = False
        '
        'lblArea
        '
        Me.lblArea.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblArea.AutoSize = True
        Me.lblArea.Location = New System.Drawing.Point(5, 7)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(16, 12)
        Me.lblArea.TabIndex = 71
        Me.lblArea.Text = "W:"
        '
        'btnChangeArea
        '
        Me.btnChangeArea.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnChangeArea.Location = New System.Drawing.Point(169, 2)
        Me.btnChangeArea.Name = "btnChangeArea"
        Me.btnChangeArea.Size = New System.Drawing.Size(65, 23)
        Me.btnChangeArea.TabIndex = 72
        Me.btnChangeArea.Text = "範囲適用"
        Me.btnChangeArea.UseVisualStyleBackColor = True
        '
        'rtxbWidth
        '
        Me.rtxbWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rtxbWidth.BackColor = System.Drawing.SystemColors.Control
        Me.rtxbWidth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rtxbWidth.Location = New System.Drawing.Point(27, 4)
        Me.rtxbWidth.Name = "rtxbWidth"
        Me.rtxbWidth.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57)}
        Me.rtxbWidth.Size = New System.Drawing.Size(51, 19)
        Me.rtxbWidth.TabIndex = 73
        Me.rtxbWidth.Text = "0"
        Me.rtxbWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(84, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 12)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "H:"
        '
        'rtxbHeight
        '
        Me.rtxbHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rtxbHeight.BackColor = System.Drawing.SystemColors.Control
        Me.rtxbHeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rtxbHeight.Location = New System.Drawing.Point(105, 4)
        Me.rtxbHeight.Name = "rtxbHeight"
        Me.rtxbHeight.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57)}
        Me.rtxbHeight.Size = New System.Drawing.Size(51, 19)
        Me.rtxbHeight.TabIndex = 75
        Me.rtxbHeight.Text = "0"
        Me.rtxbHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.GreenYellow
        Me.Panel2.Controls.Add(Me.btnResume)
        Me.Panel2.Controls.Add(Me.btnChangeArea)
        Me.Panel2.Controls.Add(Me.rtxbHeight)
        Me.Panel2.Controls.Add(Me.lblArea)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.rtxbWidth)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 234)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(309, 28)
        Me.Panel2.TabIndex = 76
        '
        'btnResume
        '
        Me.btnResume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResume.Location = New System.Drawing.Point(240, 3)
        Me.btnResume.Name = "btnResume"
        Me.btnResume.Size = New System.Drawing.Size(50, 23)
        Me.btnResume.TabIndex = 76
        Me.btnResume.Text = "戻す"
        Me.btnResume.UseVisualStyleBackColor = True
        '
        'frmCamera
        '
        Me.AcceptButton = Me.btnShutter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GreenYellow
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(309, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pbxCaptureArea)
        Me.Controls.Add(Me.Panel1)
        Me.MinimumSize = New System.Drawing.Size(16, 150)
        Me.Name = "frmCamera"
        Me.Text = "Camera"
        Me.TransparencyKey = System.Drawing.Color.Green
        Me.Panel1.ResumeLayout(False)
        CType(Me.pbxCaptureArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pbxCaptureArea As System.Windows.Forms.PictureBox
    Friend WithEvents btnShutter As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnClipToPI As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblArea As System.Windows.Forms.Label
    Friend WithEvents btnChangeArea As System.Windows.Forms.Button
    Friend WithEvents rtxbWidth As Rundam.restrictedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rtxbHeight As Rundam.restrictedTextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnResume As System.Windows.Forms.Button
End Class
