<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRundamIcon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRundamIcon))
        Me.pbxIcon = New System.Windows.Forms.PictureBox()
        Me.cmsIcon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiMakeNewPostit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiIconHidePostitAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiIconSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSelectAttribute = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiIconSpoit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiIconCamera = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiIconCalo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiIconOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiIconEnd = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.pbxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsIcon.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbxIcon
        '
        Me.pbxIcon.Image = CType(resources.GetObject("pbxIcon.Image"), System.Drawing.Image)
        Me.pbxIcon.Location = New System.Drawing.Point(0, 0)
        Me.pbxIcon.Name = "pbxIcon"
        Me.pbxIcon.Size = New System.Drawing.Size(32, 32)
        Me.pbxIcon.TabIndex = 0
        Me.pbxIcon.TabStop = False
        '
        'cmsIcon
        '
        Me.cmsIcon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMakeNewPostit, Me.ToolStripSeparator3, Me.tsmiIconHidePostitAll, Me.tsmiIconSettings, Me.tsmiSelectAttribute, Me.ToolStripSeparator1, Me.tsmiIconSpoit, Me.tsmiIconCamera, Me.tsmiIconCalo, Me.ToolStripSeparator2, Me.tsmiIconOption, Me.tsmiAbout, Me.tsmiIconEnd})
        Me.cmsIcon.Name = "cmsIcon"
        Me.cmsIcon.Size = New System.Drawing.Size(166, 242)
        '
        'tsmiMakeNewPostit
        '
        Me.tsmiMakeNewPostit.Name = "tsmiMakeNewPostit"
        Me.tsmiMakeNewPostit.Size = New System.Drawing.Size(165, 22)
        Me.tsmiMakeNewPostit.Text = "新規付箋紙"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(162, 6)
        '
        'tsmiIconHidePostitAll
        '
        Me.tsmiIconHidePostitAll.Name = "tsmiIconHidePostitAll"
        Me.tsmiIconHidePostitAll.Size = New System.Drawing.Size(165, 22)
        Me.tsmiIconHidePostitAll.Text = "付箋を隠す/戻す"
        '
        'tsmiIconSettings
        '
        Me.tsmiIconSettings.Name = "tsmiIconSettings"
        Me.tsmiIconSettings.Size = New System.Drawing.Size(165, 22)
        Me.tsmiIconSettings.Text = "設定"
        '
        'tsmiSelectAttribute
        '
        Me.tsmiSelectAttribute.Name = "tsmiSelectAttribute"
        Me.tsmiSelectAttribute.Size = New System.Drawing.Size(165, 22)
        Me.tsmiSelectAttribute.Text = "属性選択"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(162, 6)
        '
        'tsmiIconSpoit
        '
        Me.tsmiIconSpoit.Name = "tsmiIconSpoit"
        Me.tsmiIconSpoit.Size = New System.Drawing.Size(165, 22)
        Me.tsmiIconSpoit.Text = "スポイト"
        '
        'tsmiIconCamera
        '
        Me.tsmiIconCamera.Name = "tsmiIconCamera"
        Me.tsmiIconCamera.Size = New System.Drawing.Size(165, 22)
        Me.tsmiIconCamera.Text = "カメラ"
        '
        'tsmiIconCalo
        '
        Me.tsmiIconCalo.Name = "tsmiIconCalo"
        Me.tsmiIconCalo.Size = New System.Drawing.Size(165, 22)
        Me.tsmiIconCalo.Text = "Calo単独起動"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(162, 6)
        '
        'tsmiIconOption
        '
        Me.tsmiIconOption.Name = "tsmiIconOption"
        Me.tsmiIconOption.Size = New System.Drawing.Size(165, 22)
        Me.tsmiIconOption.Text = "オプション"
        '
        'tsmiAbout
        '
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Size = New System.Drawing.Size(165, 22)
        Me.tsmiAbout.Text = "About"
        '
        'tsmiIconEnd
        '
        Me.tsmiIconEnd.Name = "tsmiIconEnd"
        Me.tsmiIconEnd.Size = New System.Drawing.Size(165, 22)
        Me.tsmiIconEnd.Text = "終了"
        '
        'frmRundamIcon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(32, 32)
        Me.Controls.Add(Me.pbxIcon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmRundamIcon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmBPFrameIcon"
        CType(Me.pbxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsIcon.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmsIcon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiIconHidePostitAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiIconSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiIconSpoit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiIconCamera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiIconEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMakeNewPostit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiIconOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSelectAttribute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiIconCalo As System.Windows.Forms.ToolStripMenuItem
End Class
