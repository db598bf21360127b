''' <summary>
''' Shows an About dialog built from the assembly info and the owning frmRundamBase's grade, and
''' lets the user open the web or help page or enter a password to switch to the professional grade.
''' Owner must be a frmRundamBase: Load reads its Grade, and a correct password writes the new grade
''' back to it, saves the upgrade through SystemConst and enables a button on its frmRundam.
''' </summary>
Public Class frmRundamAbout
    Private m_frmRundamBase As frmRundamBase = CType(Me.Owner, frmRundamBase)

    Private Sub frmAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Owner is read again here, and this value is the one btnUpgrade_Click later uses.
        m_frmRundamBase = CType(Me.Owner, frmRundamBase)

        Dim TitleName As String
        If My.Application.Info.Title <> "" Then
            TitleName = My.Application.Info.Title
        Else
            ' Falls back to the assembly name when the title is empty.
            TitleName = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Me.Text = String.Format("バージョン情報 {0}", TitleName)

        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = String.Format("バージョン {0}", My.Application.Info.Version.ToString)
        Dim gradeInt As Integer = m_frmRundamBase.Grade

        lblGrade.Text = String.Format("グレード {0}", SystemConst.ToGradeName(gradeInt))

        ' Upgrading is offered only below the professional grade.
        If gradeInt = SystemConst.GRADE_PROFESSIONAL Then
            btnUpgrade.Visible = False
        End If
        LabelCopyright.Text = My.Application.Info.Copyright
        llbURL.Text = SystemConst.WebServer
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub llbURL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles llbURL.Click
        Try
            System.Diagnostics.Process.Start(SystemConst.WebServer)
        Catch ex As Exception
            ' On failure the address is shown in the message instead of being opened.
            MsgBox("起動に失敗しました。" & vbCrLf & SystemConst.WebServer)
        End Try
    End Sub

    Private Sub lbURLHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbURLHelp.LinkClicked
        Try
            System.Diagnostics.Process.Start(SystemConst.HelpPage)
        Catch ex As Exception
            MsgBox("起動に失敗しました。" & vbCrLf & SystemConst.HelpPage)
        End Try
    End Sub

    Private Sub btnUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpgrade.Click
        Dim s As String = InputBox("パスワードを入力してください。")
        Dim old As String = SystemConst.CorrectPassword()
        Dim frmRundam As frmRundamBase = CType(Me.Owner, frmRundamBase)
        ' The input must match SystemConst.CorrectPassword() exactly, so a cancelled InputBox
        ' counts as a wrong entry.
        If s = old Then

            SystemConst.SaveUpgradedEnvironment()
            frmRundam.Grade = SystemConst.GRADE_PROFESSIONAL
            Dim gradeInt As Integer = frmRundam.Grade
            lblGrade.Text = String.Format("グレード {0}", SystemConst.ToGradeName(gradeInt))
            btnUpgrade.Visible = False
            m_frmRundamBase.frmRundam.btnSelectGEditProgram.Enabled = True
            MsgBox("アップグレードしました。", MsgBoxStyle.Information, "アップグレード成功")
        Else
            ' A wrong entry sets the owner's grade to standard.
            frmRundam.Grade = SystemConst.GRADE_STANDARD
            MsgBox("パスワードが違います。", MsgBoxStyle.Critical, "警告")
        End If
    End Sub
End Class
