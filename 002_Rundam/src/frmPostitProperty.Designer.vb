<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPostitProperty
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPostitProperty))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txbLink = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.cbxCategory5 = New System.Windows.Forms.ComboBox()
        Me.cbxCategory4 = New System.Windows.Forms.ComboBox()
        Me.cbxCategory3 = New System.Windows.Forms.ComboBox()
        Me.cbxCategory2 = New System.Windows.Forms.ComboBox()
        Me.cbxCategory1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'txbLink
        '
        Me.txbLink.Location = New System.Drawing.Point(62, 57)
        Me.txbLink.Name = "txbLink"
        Me.txbLink.ReadOnly = True
        Me.txbLink.Size = New System.Drawing.Size(210, 19)
        Me.txbLink.TabIndex = 4
        Me.txbLink.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "イメージ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "付箋"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(160, 243)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(44, 243)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 14
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cbxCategory5
        '
        Me.cbxCategory5.FormattingEnabled = True
        Me.cbxCategory5.Location = New System.Drawing.Point(62, 186)
        Me.cbxCategory5.Name = "cbxCategory5"
        Me.cbxCategory5.Size = New System.Drawing.Size(210, 20)
        Me.cbxCategory5.TabIndex = 13
        '
        'cbxCategory4
        '
        Me.cbxCategory4.FormattingEnabled = True
        Me.cbxCategory4.Location = New System.Drawing.Point(62, 160)
        Me.cbxCategory4.Name = "cbxCategory4"
        Me.cbxCategory4.Size = New System.Drawing.Size(210, 20)
        Me.cbxCategory4.TabIndex = 12
        '
        'cbxCategory3
        '
        Me.cbxCategory3.FormattingEnabled = True
        Me.cbxCategory3.Location = New System.Drawing.Point(62, 134)
        Me.cbxCategory3.Name = "cbxCategory3"
        Me.cbxCategory3.Size = New System.Drawing.Size(210, 20)
        Me.cbxCategory3.TabIndex = 10
        '
        'cbxCategory2
        '
        Me.cbxCategory2.FormattingEnabled = True
        Me.cbxCategory2.Location = New System.Drawing.Point(62, 108)
        Me.cbxCategory2.Name = "cbxCategory2"
        Me.cbxCategory2.Size = New System.Drawing.Size(210, 20)
        Me.cbxCategory2.TabIndex = 9
        '
        'cbxCategory1
        '
        Me.cbxCategory1.FormattingEnabled = True
        Me.cbxCategory1.Location = New System.Drawing.Point(62, 82)
        Me.cbxCategory1.Name = "cbxCategory1"
        Me.cbxCategory1.Size = New System.Drawing.Size(210, 20)
        Me.cbxCategory1.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "属性"
        '
        'frmPostitProperty
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(284, 282)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbxCategory5)
        Me.Controls.Add(Me.cbxCategory4)
        Me.Controls.Add(Me.cbxCategory3)
        Me.Controls.Add(Me.cbxCategory2)
        Me.Controls.Add(Me.cbxCategory1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txbLink)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPostitProperty"
        Me.Text = "プロパティ"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txbLink As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cbxCategory5 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxCategory4 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxCategory3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxCategory2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxCategory1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
