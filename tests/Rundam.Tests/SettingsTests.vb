''' <summary>
''' The settings window (colour areas, presets, tab 2, launcher tab), the colour picker,
''' the camera and hiding/showing all notes, from Rundam's start.
''' </summary>
<TestFixture>
Public Class SettingsTests
    Inherits RundamTestBase

    Private Function Hex(ByVal c As Color) As String
        ' Colours are compared as the six-digit hex strings ColorToHex produces, such as "F8F8AA".
        Return CommonFunc.ColorToHex(c)
    End Function

    ''' <summary>A borderless form of one colour at a screen rectangle, something to pick or capture (closed with the other forms at TearDown).</summary>
    Private Sub ShowColour(ByVal rect As Rectangle, ByVal c As Color)
        ' A borderless form at exact screen bounds, so the whole rectangle shows one colour.
        Dim frmColour As New Form
        frmColour.FormBorderStyle = FormBorderStyle.None
        frmColour.StartPosition = FormStartPosition.Manual
        frmColour.Bounds = rect
        frmColour.BackColor = c
        frmColour.Show()
        ' Pumping lets the form paint before a picker or camera reads the screen pixels. It is not
        ' disposed here; the base TearDown closes every open form.
        UiTest.Pump(300)
    End Sub

    ''' <summary>
    ''' Returns the first open form of type T, or Nothing if none is open. It finds windows that a
    ''' button opens rather than returns.
    ''' </summary>
    Private Function OpenForm(Of T As Form)() As T
        For Each frm As Form In UiTest.OpenForms()
            If TypeOf frm Is T Then Return CType(frm, T)
        Next
        Return Nothing
    End Function

    ''' <summary>A WM_HOTKEY message through frmRundamBase.WndProc, as the registered hotkey sends it.</summary>
    Private Sub SendHotKey()
        ' WndProc is protected, so reflection with Instance and NonPublic is needed. Invoking it
        ' directly delivers &H312 without depending on a hotkey actually being registered with the
        ' system.
        Dim mi As Reflection.MethodInfo = GetType(frmRundamBase).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        mi.Invoke(m_frmBase, New Object() {Message.Create(m_frmBase.Handle, &H312, IntPtr.Zero, IntPtr.Zero)})
        ' Pumping lets the effects of the toggle, such as notes closing or opening, finish before
        ' the caller asserts.
        UiTest.Pump(100)
    End Sub

    ''' <summary>Command lines (split at NUL) of the running processes started from a Calo.exe.</summary>
    Private Function CaloProcesses() As Dictionary(Of Integer, String())
        Dim dict As New Dictionary(Of Integer, String())
        ' On Linux each numeric directory in /proc is a process ID. Other entries are skipped by
        ' the TryParse.
        For Each strDir As String In Directory.GetDirectories("/proc")
            Dim nPid As Integer
            If Not Integer.TryParse(Path.GetFileName(strDir), nPid) Then Continue For
            Try
                ' cmdline holds the arguments separated by NUL, ending with a NUL that is trimmed
                ' so the split yields no empty last element.
                Dim astrArgs() As String = File.ReadAllText(strDir & "/cmdline").TrimEnd(ChrW(0)).Split(ChrW(0))
                ' Any argument may end in Calo.exe, not just the first. A runtime-hosted process,
                ' where the exe path follows the runtime, is still found.
                If Array.Exists(astrArgs, Function(s) s.EndsWith("Calo.exe")) Then dict(nPid) = astrArgs
            Catch ex As IOException
            End Try
        Next
        Return dict
    End Function

    ''' <summary>Runs action and returns the command line of the one Calo it starts, which is then killed.</summary>
    Private Function CaloStartedBy(ByVal action As Action) As String()
        ' Snapshot of the existing PIDs, so only processes started by the action count as new.
        Dim dictBefore As Dictionary(Of Integer, String()) = CaloProcesses()
        action()
        ' Gives the launched process half a second to appear in /proc.
        UiTest.Pump(500)
        Dim astrArgs() As String = Nothing
        For Each kv As KeyValuePair(Of Integer, String()) In CaloProcesses()
            If dictBefore.ContainsKey(kv.Key) Then Continue For
            astrArgs = kv.Value
            ' Every new match is killed so no calculator outlives the test. If several started,
            ' the last one enumerated supplies the result. If none started, Nothing is returned,
            ' and callers indexing it fail with NullReferenceException.
            Process.GetProcessById(kv.Key).Kill()
        Next
        Return astrArgs
    End Function

    <Test>
    Public Sub ColourAreas_CheckOneAlone_LoadItsColour_AndTrackbarRecoloursIt()
        Dim frm As frmRundam = m_frmBase.frmRundam
        ' The colour areas are exclusive. Checking the control bar leaves the others unchecked and
        ' loads its colour F8F8AA into the trackbars: F8 = 248, F8 = 248, AA = 170. The blue box
        ' shows 170 in decimal, while txbRGB shows hex.
        frm.ckbxPostitCtrlbar.Checked = True
        Assert.That(frm.ckbxPostitBody.Checked OrElse frm.ckbxPostitFontColor.Checked OrElse frm.ckbxPostitOutline.Checked, [Is].False)
        Assert.That(New Integer() {frm.tbarRed.Value, frm.tbarGreen.Value, frm.tbarBlue.Value}, [Is].EqualTo(New Integer() {&HF8, &HF8, &HAA}))
        Assert.That(frm.rtxbPostitBlue.Text, [Is].EqualTo("170"))
        Assert.That(frm.txbRGB.Text, [Is].EqualTo("F8F8AA"))
        ' Unchecking the only checked area is refused, so it stays checked.
        frm.ckbxPostitCtrlbar.Checked = False
        Assert.That(frm.ckbxPostitCtrlbar.Checked, [Is].True)

        frm.tbarBlue.Value = 0
        ' Setting Value from code does not raise Scroll, so OnScroll is raised by hand. Blue 0
        ' turns the header from F8F8AA to F8F800, while the unchecked body keeps FDFDC4.
        UiTest.Raise(frm.tbarBlue, "OnScroll", EventArgs.Empty)
        Assert.That(Hex(frm.pbxPostitHeader.BackColor), [Is].EqualTo("F8F800"))
        Assert.That(Hex(frm.pbxPostitBody.BackColor), [Is].EqualTo("FDFDC4"))
        Assert.That(frm.rtxbPostitBlue.Text & " " & frm.txbRGB.Text, [Is].EqualTo("0 F8F800"))

        ' Checking the font colour area unchecks the control bar and loads that area's colour,
        ' 000000.
        frm.ckbxPostitFontColor.Checked = True
        Assert.That(frm.ckbxPostitCtrlbar.Checked, [Is].False)
        Assert.That(frm.txbRGB.Text, [Is].EqualTo("000000"))
    End Sub

    <Test>
    Public Sub Presets_ClickSelects_UpAndDownCopy_WrittenOnExitAndLoadedAtNextStart()
        Dim frm As frmRundam = m_frmBase.frmRundam
        ' Clicking any part of a preset (body label, outline picture or head picture) selects that
        ' preset's radio button.
        UiTest.Raise(frm.lblPIDefBody4, "OnClick", EventArgs.Empty)
        Assert.That(frm.rbtnPIDef4.Checked, [Is].True)
        UiTest.Raise(frm.pbxPIDefOutline2x, "OnClick", EventArgs.Empty)
        Assert.That(frm.rbtnPIDef2.Checked, [Is].True)
        UiTest.Raise(frm.pbxPIDefHead3, "OnClick", EventArgs.Empty)
        Assert.That(frm.rbtnPIDef3.Checked, [Is].True)

        ' Copies preset 3 up into the edited colours: head C5F7C1 and body D0FDCA. Body is the
        ' checked area, so txbRGB shows D0FDCA.
        frm.btnPISetToCustom.PerformClick()
        Assert.That(Hex(frm.pbxPostitHeader.BackColor) & Hex(frm.pbxPostitBody.BackColor), [Is].EqualTo("C5F7C1D0FDCA"))
        Assert.That(frm.ckbxPostitBody.Checked, [Is].True)
        Assert.That(frm.txbRGB.Text, [Is].EqualTo("D0FDCA"))

        ' Red 0 turns the edited body from D0FDCA to 00FDCA. SetToDef then copies the edited
        ' colours down into preset 6, the head keeping C5F7C1.
        frm.tbarRed.Value = 0
        UiTest.Raise(frm.tbarRed, "OnScroll", EventArgs.Empty)
        UiTest.Raise(frm.pbxPIDefHead6, "OnClick", EventArgs.Empty)
        frm.btnPISetToDef.PerformClick()
        Assert.That(Hex(frm.pbxPIDefHead6.BackColor) & Hex(frm.lblPIDefBody6.BackColor), [Is].EqualTo("C5F7C100FDCA"))
        ' The in-memory colour document changes at once. The colour file is checked only after the
        ' restart writes it on exit.
        Assert.That(m_frmBase.xmlDocPostitColor.DocumentElement.ChildNodes(6).Attributes("Body").Value, [Is].EqualTo("00FDCA"))

        RestartRundam()
        Dim xmlRoot As XmlElement = LoadColorFile().DocumentElement
        ' Child 0 holds the edited colours shown in the header and body boxes at start, and child
        ' 6 holds preset 6.
        Assert.That(CType(xmlRoot.ChildNodes(0), XmlElement).GetAttribute("Body"), [Is].EqualTo("00FDCA"))
        Assert.That(CType(xmlRoot.ChildNodes(6), XmlElement).GetAttribute("Head"), [Is].EqualTo("C5F7C1"))
        frm = m_frmBase.frmRundam
        Assert.That(Hex(frm.pbxPostitHeader.BackColor) & Hex(frm.pbxPostitBody.BackColor), [Is].EqualTo("C5F7C100FDCA"))
        Assert.That(Hex(frm.lblPIDefBody6.BackColor), [Is].EqualTo("00FDCA"))
        Assert.That(frm.txbRGB.Text, [Is].EqualTo("00FDCA"))
    End Sub

    <Test>
    Public Sub OutlinePresets_DownRedrawsNotes_ClearIsWhite_DefaultsRestoreAll()
        Dim frm As frmRundam = m_frmBase.frmRundam
        Dim note As frmPostit = NewNote()
        ' Two clicks change the note's outline. Its left bar later follows outline preset 2 as
        ' that preset changes.
        UiTest.Raise(note.pbxChangeOutline, "OnClick", EventArgs.Empty)
        UiTest.Raise(note.pbxChangeOutline, "OnClick", EventArgs.Empty)
        UiTest.Raise(frm.pbxPIDefOutline2, "OnClick", EventArgs.Empty)
        ' Copies outline preset 2, 3399FF, up into the outline area and checks that area.
        frm.btnPISetToCustomOutline.PerformClick()
        Assert.That(Hex(frm.pbxPostitOutline.BackColor), [Is].EqualTo("3399FF"))
        Assert.That(frm.ckbxPostitOutline.Checked AndAlso frm.txbRGB.Text = "3399FF", [Is].True)

        frm.tbarRed.Value = 0
        ' Red 0 turns 3399FF into 0099FF. Copying it down changes preset 2, and the note using it
        ' is redrawn with the same colour.
        UiTest.Raise(frm.tbarRed, "OnScroll", EventArgs.Empty)
        frm.btnPISetToDefOutline.PerformClick()
        frm.btnPISetToDef.PerformClick()
        Assert.That(Hex(frm.pbxPIDefOutline2.BackColor) & Hex(note.pbxPILeft.BackColor), [Is].EqualTo("0099FF0099FF"))
        ' Child 8's Value attribute holds outline preset 2.
        Assert.That(m_frmBase.xmlDocPostitColor.DocumentElement.ChildNodes(8).Attributes("Value").Value, [Is].EqualTo("0099FF"))
        frm.btnClearOutline.PerformClick()
        Assert.That(Hex(frm.pbxPostitOutline.BackColor), [Is].EqualTo("FFFFFF"))

        ' Restoring defaults resets both the presets and the note: outline preset 2 returns to
        ' 3399FF and body preset 1 to FDFDC4, in the document and in the label alike.
        frm.btnPIColorInit.PerformClick()
        Assert.That(Hex(frm.pbxPIDefOutline2.BackColor) & Hex(note.pbxPILeft.BackColor), [Is].EqualTo("3399FF3399FF"))
        Dim xmlRoot As XmlNode = m_frmBase.xmlDocPostitColor.DocumentElement
        Assert.That(xmlRoot.ChildNodes(8).Attributes("Value").Value & xmlRoot.ChildNodes(1).Attributes("Body").Value, [Is].EqualTo("3399FFFDFDC4"))
        Assert.That(Hex(frm.lblPIDefBody1.BackColor), [Is].EqualTo("FDFDC4"))
    End Sub

    <Test>
    Public Sub Spoit_OkPutsScreenColourInCheckedArea_CancelChangesNothing()
        Dim frm As frmRundam = m_frmBase.frmRundam
        ' The square spans 800–900 by 600–700, and (10, 200, 30) is 0AC81E in hex.
        ShowColour(New Rectangle(800, 600, 100, 100), Color.FromArgb(10, 200, 30))
        ' Drags from inside the picker's spoit box to screen point 850,650, the centre of that
        ' square.
        Dim pick As Action(Of frmColorPicker) = Sub(frmPicker) UiTest.MouseDrag(frmPicker.pbxSpoit.PointToScreen(New Point(16, 16)), New Point(850, 650))

        UiTest.WhenShown(Of frmColorPicker)(Sub() m_frmBase.frmIcon.tsmiIconSpoit.PerformClick(), _
                                            Sub(frmPicker)
                                                pick(frmPicker)
                                                Assert.That(frmPicker.txbColorHex.Text, [Is].EqualTo("0AC81E"))
                                                frmPicker.btnCancel.PerformClick()
                                            End Sub)
        ' Cancel leaves the body at its default FDFDC4.
        Assert.That(Hex(frm.pbxPostitBody.BackColor), [Is].EqualTo("FDFDC4"))

        frm.ckbxPostitCtrlbar.Checked = True
        UiTest.WhenShown(Of frmColorPicker)(Sub() frm.btnSpoit.PerformClick(), _
                                            Sub(frmPicker)
                                                pick(frmPicker)
                                                frmPicker.btnOK.PerformClick()
                                            End Sub)
        ' OK writes the picked colour only into the checked control-bar area, leaving the body at
        ' FDFDC4. Green 200 = C8.
        Assert.That(Hex(frm.pbxPostitHeader.BackColor) & Hex(frm.pbxPostitBody.BackColor), [Is].EqualTo("0AC81EFDFDC4"))
        Assert.That(frm.tbarGreen.Value, [Is].EqualTo(200))
        Assert.That(frm.txbRGB.Text, [Is].EqualTo("0AC81E"))
    End Sub

    <Test>
    Public Sub Camera_ShutterMakesImageNoteOfScreenUnderArea_SavedWithNotes_ClosesAtStandard()
        m_frmBase.frmRundam.btnCamera.PerformClick()
        UiTest.Pump(300)
        Dim frmCam As frmCamera = OpenForm(Of frmCamera)()
        ' Lays the colour form exactly over the capture area's screen rectangle.
        ShowColour(frmCam.pbxCaptureArea.RectangleToScreen(frmCam.pbxCaptureArea.ClientRectangle), Color.FromArgb(10, 200, 30))
        frmCam.BringToFront()
        UiTest.Pump(300)

        frmCam.btnShutter.PerformClick()
        UiTest.Pump(200)
        ' The shutter closes the camera and creates exactly one image note.
        Assert.That(frmCam.IsDisposed, [Is].True)
        Assert.That(m_frmBase.listFrmPostit.Count, [Is].EqualTo(1))
        Dim bmp As Bitmap = CType(m_frmBase.listFrmPostit(0).pbxPicture.Image, Bitmap)
        Assert.That(bmp.Size, [Is].EqualTo(frmCam.pbxCaptureArea.Size))
        ' Integer division picks the centre pixel, away from any edge.
        Assert.That(Hex(bmp.GetPixel(bmp.Width \ 2, bmp.Height \ 2)), [Is].EqualTo("0AC81E"))

        RestartRundam()
        ' After the restart the note file records the note with Type "1", and the image is
        ' reloaded with the same centre pixel.
        Assert.That(CType(LoadNoteFile().DocumentElement.FirstChild, XmlElement).GetAttribute("Type"), [Is].EqualTo("1"))
        bmp = CType(m_frmBase.listFrmPostit(0).pbxPicture.Image, Bitmap)
        Assert.That(Hex(bmp.GetPixel(bmp.Width \ 2, bmp.Height \ 2)), [Is].EqualTo("0AC81E"))
    End Sub

    <Test>
    Public Sub Camera_SizeBoxesShrinkAndRestoreArea_RefuseBadSizes_NoClipboardImageMessage()
        m_frmBase.frmIcon.tsmiIconCamera.PerformClick()
        UiTest.Pump(300)
        Dim frmCam As frmCamera = OpenForm(Of frmCamera)()
        Dim sizeFull As Size = frmCam.pbxCaptureArea.Size
        Dim e As New KeyPressEventArgs("a"c)
        UiTest.Raise(frmCam.rtxbWidth, "OnKeyPress", e)
        ' A letter key press is marked Handled, so only digits reach the box.
        Assert.That(e.Handled, [Is].True)

        frmCam.rtxbWidth.Text = "0"
        UiTest.Answer(Sub() frmCam.btnChangeArea.PerformClick())
        frmCam.rtxbWidth.Text = ""
        UiTest.Answer(Sub() frmCam.btnChangeArea.PerformClick())
        frmCam.rtxbWidth.Text = CStr(sizeFull.Width + 1)
        UiTest.Answer(Sub() frmCam.btnChangeArea.PerformClick())
        ' 0 and an empty box give the same message. A width one larger than the current area is
        ' refused with a different message. In each case the box returns to the full width and the
        ' area keeps its size.
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"1以上の値を入力します。", "1以上の値を入力します。", "現在のキャプチャエリア以上の値は設定できません。画面リサイズを使用します。"}))
        Assert.That(frmCam.rtxbWidth.Text, [Is].EqualTo(CStr(sizeFull.Width)))
        Assert.That(frmCam.pbxCaptureArea.Size, [Is].EqualTo(sizeFull))

        frmCam.rtxbWidth.Text = "100"
        frmCam.rtxbHeight.Text = "80"
        frmCam.btnChangeArea.PerformClick()
        Assert.That(frmCam.pbxCaptureArea.Size, [Is].EqualTo(New Size(100, 80)))
        frmCam.btnResume.PerformClick()
        ' Resume restores the area to the full client width between Panel1's bottom and Panel2's
        ' top, and the height box follows it.
        Assert.That(frmCam.pbxCaptureArea.Bounds, [Is].EqualTo(Rectangle.FromLTRB(0, frmCam.Panel1.Bottom, frmCam.ClientSize.Width, frmCam.Panel2.Top)))
        Assert.That(frmCam.rtxbHeight.Text, [Is].EqualTo(CStr(frmCam.pbxCaptureArea.Height)))

        ' Messages are cleared so only the clipboard refusal is compared.
        UiTest.Messages.Clear()
        Clipboard.Clear()
        UiTest.Answer(Sub() frmCam.btnClipToPI.PerformClick())
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"クリップボードに画像がありません。"}))
        Assert.That(m_frmBase.listFrmPostit.Count, [Is].EqualTo(0))
        frmCam.btnCancel.PerformClick()
        Assert.That(frmCam.IsDisposed, [Is].True)
    End Sub

    <Test>
    Public Sub HideAll_SavesAndClosesNotes_ShowsThemAgain_IconAndHotkeyToggle()
        Dim frm As frmRundam = m_frmBase.frmRundam
        Dim note As frmPostit = NewNote()
        note.rtbText.Text = "メモ"
        ' Hiding saves the open notes to the note file, closes them and disables the new-note
        ' controls.
        frm.ckbxHidePostit.Checked = True
        Assert.That(note.IsDisposed AndAlso m_frmBase.listFrmPostit.Count = 0, [Is].True)
        Assert.That(frm.btnNewPostit.Enabled OrElse frm.cmbxCategoryPostit.Enabled, [Is].False)
        Assert.That(CType(LoadNoteFile().DocumentElement.FirstChild, XmlElement).GetAttribute("Text"), [Is].EqualTo("メモ"))

        ' Unhiding reopens the notes from that file with their text.
        frm.ckbxHidePostit.Checked = False
        Assert.That(m_frmBase.listFrmPostit.Count, [Is].EqualTo(1))
        Assert.That(m_frmBase.listFrmPostit(0).rtbText.Text, [Is].EqualTo("メモ"))
        Assert.That(frm.btnNewPostit.Enabled AndAlso frm.cmbxCategoryPostit.Enabled, [Is].True)

        ' Double-clicking the icon, pressing Escape on the icon window, the menu item and the
        ' hotkey each toggle hiding. The hotkey after the menu item shows the notes again.
        UiTest.Raise(m_frmBase.frmIcon.pbxIcon, "OnDoubleClick", EventArgs.Empty)
        Assert.That(frm.ckbxHidePostit.Checked, [Is].True)
        UiTest.Raise(m_frmBase.frmIcon, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.That(frm.ckbxHidePostit.Checked, [Is].False)
        m_frmBase.frmIcon.tsmiIconHidePostitAll.PerformClick()
        Assert.That(m_frmBase.listFrmPostit.Count, [Is].EqualTo(0))
        SendHotKey()
        Assert.That(frm.ckbxHidePostit.Checked, [Is].False)
        Assert.That(m_frmBase.listFrmPostit.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub HotKey_WithNoNotesStored_ShowsSettingsWindow()
        Dim frm As frmRundam = m_frmBase.frmRundam
        ' OK hides the settings window. With no stored notes, the hotkey shows that window again
        ' instead of toggling notes.
        frm.btnOK.PerformClick()
        SendHotKey()
        Assert.That(frm.Visible, [Is].True)
        Assert.That(frm.ckbxHidePostit.Checked, [Is].False)
    End Sub

    <Test>
    Public Sub Tab2AndLauncher_FontHotkeyIcons_SavedOnExit_ShownAtNextStart_FontUsedByNewNotes()
        Dim frm As frmRundam = m_frmBase.frmRundam
        frm.TabControl1.SelectedTab = frm.TabPagePostit2
        Assert.That(frm.btnSelectGEditProgram.Enabled, [Is].False)
        Dim strOpenedWith As String = Nothing
        ' The font dialog is modal, so PerformClick blocks. A timer on the UI thread ticks inside
        ' the modal loop and operates the visible DialogForm through its private fields.
        Dim tmr As New Timer
        tmr.Interval = 200
        AddHandler tmr.Tick, Sub()
                                 For Each frmDialog As Form In UiTest.OpenForms()
                                     If frmDialog.GetType().Name <> "DialogForm" OrElse Not frmDialog.Visible Then Continue For
                                     ' Stopped first so later ticks do not act on the dialog
                                     ' again.
                                     tmr.Stop()
                                     Dim dlg As FontDialog = frmDialog.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frmDialog)
                                     strOpenedWith = dlg.Font.Name & " " & dlg.Font.Size
                                     Dim Field As Func(Of String, Object) = Function(s) GetType(FontDialog).GetField(s, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dlg)
                                     CType(Field("fontListBox"), ListBox).SelectedItem = "DejaVu Serif"
                                     CType(Field("fontsizeListBox"), ListBox).SelectedItem = "14"
                                     CType(Field("okButton"), Button).PerformClick()
                                 Next
                             End Sub
        tmr.Start()
        frm.btnSelectFont.PerformClick()
        tmr.Dispose()
        ' The dialog must open at the settings window's font name, at size 10.
        Assert.That(strOpenedWith, [Is].EqualTo(frm.Font.Name & " 10"))
        Assert.That(frm.txbPIFont.Text & " " & frm.txbPIFontSize.Text, [Is].EqualTo("DejaVu Serif 14"))

        frm.cmbxHotKey.SelectedItem = "Q"c
        frm.ckbxCalc.Checked = True
        frm.ckbxPaint.Checked = True
        ' The font, hotkey Q and launcher choices must survive exit and start. The new note below
        ' uses the saved font.
        RestartRundam()
        frm = m_frmBase.frmRundam
        Assert.That(frm.txbPIFont.Text & " " & frm.txbPIFontSize.Text, [Is].EqualTo("DejaVu Serif 14"))
        Assert.That(frm.cmbxHotKey.Text, [Is].EqualTo("Q"))
        Assert.That(New Boolean() {frm.ckbxNotePad.Checked, frm.ckbxCalc.Checked, frm.ckbxDos.Checked, frm.ckbxPaint.Checked}, [Is].EqualTo(New Boolean() {False, True, False, True}))
        Dim fontNote As Font = NewNote().rtbText.Font
        Assert.That(fontNote.Name & " " & fontNote.Size, [Is].EqualTo("DejaVu Serif 14"))
    End Sub

    <Test>
    Public Sub Calo_StartsFromRundamFolderWithoutArguments_OkHidesSettings()
        Dim frm As frmRundam = m_frmBase.frmRundam
        ' The expected path is Calo.exe beside the Rundam assembly.
        Dim strCalo As String = Path.Combine(Path.GetDirectoryName(GetType(frmRundam).Assembly.Location), "Calo.exe")
        frm.TabControl1.SelectedTab = frm.TabPageLauncher
        Dim astrArgs() As String = CaloStartedBy(Sub() frm.btnLaunchCalo.PerformClick())
        ' The exe path being the last argument shows Calo is started without extra arguments, both
        ' from the launcher tab and from the icon menu.
        Assert.That(astrArgs(astrArgs.Length - 1), [Is].EqualTo(strCalo))
        astrArgs = CaloStartedBy(Sub() m_frmBase.frmIcon.tsmiIconCalo.PerformClick())
        Assert.That(astrArgs(astrArgs.Length - 1), [Is].EqualTo(strCalo))

        frm.btnOK.PerformClick()
        ' OK hides the settings window while the main form stays alive.
        Assert.That(frm.Visible, [Is].False)
        Assert.That(m_frmBase.IsDisposed, [Is].False)
    End Sub
End Class
