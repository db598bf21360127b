''' <summary>
''' スポイト。マウスポインタ下の画面の色を取得し、txbColorHexに16進(RRGGBB)で表示する
''' </summary>
Public Class frmColorPicker

    ' ボタンを押した/押したままドラッグした
    Private Sub pbxSpoit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxSpoit.MouseDown, pbxSpoit.MouseMove
        ' Handles both MouseDown and MouseMove; masking with Left still picks while another button
        ' is held as well.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Cursor.Position is in screen coordinates, which CopyFromScreen needs; e.Location is
            ' relative to pbxSpoit.
            PickColor(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' 画面上の1ピクセルの色を取得
    ''' </summary>
    ''' <param name="pointScreen">スクリーン座標</param>
    Private Sub PickColor(ByVal pointScreen As Point)
        Dim bmp As New Bitmap(1, 1)
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' Copies the one screen pixel at pointScreen into (0,0) of the 1x1 bitmap, which GetPixel
        ' then reads.
        g.CopyFromScreen(pointScreen, New Point(0, 0), New Size(1, 1))
        g.Dispose()
        Dim colorPicked As Color = bmp.GetPixel(0, 0)
        bmp.Dispose()

        pbxColor.BackColor = colorPicked
        txbColorHex.Text = CommonFunc.ColorToHex(colorPicked)
        ' OK stays disabled until a color has been picked at least once.
        btnOK.Enabled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
