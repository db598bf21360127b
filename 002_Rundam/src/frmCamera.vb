''' <summary>
''' Lets the user turn a screen region, or the clipboard image, into a new image memo.
''' pbxCaptureArea marks the rectangle whose on-screen pixels are copied. Each import asks the
''' owning frmRundamBase for a new frmPostit, switches it to image mode, assigns the picture and
''' saves through the owner. At GRADE_STANDARD the window closes after one import. The width and
''' height boxes mirror the capture area and can only shrink it, while btnResume restores it to the
''' client size minus both panels.
''' </summary>
Public Class frmCamera

    Private Sub frmCamera_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Me.TopMost = True

    End Sub

    Private Sub frmCamera_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        rtxbWidth.Text = pbxCaptureArea.Width
        rtxbHeight.Text = pbxCaptureArea.Height

    End Sub

    Private Sub frmCamera_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.TopMost = True

    End Sub

    Private Sub btnShutter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShutter.Click

        Dim frb As frmRundamBase
        Dim fpostit As frmPostit

        ' フォームのクライアント位置を取得
        Dim clientTopLeft As Point = pbxCaptureArea.PointToScreen(pbxCaptureArea.ClientRectangle.Location)
        'キャプチャする大きさのBitmapの作成
        Dim bmpArea As New Bitmap(
                pbxCaptureArea.Width,
                pbxCaptureArea.Height
             )

        'ImageオブジェクトのGraphicsオブジェクトを生成する
        Dim g As Graphics = Graphics.FromImage(bmpArea)
        ' Mono/X11 ignores TransparencyKey, so the window is hidden while the screen under it is
        ' copied, with time for the windows below to repaint
        Me.Hide()
        Application.DoEvents()
        Threading.Thread.Sleep(100)
        Application.DoEvents()
        'Graphicsオブジェクトに画像をコピーする
        g.CopyFromScreen(clientTopLeft,
                New Point(0, 0),
                bmpArea.Size
            )
        ' The copy used the screen position taken while the window was still visible.
        Me.Show()
        'リソースを解放する
        g.Dispose()

        ' Me.Owner must be a frmRundamBase. If NewPostit returns Nothing, the unused bitmap is
        ' disposed and nothing is saved.
        frb = Me.Owner
        fpostit = frb.NewPostit(frb.frmRundam)
        If fpostit Is Nothing Then
            bmpArea.Dispose()
            Return
        End If
        fpostit.ToImageMode()

        Dim fColor As Color = fpostit.TransparencyKey
        ' FromArgb with three components sets alpha to 255, so a key of (128, 255, 0, 0) becomes
        ' (255, 255, 0, 0). It is reassigned after the image is set.
        Dim col As System.Drawing.Color = Color.FromArgb(fColor.R, fColor.G, fColor.B)

        ' The bitmap now belongs to the memo's picture box and is not disposed here.
        fpostit.pbxPicture.Image = bmpArea
        fpostit.TransparencyKey = col
        frb.SavePostit()

        ' OLだけは一度取り込むと閉じる
        If frb.Grade = SystemConst.GRADE_STANDARD Then
            Me.Close()
        End If

    End Sub

    Private Sub btnClipToPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipToPI.Click

        If Not Clipboard.ContainsImage Then
            MsgBox("クリップボードに画像がありません。", MsgBoxStyle.Exclamation, "警告")
            Exit Sub
        End If

        Dim frb As frmRundamBase = Me.Owner
        Dim fpostit As frmPostit

        fpostit = frb.NewPostit(frb.frmRundam)
        If fpostit Is Nothing Then
            Exit Sub
        End If
        fpostit.ToImageMode()

        Dim fColor As Color = fpostit.TransparencyKey
        Dim col As System.Drawing.Color = Color.FromArgb(fColor.R, fColor.G, fColor.B)

        fpostit.pbxPicture.Image = Clipboard.GetImage
        fpostit.TransparencyKey = col
        frb.SavePostit()

        ' OLだけは一度取り込むと閉じる
        If frb.Grade = SystemConst.GRADE_STANDARD Then
            ' Only this path sets Cancel before closing.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If

    End Sub

    Private Sub btnChangeArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeArea.Click

        ' PermitChars allows digits only. Val reads an emptied box as 0.
        If Val(rtxbWidth.Text) = 0 OrElse _
            Val(rtxbHeight.Text) = 0 Then

            MsgBox("1以上の値を入力します。", MsgBoxStyle.Critical, "エラー")
            Exit Sub

        End If

        ' A larger entry is rejected and the boxes are reset. With a 300x200 area, a width of 400
        ' gives the error and the boxes show 300 and 200 again.
        If CInt(rtxbWidth.Text) > pbxCaptureArea.Width OrElse _
            CInt(rtxbHeight.Text) > pbxCaptureArea.Height Then

            MsgBox("現在のキャプチャエリア以上の値は設定できません。画面リサイズを使用します。", MsgBoxStyle.Critical, "エラー")
            rtxbWidth.Text = pbxCaptureArea.Width
            rtxbHeight.Text = pbxCaptureArea.Height
            Exit Sub

        End If

        ' Setting Size raises pbxCaptureArea_Resize, which writes the new numbers back into the
        ' boxes.
        pbxCaptureArea.Size = New Size(CInt(rtxbWidth.Text), CInt(rtxbHeight.Text))

    End Sub

    Private Sub btnResume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResume.Click

        ' A 500x400 client with panels 40 and 30 high gives a 500x330 area.
        pbxCaptureArea.Size = New Size(Me.ClientSize.Width, Me.ClientSize.Height - Panel1.Height - Panel2.Height)

    End Sub

    Private Sub pbxCaptureArea_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxCaptureArea.Resize

        rtxbWidth.Text = pbxCaptureArea.Width
        rtxbHeight.Text = pbxCaptureArea.Height

    End Sub


    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

End Class
