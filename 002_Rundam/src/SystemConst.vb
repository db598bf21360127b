''' <summary>
''' システム共通の定数・設定値
''' </summary>
Friend Class SystemConst
    ''' <summary>
    ''' アプリケーションフォルダ(ApplicationDataの下)
    ''' </summary>
    Public Const APP_FOLDER As String = "\Rundam"
    ''' <summary>
    ''' 付箋ファイル(GetAppPathの後ろに連結する)
    ''' </summary>
    Public Const POSTIT_FILE As String = "\Postit.xml"
    ''' <summary>
    ''' 付箋色定義ファイル(GetAppPathの後ろに連結する)
    ''' </summary>
    Public Const POSTIT_COLOR_FILE As String = "\PostitColor.xml"
    ''' <summary>
    ''' アップグレード記録ファイル(GetAppPathの後ろに連結する)
    ''' </summary>
    Public Const UPGRADE_FILE As String = "\Upgrade.dat"
    ''' <summary>
    ''' カタログファイル(GetAppPathの後ろに連結する)
    ''' </summary>
    Public Const CATALOG_FILE As String = "\Catalog.xml"
    ''' <summary>
    ''' 商品データファイル(GetAppPathの後ろに連結する)
    ''' </summary>
    Public Const DATA_FILE As String = "\GoodsData.xml"

    ''' <summary>
    ''' ヘルプページ
    ''' </summary>
    Public Const HelpPage As String = "http://www.vendor.example/SoftLab.aspx"

    ''' <summary>
    ''' グレード
    ''' </summary>
    Public Const GRADE_STANDARD As Integer = 0
    ''' <summary>
    ''' ToGradeName and SystemGrade test only for this value, so any other number counts as
    ''' standard.
    ''' </summary>
    Public Const GRADE_PROFESSIONAL As Integer = 1

    ''' <summary>
    ''' スタンダード版の制限(付箋枚数、ランチャーアイコン数)
    ''' </summary>
    Public Const GRADE_LIMIT_POSTIT_QUANTITY As Integer = 5
    Public Const GRADE_LIMIT_LAUNCHER_ICONS As Integer = 5

    ''' <summary>
    ''' Webサーバー(設定WebServerから読む)
    ''' </summary>
    Public Shared ReadOnly Property WebServer() As String
        Get
            ' Not cached: each access reads the current My.Settings value.
            Return My.Settings.WebServer
        End Get
    End Property

    ''' <summary>
    ''' アプリケーションフォルダのパス。無ければ作成する
    ''' </summary>
    ''' <returns>ApplicationData &amp; APP_FOLDER</returns>
    Public Shared Function GetAppPath() As String
        ' APP_FOLDER and the file constants each start with a backslash, so paths are built by
        ' plain concatenation, e.g. ApplicationData & "\Rundam" & "\Postit.xml".
        Dim strFolder As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & APP_FOLDER

        ' The folder is created on demand, so every caller can write a file under the result
        ' straight away.
        If System.IO.Directory.Exists(strFolder) = False Then
            System.IO.Directory.CreateDirectory(strFolder)
        End If

        Return strFolder
    End Function

    ''' <summary>
    ''' グレード名
    ''' </summary>
    Public Shared Function ToGradeName(ByVal nGrade As Integer) As String
        ' Only an exact match gives the professional name; negative or unknown grades fall through
        ' to standard.
        If nGrade = GRADE_PROFESSIONAL Then
            Return "プロフェッショナル"
        End If
        Return "スタンダード"
    End Function

    ''' <summary>
    ''' ライセンスサーバーが発行するパスワード
    ''' </summary>
    Public Shared Function CorrectPassword() As String
        ' Nothing is cached: every call, and so every read of SystemGrade, asks the licence server
        ' again.
        Return LicenseServer.RequestPassword()
    End Function

    ''' <summary>
    ''' アップグレードをアプリケーションフォルダに記録する
    ''' </summary>
    Public Shared Sub SaveUpgradedEnvironment()
        ' Overwrites any earlier record with whatever the server returns on this call.
        System.IO.File.WriteAllText(GetAppPath() & UPGRADE_FILE, CorrectPassword())
    End Sub

    ''' <summary>
    ''' 記録されたアップグレードがライセンスサーバーのパスワードと一致する場合のみプロフェッショナル
    ''' </summary>
    Public Shared ReadOnly Property SystemGrade() As Integer
        Get
            Dim strFile As String = GetAppPath() & UPGRADE_FILE
            ' AndAlso keeps a missing file from being read. The comparison is exact and
            ' case-sensitive, so the saved text must equal the server's answer at this read, and
            ' any extra whitespace in the file fails it.
            If System.IO.File.Exists(strFile) AndAlso System.IO.File.ReadAllText(strFile) = CorrectPassword() Then
                Return GRADE_PROFESSIONAL
            End If
            ' A missing file, a mismatch, or a server answer that differs from the saved one all
            ' give standard.
            Return GRADE_STANDARD
        End Get
    End Property
End Class
