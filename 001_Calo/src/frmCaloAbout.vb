' Shows an About dialog filled from assembly information at load time, with two link labels that
' open fixed web pages through the shell and a button that closes the form. A failed launch is
' reported in a message box naming the address.
Imports System
Imports System.Reflection


Public Class frmCaloAbout

    ''' <summary>
    ''' Each address is shown in its label at load and also opened on click, so changing one
    ''' constant keeps the shown and opened address in step.
    ''' </summary>
    Const URL_HOME_PAGE As String = "http://www.sample-soft.example"
    Const URL_HELP_PAGE As String = "http://www.sample-soft.example/SoftLab.aspx"

    ' フォームを読み込むときに、アセンブリのタイトル、バージョン
    ' 著作権および会社名を設定する
    Private Sub frmAboutBox_Load(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles MyBase.Load

        ' フォームのテキストを [アセンブリ情報] ダイアログ ボックスから取得されるアセンブリ 
        ' タイトルに設定する
        If My.Application.Info.Title <> "" Then
            Me.Text = "バージョン情報" & " " & My.Application.Info.Title
        Else
            ' An empty title falls back to the assembly name without its extension.
            Me.Text = "バージョン情報" & " " & System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' ラベルのテキストを [アセンブリの情報] ダイアログ ボックスから取得されるアセンブリ 
        ' バージョンに設定する
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = "バージョン" & " " & My.Application.Info.Version.ToString
        ' ラベルのテキストを [アセンブリ情報] ダイアログ ボックスから取得されるアセンブリ 
        ' 著作権情報に設定してください。
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.llbURL.Text = URL_HOME_PAGE
        Me.lbURLHelp.Text = URL_HELP_PAGE

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub llbURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llbURL.Click
        Try
            ' Any exception from the shell launch is caught, so a failure only shows the address
            ' in a message box instead of ending the program.
            System.Diagnostics.Process.Start(URL_HOME_PAGE)
        Catch ex As Exception
            MsgBox("起動に失敗しました。" & vbCrLf & URL_HOME_PAGE)
            Exit Sub
        End Try
    End Sub

    Private Sub lbURLHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbURLHelp.LinkClicked
        Try
            System.Diagnostics.Process.Start(URL_HELP_PAGE)
        Catch ex As Exception
            MsgBox("起動に失敗しました。" & vbCrLf & URL_HELP_PAGE)
            Exit Sub
        End Try
    End Sub

End Class
