<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColorPicker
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pbxSpoit = New System.Windows.Forms.PictureBox()
        Me.lblGuide = New System.Windows.Forms.Label()
        Me.pbxColor = New System.Windows.Forms.PictureBox()
        Me.txbColorHex = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.pbxSpoit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxSpoit
        '
        Me.pbxSpoit.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pbxSpoit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxSpoit.Cursor = System.Windows.Forms.Cursors.Cross
        Me.pbxSpoit.Location = New System.Drawing.Point(12, 12)
        Me.pbxSpoit.Name = "pbxSpoit"
        Me.pbxSpoit.Size = New System.Drawing.Size(32, 32)
        Me.pbxSpoit.TabIndex = 0
        Me.pbxSpoit.TabStop = False
        '
        'lblGuide
        '
        Me.lblGuide.Location = New System.Drawing.Point(56, 12)
        Me.lblGuide.Name = "lblGuide"
        Me.lblGuide.Size = New System.Drawing.Size(176, 32)
        Me.lblGuide.TabIndex = 1
        Me.lblGuide.Text = "左の枠でボタンを押したまま、取得したい色の上までドラッグします。"
        '
        'pbxColor
        '
        Me.pbxColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxColor.Location = New System.Drawing.Point(12, 56)
        Me.pbxColor.Name = "pbxColor"
        Me.pbxColor.Size = New System.Drawing.Size(32, 19)
        Me.pbxColor.TabIndex = 2
        Me.pbxColor.TabStop = False
        '
        'txbColorHex
        '
        Me.txbColorHex.Location = New System.Drawing.Point(56, 56)
        Me.txbColorHex.Name = "txbColorHex"
        Me.txbColorHex.ReadOnly = True
        Me.txbColorHex.Size = New System.Drawing.Size(80, 19)
        Me.txbColorHex.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(40, 88)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(130, 88)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmColorPicker
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(244, 123)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txbColorHex)
        Me.Controls.Add(Me.pbxColor)
        Me.Controls.Add(Me.lblGuide)
        Me.Controls.Add(Me.pbxSpoit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmColorPicker"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "スポイト"
        Me.TopMost = True
        CType(Me.pbxSpoit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbxSpoit As System.Windows.Forms.PictureBox
    Friend WithEvents lblGuide As System.Windows.Forms.Label
    Friend WithEvents pbxColor As System.Windows.Forms.PictureBox
    Friend WithEvents txbColorHex As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
