''' <summary>
''' Exercises start-up and shutdown end to end. One test launches the built executable under mono
''' with its config and data folders redirected to a temporary folder. The others drive the open
''' main form held in m_frmBase. Most of those change state through the UI, call RestartRundam to
''' close and reopen, then check what was reloaded. After an exit, the colour and note XML files are
''' read back with LoadColorFile and LoadNoteFile to check what was written.
''' </summary>
<TestFixture>
Public Class StartTests
    Inherits RundamTestBase

    <Test>
    Public Sub RundamExe_StartsAndKeepsRunning()
        ' The assembly path is wrapped in double quotes so a location containing spaces reaches
        ' mono as one argument.
        Dim psi As New ProcessStartInfo("mono", """" & GetType(frmRundamBase).Assembly.Location & """")
        ' UseShellExecute must be False for EnvironmentVariables to be passed to the child
        ' process.
        psi.UseShellExecute = False
        Dim strHome As String = UiTest.NewTempFolder()
        ' Pointing both XDG variables at the fresh folder keeps the child away from real settings
        ' and lets the test look for the Rundam folder there.
        psi.EnvironmentVariables("XDG_CONFIG_HOME") = strHome
        psi.EnvironmentVariables("XDG_DATA_HOME") = strHome
        Dim p As Process = Process.Start(psi)
        Try
            ' WaitForExit returning False means the process was still running after 5000 ms, which
            ' is the pass condition.
            Assert.That(p.WaitForExit(5000), [Is].False)
            Assert.That(Directory.Exists(Path.Combine(strHome, "Rundam")), [Is].True)
        Finally
            ' Skips killing a process that has already ended.
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    <Test>
    Public Sub StartOnEmptyFolder_ShowsSettingsAndIcon_AndWritesDefaultColoursOnExit()
        Assert.That(m_frmBase.frmRundam.Visible, [Is].True)
        Assert.That(m_frmBase.frmIcon.Visible, [Is].True)
        ' Closing the main form is what writes the colour file checked below.
        m_frmBase.Close()
        Dim xmlDoc As XmlDocument = LoadColorFile()
        ' The default colour file must hold exactly ten child elements, with a fixed Head value on
        ' element 2 and a Value attribute on element 7.
        Assert.That(xmlDoc.DocumentElement.ChildNodes.Count, [Is].EqualTo(10))
        Assert.That(CType(xmlDoc.DocumentElement.ChildNodes(2), XmlElement).GetAttribute("Head"), [Is].EqualTo("C9ECF8"))
        Assert.That(CType(xmlDoc.DocumentElement.ChildNodes(7), XmlElement).HasAttribute("Value"), [Is].True)
    End Sub

    <Test>
    Public Sub StartWithNotes_ShowsTheSavedCategoryAndKeepsSettingsHidden()
        NewNote().rtbText.Text = "work"
        NewNote().rtbText.Text = "home"
        ' Only the first note gets the Work category through its Atr1 attribute.
        m_frmBase.listFrmPostit(0).xmlElm.SetAttribute("Atr1", "Work")
        RestartRundam()
        ' With no category chosen, both notes load, listed as home then work.
        Assert.That(NoteTexts(), [Is].EqualTo("home,work"))

        ' Selecting Work and restarting checks that the choice is saved and that only notes whose
        ' Atr1 is Work are loaded.
        m_frmBase.frmRundam.cmbxCategoryPostit.SelectedItem = "Work"
        RestartRundam()

        Assert.That(NoteTexts(), [Is].EqualTo("work"))
        Assert.That(m_frmBase.frmRundam.Visible, [Is].False)
    End Sub

    <Test>
    Public Sub ExitFromSettingsNoteAndIcon_SavesSettingsNotesAndColours()
        With m_frmBase.frmRundam
            .cmbxHotKey.SelectedItem = "C"c
            .txbPIFont.Text = "DejaVu Sans"
            .txbPIFontSize.Text = "12"
            .txbPIGraphicEditProgram.Text = "/usr/bin/editor"
            .ckbxCalc.Checked = True
            .Location = New Point(200, 150)
            ' This is the first of three exit paths tested: the settings button, a note's menu and
            ' the icon's menu.
            .btnEndRundam.PerformClick()
        End With
        RestartRundam()
        With m_frmBase.frmRundam
            Assert.That(.cmbxHotKey.SelectedItem, [Is].EqualTo("C"c))
            Assert.That(.txbPIFont.Text, [Is].EqualTo("DejaVu Sans"))
            Assert.That(.txbPIFontSize.Text, [Is].EqualTo("12"))
            Assert.That(.txbPIGraphicEditProgram.Text, [Is].EqualTo("/usr/bin/editor"))
            Assert.That(.ckbxCalc.Checked, [Is].True)
            Assert.That(.Location, [Is].EqualTo(New Point(200, 150)))
        End With

        NewNote().rtbText.Text = "kept"
        m_frmBase.listFrmPostit(0).tamiEndRundam.PerformClick()
        RestartRundam()
        Assert.That(NoteTexts(), [Is].EqualTo("kept"))

        ' 18, 52 and 86 are hex 12, 34 and 56, so element 0 should store Head as 123456.
        m_frmBase.frmRundam.pbxPostitHeader.BackColor = Color.FromArgb(18, 52, 86)
        m_frmBase.frmIcon.tsmiIconEnd.PerformClick()
        Assert.That(CType(LoadColorFile().DocumentElement.ChildNodes(0), XmlElement).GetAttribute("Head"), [Is].EqualTo("123456"))
        ' After the icon-menu exit, the note file holds only the single kept note.
        Assert.That(LoadNoteFile().DocumentElement.ChildNodes.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub About_ShowsStandardGrade_AndAnyPasswordIsRefused()
        Dim astrGrades As New List(Of String)
        UiTest.WhenShown(Of frmRundamAbout)( _
            Sub() m_frmBase.frmRundam.btnAbout.PerformClick(), _
            Sub(frm As frmRundamAbout)
                Assert.That(frm.LabelVersion.Text, [Is].EqualTo("バージョン 1.0.0.0"))
                Assert.That(frm.LabelCopyright.Text, [Does].Contain("Copyright"))
                ' An empty and an arbitrary password are tried in turn, with UiTest.InputText
                ' supplying the typed text and UiTest.Answer handling the click.
                For Each strPassword As String In New String() {"", "abc"}
                    UiTest.InputText = strPassword
                    UiTest.Answer(Sub() frm.btnUpgrade.PerformClick())
                    astrGrades.Add(frm.lblGrade.Text)
                Next
            End Sub)

        Assert.That(astrGrades, [Is].EqualTo(New String() {"グレード スタンダード", "グレード スタンダード"}))
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"パスワードが違います。", "パスワードが違います。"}))
        ' Both the form's Grade and the shared SystemConst.SystemGrade must stay standard.
        Assert.That(m_frmBase.Grade, [Is].EqualTo(SystemConst.GRADE_STANDARD))
        Assert.That(SystemConst.SystemGrade, [Is].EqualTo(SystemConst.GRADE_STANDARD))
    End Sub

    <Test>
    Public Sub UpgradeRecordWrittenByHand_DoesNotRaiseTheGrade()
        ' An empty Upgrade.dat written straight into the app folder must not raise the grade on
        ' restart.
        File.WriteAllText(Path.Combine(AppFolder, "Upgrade.dat"), "")
        RestartRundam()
        Assert.That(m_frmBase.Grade, [Is].EqualTo(SystemConst.GRADE_STANDARD))
    End Sub

    <Test>
    Public Sub IconWindow_DragMovesAndIsKept_DoubleClickAndEscToggleNotes_RightClickOpensMenu()
        NewNote()
        Dim frmIcon As frmRundamIcon = m_frmBase.frmIcon
        Dim ptStart As Point = frmIcon.Location
        ' Drags from point 16,16 inside the icon to a target offset from the start location; only
        ' the fact that it moved is checked.
        UiTest.MouseDrag(frmIcon.PointToScreen(New Point(16, 16)), New Point(ptStart.X + 116 - 20, ptStart.Y + 66 - 20))
        Dim ptMoved As Point = frmIcon.Location
        Assert.That(ptMoved, [Is].Not.EqualTo(ptStart))

        ' A double-click empties listFrmPostit, and Escape brings the one note back.
        UiTest.Raise(frmIcon.pbxIcon, "OnDoubleClick", EventArgs.Empty)
        Assert.That(m_frmBase.listFrmPostit.Count, [Is].EqualTo(0))
        UiTest.Raise(frmIcon, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.That(m_frmBase.listFrmPostit.Count, [Is].EqualTo(1))

        Dim ptIcon As Point = frmIcon.PointToScreen(New Point(16, 16))
        ' The right click goes through xdotool as a real mouse click after a 0.2 s pause, so the
        ' context menu opens as it would for a user.
        UiTest.XDoTool("mousemove " & ptIcon.X & " " & ptIcon.Y & " sleep 0.2 click 3")
        Assert.That(frmIcon.cmsIcon.Visible, [Is].True)
        frmIcon.cmsIcon.Close()

        RestartRundam()
        ' After the restart the icon returns to the dragged location, so its position was saved.
        Assert.That(m_frmBase.frmIcon.Location, [Is].EqualTo(ptMoved))
    End Sub
End Class
