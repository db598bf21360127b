''' <summary>
''' A 32-pixel always-on-top icon window that restores its position from saved settings, can be
''' dragged with the left button and opens a context menu on right-click. Most actions are forwarded
''' to two other forms. The form given through the frmRundam property has its ckbxHidePostit box
''' toggled, its cmbxCategoryPostit selection changed, and its spoit and Show calls made. The owner
''' form, read at Load into m_frmRundamBase, handles new postit, camera, about, option and close.
''' The property must be set, and the form shown with a frmRundamBase owner, before these handlers
''' run, because they use both fields directly.
''' </summary>
Public Class frmRundamIcon
    ''' <summary>
    ''' Grab offset inside pbxIcon, overwritten on every press; MouseMove subtracts it so the
    ''' grabbed point stays under the cursor.
    ''' </summary>
    Private m_pointMouse As Point           ' マウスの位置(ウィンドウ左上から)
    ''' <summary>
    ''' True only when the latest press was the right button, so MouseUp ignores a right release
    ''' whose press was left or started elsewhere.
    ''' </summary>
    Private m_bIsMouseDownRight As Boolean = False  ' マウスの右ダウン
    Private m_frmRundam As frmRundam        ' frmRundamのインスタンス
    Private m_frmRundamBase As frmRundamBase ' frmRundamBaseのInstance

    Public Sub New()
        InitializeComponent()
        AddHandler pbxIcon.MouseDown, AddressOf pbxIcon_MouseDown
    End Sub

#Region "プロパティ"
    ' frmRundam
    Public WriteOnly Property frmRundam() As frmRundam
        Set(ByVal value As frmRundam)
            m_frmRundam = value
        End Set
    End Property
#End Region

    ' Rundamアイコン画面
    Private Sub frmRundamIcon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 32
        Me.Height = 32
        pbxIcon.Top = 0
        pbxIcon.Left = 0
        ' Position comes from My.Settings Icon_Left and Icon_Top after the size is fixed at 32 by
        ' 32.
        Me.Left = My.Settings.Icon_Left
        Me.Top = My.Settings.Icon_Top
        ' Owner is converted to frmRundamBase here, so the owner passed when showing this form
        ' must be of that type.
        m_frmRundamBase = Owner
    End Sub
    ' 最前面に
    Private Sub frmRundamIcon_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.TopMost = True
    End Sub
    '  キー押した
    Private Sub frmRundamIcon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape flips the hide box, the same toggle as double-click and the menu item. Focus is
        ' then taken back so the next key press reaches this form again.
        If e.KeyCode = Keys.Escape Then
            If (m_frmRundam.ckbxHidePostit.Checked) Then
                m_frmRundam.ckbxHidePostit.Checked = False
            Else
                m_frmRundam.ckbxHidePostit.Checked = True
            End If

            Me.Focus()
        End If
    End Sub
#Region "アイコン マウスイベント"
    ' アイコンをダブルクリック
    Private Sub pbxIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxIcon.DoubleClick
        If (m_frmRundam.ckbxHidePostit.Checked) Then
            m_frmRundam.ckbxHidePostit.Checked = False
        Else
            m_frmRundam.ckbxHidePostit.Checked = True
        End If
        Me.Focus()
    End Sub
    ' マウスボタンを押した(New で AddHandler 済み)
    Private Sub pbxIcon_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        m_pointMouse = New Point(e.X, e.Y)
        ' Each press resets the flag, so a left press clears any earlier right press.
        m_bIsMouseDownRight = (e.Button = Windows.Forms.MouseButtons.Right)
    End Sub
    ' マウスクリックを離した
    Private Sub pbxIcon_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxIcon.MouseUp
        If m_bIsMouseDownRight = False Then
            Exit Sub
        End If

        ' The flag is cleared before the button check, so one press opens the menu at most once.
        m_bIsMouseDownRight = False

        If (e.Button And Windows.Forms.MouseButtons.Right) = Windows.Forms.MouseButtons.Right Then
            'アイコン 右クリック

            tsmiSelectAttribute.DropDownItems.Clear()
            ' The submenu is rebuilt on every opening from the current combo items, each entry
            ' sharing tsmiAttribute_Click; items are read as strings.
            For Each strAttribute As String In m_frmRundam.cmbxCategoryPostit.Items
                Dim tsiAttribute As New ToolStripMenuItem(strAttribute, Nothing, New EventHandler(AddressOf tsmiAttribute_Click))
                tsmiSelectAttribute.DropDownItems.Add(tsiAttribute)
            Next


            ' The menu appears at the release point, given in pbxIcon coordinates.
            cmsIcon.Show(Me.pbxIcon, New Point(e.X, e.Y))
        End If
    End Sub
    ' マウス動かした
    Private Sub pbxIcon_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxIcon.MouseMove
        ' Example: grabbed at (10,5) with the window at (100,100), a move to (14,8) places the
        ' window at (104,103).
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            'Moveイベントが起きた時に、マウスのボタンが押されていれば
            Me.Location = New Point(Me.Location.X + e.X - m_pointMouse.X, Me.Location.Y + e.Y - m_pointMouse.Y)
        End If
    End Sub
#End Region
#Region "アイコン メニューイベント"
    ' 新規作成
    Private Sub tsmiMakeNewPostit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiMakeNewPostit.Click
        Me.m_frmRundamBase.NewPostit(m_frmRundam)
    End Sub
    ' Rundamを隠す/戻す
    Private Sub tsmiIconHidePostitAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiIconHidePostitAll.Click
        If (m_frmRundam.ckbxHidePostit.Checked) Then
            m_frmRundam.ckbxHidePostit.Checked = False
        Else
            m_frmRundam.ckbxHidePostit.Checked = True
        End If
        Me.Focus()
    End Sub
    ' プロパティを表示
    Private Sub tsmiIconSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiIconSettings.Click
        m_frmRundam.Show()
    End Sub
    ' 属性をクリックした
    Private Sub tsmiAttribute_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clicked As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        ' The index is found by matching text. The first match wins, so with duplicate names the
        ' earliest is selected, and no match leaves the selection unchanged.
        Dim iCount As Integer = 0
        For Each strAttribute As String In m_frmRundam.cmbxCategoryPostit.Items
            If strAttribute = clicked.Text Then
                m_frmRundam.cmbxCategoryPostit.SelectedIndex = iCount
                Exit Sub
            End If

            iCount += 1
        Next

    End Sub
    ' スポイト
    Private Sub tsmiIconSpoit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiIconSpoit.Click
        m_frmRundam.ExecSpoit()
    End Sub
    ' 撮影
    Private Sub tsmiIconCamera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiIconCamera.Click
        m_frmRundamBase.ExecCamera()
    End Sub
    ' Calo単独起動
    Private Sub tsmiIconCalo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiIconCalo.Click
        ' Calo.exe is started from the folder of the running assembly with an empty argument
        ' string.
        LauncherFunc.LaunchProgram(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\Calo.exe", "")
    End Sub
    ' About
    Private Sub tsmiAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiAbout.Click
        m_frmRundamBase.ShowAbout()
    End Sub
    ' オプション
    Private Sub tsmiIconOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiIconOption.Click
        m_frmRundamBase.ShowOption()
    End Sub
    ' Rundam終了
    Private Sub tsmiIconEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiIconEnd.Click
        ' Closing is handed to the owner form rather than this icon window.
        m_frmRundamBase.Close()
    End Sub
   
#End Region

End Class
