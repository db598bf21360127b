''' <summary>
''' ランチャー関連の共通関数
''' </summary>
Friend Class LauncherFunc
    ''' <summary>
    ''' プログラム起動。失敗時はメッセージを表示する
    ''' </summary>
    ''' <param name="strProgramPath">プログラムのパス</param>
    ''' <param name="strArguments">引数</param>
    Public Shared Sub LaunchProgram(ByVal strProgramPath As String, ByVal strArguments As String)
        Dim objProcessStartInfo As New ProcessStartInfo

        ' Mono: a path with "\" starts a .exe with the wrong base folder, so its .config and DLLs are not found
        objProcessStartInfo.FileName = strProgramPath.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
        objProcessStartInfo.Arguments = strArguments

        Try
            Process.Start(objProcessStartInfo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "プログラム実行エラー")
        End Try
    End Sub
End Class
