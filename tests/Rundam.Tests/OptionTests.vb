''' <summary>
''' The options dialog opened from the icon menu, against the web server stand-in
''' (stubs/webserver) that each test starts on a free 127.0.0.1 port.
''' </summary>
<TestFixture>
Public Class OptionTests
    Inherits RundamTestBase

    ''' <summary>
    ''' The WebServer.exe process that StartWebServer launches for the current test and
    ''' StopWebServer ends. Each test gets its own process on its own port.
    ''' </summary>
    Private m_procServer As Process
    ''' <summary>
    ''' The WebServer setting as StartWebServer first read it, before pointing it at the local port.
    ''' StopWebServer writes it back so the next test's setup reads the same value again. This also
    ''' undoes ServerDown_BothDownloadsShowErrorAndKeepFiles, which overwrites the setting a second
    ''' time.
    ''' </summary>
    Private m_strWebServer As String

    ''' <summary>
    ''' NUnit runs a base class's SetUp before a derived one, so RundamTestBase.SetUpRundam has
    ''' already reset the settings and shown frmRundamBase when this runs. The address is therefore
    ''' switched while Rundam is already running, before any dialog is opened.
    ''' </summary>
    <SetUp>
    Public Sub StartWebServer()
        m_strWebServer = Global.Rundam.My.Settings.WebServer
        Dim nPort As Integer = FreePort()
        ' The port number is the only command-line argument. The executable is looked up next to
        ' the test assembly.
        Dim psi As New ProcessStartInfo(InTestFolder("WebServer.exe"), nPort.ToString())
        psi.UseShellExecute = False
        ' Standard output is redirected only so that the first line can be read as a readiness
        ' signal.
        psi.RedirectStandardOutput = True
        m_procServer = Process.Start(psi)
        ' ReadLine blocks until the server prints its first line, so no test opens the dialog
        ' before the port is listening. Setup fails if that line differs, or if the process exits
        ' without output and ReadLine returns Nothing.
        Assert.That(m_procServer.StandardOutput.ReadLine(), [Does].StartWith("WebServer stand-in listening"))
        Global.Rundam.My.Settings("WebServer") = "http://127.0.0.1:" & nPort
    End Sub

    <TearDown>
    Public Sub StopWebServer()
        ' The process is killed only if it is still running. WaitForExit then ensures it has ended
        ' before its handle is disposed and before the next test starts a new server.
        If Not m_procServer.HasExited Then m_procServer.Kill()
        m_procServer.WaitForExit()
        m_procServer.Dispose()
        Global.Rundam.My.Settings("WebServer") = m_strWebServer
    End Sub

    ''' <summary>
    ''' Binding a listener to port 0 makes the OS choose an unused loopback port, which is read back
    ''' and then released by Stop. The server takes it afterwards.
    ''' ServerDown_BothDownloadsShowErrorAndKeepFiles also uses the result as a port where nothing
    ''' listens.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        ' Assigning to the function name sets the return value. The port is kept after Stop and
        ' returned at End Function.
        FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function

    ''' <summary>
    ''' Resolves files deployed beside the test assembly: the server executable and the Catalog.xml
    ''' fixture that tests copy into the app folder.
    ''' </summary>
    Private Shared Function InTestFolder(ByVal strName As String) As String
        Return Path.Combine(TestContext.CurrentContext.TestDirectory, strName)
    End Function

    ''' <summary>
    ''' The catalog file in the per-test app folder. That folder starts empty, so the file is absent
    ''' unless a test copies it there or a catalog download writes it.
    ''' </summary>
    Private ReadOnly Property CatalogFile() As String
        Get
            Return Path.Combine(AppFolder, "Catalog.xml")
        End Get
    End Property

    ''' <summary>
    ''' The goods file that data renewal writes into the same app folder. It does not exist at the
    ''' start of a test.
    ''' </summary>
    Private ReadOnly Property DataFile() As String
        Get
            Return Path.Combine(AppFolder, "GoodsData.xml")
        End Get
    End Property

    ''' <summary>Opens the dialog from the icon menu on its catalog tab; onShown runs on it, and it is closed after.</summary>
    Private Function OpenOption(ByVal onShown As Action(Of frmOption)) As frmOption
        ' Set only inside the callback. If the dialog never appears, the assertion below fails
        ' instead of the test passing with none of its checks run.
        Dim bShown As Boolean = False
        ' The first lambda opens the dialog through the icon menu item. The second receives the
        ' dialog once it is shown, while it is still open, so every read and click a test makes
        ' happens there.
        Dim frmFound As frmOption = UiTest.WhenShown(Of frmOption)(Sub() m_frmBase.frmIcon.tsmiIconOption.PerformClick(), _
                                                                 Sub(frm As frmOption)
                                                                     bShown = True
                                                                     ' Each test starts on the shopping tab. Tests that
                                                                     ' later assert TabPageGeneral or TabPageImage are
                                                                     ' therefore showing that the dialog switched tabs
                                                                     ' itself after a refused OK.
                                                                     frm.TabControl1.SelectedTab = frm.TabPageShopping
                                                                     onShown(frm)
                                                                 End Sub)
        Assert.That(bShown, [Is].True)
        ' Callers use the returned dialog after it has closed, only as a reference, for example to
        ' compare TabPageGeneral by identity.
        Return frmFound
    End Function

    ''' <summary>
    ''' Returns the ToString text of every item, in list order. An empty ComboBox gives an empty
    ''' array.
    ''' </summary>
    Private Shared Function Texts(ByVal cbbx As ComboBox) As String()
        Dim lst As New List(Of String)
        For Each item As Object In cbbx.Items
            lst.Add(item.ToString())
        Next
        Return lst.ToArray()
    End Function

    <Test>
    Public Sub IconMenu_OpensOwnedDialogOnScreen_OKSavesAndAppliesItsSettings()
        ' Both values are captured inside the callback because OK closes the dialog before
        ' OpenOption returns.
        Dim frmOwner As Form = Nothing
        Dim rectDialog As Rectangle
        OpenOption(Sub(frm)
                       frmOwner = frm.Owner
                       rectDialog = frm.Bounds
                       frm.ckbxMostFront.Checked = True
                       frm.txbPIFont.Text = "DejaVu Serif"
                       frm.txbPIFontSize.Text = "11"
                       frm.ckbxCalc.Checked = True
                       ' OK both saves and applies the settings. The assertions that follow check
                       ' the running windows first, then the reloaded settings after a restart.
                       frm.btnOK.PerformClick()
                   End Sub)
        Assert.That(frmOwner, [Is].SameAs(m_frmBase))
        ' The whole dialog rectangle must lie on the primary screen. The bounds are printed if it
        ' does not.
        Assert.That(Screen.PrimaryScreen.Bounds.Contains(rectDialog), [Is].True, rectDialog.ToString())
        Assert.That(Global.Rundam.My.Settings.Launcher_Calc, [Is].True)
        With m_frmBase.frmRundam
            Assert.That(.TopMost, [Is].True)
            Assert.That(New String() {.txbPIFont.Text, .txbPIFontSize.Text}, [Is].EqualTo(New String() {"DejaVu Serif", "11"}))
            Assert.That(.ckbxCalc.Checked, [Is].True)
        End With
        ' A note created after OK must already use size 11, without a restart.
        Assert.That(NewNote().rtbText.Font.Size, [Is].EqualTo(11))
        ' The restart closes the main form and reloads My.Settings, so the checks below read
        ' persisted values rather than in-memory ones.
        RestartRundam()
        Assert.That(Global.Rundam.My.Settings.General_MostFront, [Is].True)
        Assert.That(Global.Rundam.My.Settings.Postit_Font, [Is].EqualTo("DejaVu Serif"))
        Assert.That(Global.Rundam.My.Settings.Launcher_Calc, [Is].True)
        Assert.That(m_frmBase.frmRundam.TopMost, [Is].True)
    End Sub

    <Test>
    Public Sub NoCatalogFile_DisablesCategoryListsAndDataRenew()
        Dim abEnabled As Boolean() = Nothing
        OpenOption(Sub(frm)
                       abEnabled = New Boolean() {frm.cbbxMainCategory.Enabled, frm.cbbxCategory1.Enabled, frm.cbbxCategory2.Enabled, frm.btnDataReNew.Enabled, frm.btnCatalogReNew.Enabled}
                   End Sub)
        ' The app folder holds no Catalog.xml, so the three category lists and data renewal are
        ' disabled. Catalog renewal is the only enabled control of the five.
        Assert.That(abEnabled, [Is].EqualTo(New Boolean() {False, False, False, False, True}))
    End Sub

    <Test>
    Public Sub CatalogRenew_SavesCatalogAndFillsLists_NextOpeningReselects()
        Dim astrLists As New List(Of String())
        OpenOption(Sub(frm)
                       ' Answer dismisses the message box opened by the click and records its text
                       ' in UiTest.Messages. Index 0 is the catalog message asserted below.
                       UiTest.Answer(Sub() frm.btnCatalogReNew.PerformClick())
                       ' Each list is read only after the level above is selected, because each
                       ' level is filled from the choice above it: 本 gives 小説/実用書, and 小説 gives
                       ' ミステリー/SF.
                       astrLists.Add(Texts(frm.cbbxMainCategory))
                       frm.cbbxMainCategory.SelectedIndex = 0
                       astrLists.Add(Texts(frm.cbbxCategory1))
                       frm.cbbxCategory1.SelectedIndex = 0
                       astrLists.Add(Texts(frm.cbbxCategory2))
                       frm.cbbxCategory2.SelectedIndex = 1
                       UiTest.Answer(Sub() frm.btnDataReNew.PerformClick())
                       ' The dialog closes by Cancel, not OK. The reselection of 本/小説/SF at the
                       ' second opening therefore does not come from OK.
                       frm.btnCancel.PerformClick()
                   End Sub)
        Assert.That(UiTest.Messages(0), [Is].EqualTo("カテゴリデータを最新化しました。"))
        Assert.That(astrLists, [Is].EqualTo(New String()() {New String() {"本", "家電"}, New String() {"小説", "実用書"}, New String() {"ミステリー", "SF"}}))
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(CatalogFile)
        ' The saved catalog has one child per main category: two, matching 本 and 家電.
        Assert.That(xmlDoc.DocumentElement.ChildNodes.Count, [Is].EqualTo(2))

        ' The next opening reads the saved file: without its second main category here.
        xmlDoc.DocumentElement.RemoveChild(xmlDoc.DocumentElement.LastChild)
        ' Only the saved file is edited. A single main category at the next opening shows the
        ' dialog reads this file rather than the server or memory.
        xmlDoc.Save(CatalogFile)
        Dim astrSelected As String() = Nothing
        OpenOption(Sub(frm)
                       astrLists.Add(Texts(frm.cbbxMainCategory))
                       astrSelected = New String() {frm.cbbxMainCategory.Text, frm.cbbxCategory1.Text, frm.cbbxCategory2.Text}
                   End Sub)
        ' Index 3 is the fourth list recorded, the one added by the second opening.
        Assert.That(astrLists(3), [Is].EqualTo(New String() {"本"}))
        Assert.That(astrSelected, [Is].EqualTo(New String() {"本", "小説", "SF"}))
    End Sub

    <Test>
    Public Sub DataRenew_SavesGoodsOfChosenCategories()
        ' The fixture catalog is copied in so the lists are filled from it without any download.
        File.Copy(InTestFolder("Catalog.xml"), CatalogFile)
        OpenOption(Sub(frm)
                       frm.cbbxMainCategory.SelectedIndex = 1
                       ' Category2 stays unselected. Data renewal needs only the main category and
                       ' category 1.
                       frm.cbbxCategory1.SelectedIndex = 0
                       UiTest.Answer(Sub() frm.btnDataReNew.PerformClick())
                   End Sub)
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"データを最新化しました。"}))
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(DataFile)
        Dim lstNames As New List(Of String)
        For Each xmlElm As XmlElement In xmlDoc.DocumentElement.ChildNodes
            lstNames.Add(xmlElm.GetAttribute("Name"))
        Next
        ' The Name attributes of the root's children, in file order, must equal the goods the
        ' server returns for the second main category and its first category 1.
        Assert.That(lstNames, [Is].EqualTo(New String() {"5合炊き炊飯器", "単機能電子レンジ"}))
    End Sub

    <Test>
    Public Sub OK_StartPageMarkedUnused_KeepsDialogOpen_StandardGradeDisablesStartupOptions()
        Dim abState As New List(Of Boolean)
        Dim tabSelected As TabPage = Nothing
        Dim frmOption As frmOption = OpenOption(Sub(frm)
                                                     ' Read before OK: the startup group, the
                                                     ' iconic-first box and the program button must be
                                                     ' disabled, and the post-it start tab must be
                                                     ' checked. False, False, False, True.
                                                     abState.AddRange(New Boolean() {frm.gpbxStartupOption.Enabled, frm.ckbxIconicFirst.Enabled, frm.btnSelectGEditProgram.Enabled, frm.rbtnInitTabPostit.Checked})
                                                     ' Marks the post-it feature unused while it is the
                                                     ' start page. OK must refuse this, leaving the
                                                     ' dialog visible (the fifth value, True).
                                                     frm.ckbxDeletePostit.Checked = True
                                                     UiTest.Answer(Sub() frm.btnOK.PerformClick())
                                                     abState.Add(frm.Visible)
                                                     tabSelected = frm.TabControl1.SelectedTab
                                                 End Sub)
        Assert.That(abState, [Is].EqualTo(New Boolean() {False, False, False, True, True}))
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"初期ページに設定された機能は未使用にできません。"}))
        ' The refusal moved the dialog to the general tab. That tab is compared by identity
        ' through the returned dialog.
        Assert.That(tabSelected, [Is].SameAs(frmOption.TabPageGeneral))
    End Sub

    <Test>
    Public Sub OK_ShortIntervalOrNoHistory_KeepsDialogOpenOnTheirTab()
        Dim lstTabs As New List(Of String)
        OpenOption(Sub(frm)
                       ' Three refused OK presses. An interval of 4 goes to TabPageImage. An
                       ' interval of 5 with a history count of 0 goes to TabPageClipBoard. An
                       ' empty interval goes to TabPageImage again, so an empty interval is
                       ' refused like one that is too short. Each refusal adds one message, and
                       ' the dialog stays visible.
                       frm.rtxbTimer1.Text = "4"
                       UiTest.Answer(Sub() frm.btnOK.PerformClick())
                       lstTabs.Add(frm.TabControl1.SelectedTab.Name)
                       frm.rtxbTimer1.Text = "5"
                       frm.rtxbCBHistory.Text = "0"
                       UiTest.Answer(Sub() frm.btnOK.PerformClick())
                       lstTabs.Add(frm.TabControl1.SelectedTab.Name)
                       frm.rtxbTimer1.Text = ""
                       UiTest.Answer(Sub() frm.btnOK.PerformClick())
                       lstTabs.Add(frm.TabControl1.SelectedTab.Name)
                       lstTabs.Add(frm.Visible.ToString())
                   End Sub)
        Assert.That(lstTabs, [Is].EqualTo(New String() {"TabPageImage", "TabPageClipBoard", "TabPageImage", "True"}))
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"表示間隔は5秒以上を指定します。", "履歴数は0以上を指定します。", "表示間隔は5秒以上を指定します。"}))
    End Sub

    <Test>
    Public Sub DataRenew_WithoutMainCategoryOrCategory1_Warns()
        File.Copy(InTestFolder("Catalog.xml"), CatalogFile)
        OpenOption(Sub(frm)
                       ' First press with nothing selected, then a press with only the main
                       ' category set. Each refusal adds one message, and no goods file is
                       ' created.
                       UiTest.Answer(Sub() frm.btnDataReNew.PerformClick())
                       frm.cbbxMainCategory.SelectedIndex = 0
                       UiTest.Answer(Sub() frm.btnDataReNew.PerformClick())
                   End Sub)
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"メインカテゴリは必須です。選択してください。", "カテゴリ1は必須です。選択してください。"}))
        Assert.That(File.Exists(DataFile), [Is].False)
    End Sub

    <Test>
    Public Sub ServerDown_BothDownloadsShowErrorAndKeepFiles()
        ' A freshly freed port with no listener, replacing the address set in setup, so both
        ' downloads fail to connect.
        Global.Rundam.My.Settings("WebServer") = "http://127.0.0.1:" & FreePort()
        File.Copy(InTestFolder("Catalog.xml"), CatalogFile)
        ' The existing files are seeded so the test can show that failed downloads leave them
        ' unchanged.
        File.WriteAllText(DataFile, "<DOC><Goods Name=""old"" /></DOC>")
        Dim astrMain As String() = Nothing
        OpenOption(Sub(frm)
                       UiTest.Answer(Sub() frm.btnCatalogReNew.PerformClick())
                       astrMain = Texts(frm.cbbxMainCategory)
                       frm.cbbxMainCategory.SelectedIndex = 0
                       frm.cbbxCategory1.SelectedIndex = 0
                       UiTest.Answer(Sub() frm.btnDataReNew.PerformClick())
                   End Sub)
        Dim strError As String = "通信エラーが発生しました。サーバーが動作していな可能性があります。"
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {strError, strError}))
        ' After the failed catalog download the lists still come from the existing file's two main
        ' categories.
        Assert.That(astrMain, [Is].EqualTo(New String() {"本", "家電"}))
        ' Byte comparison: the catalog file was not rewritten at all.
        Assert.That(File.ReadAllBytes(CatalogFile), [Is].EqualTo(File.ReadAllBytes(InTestFolder("Catalog.xml"))))
        Assert.That(File.ReadAllText(DataFile), [Is].EqualTo("<DOC><Goods Name=""old"" /></DOC>"))
    End Sub
End Class
