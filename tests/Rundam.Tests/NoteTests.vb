''' <summary>
''' The note jobs, from Rundam's start, on notes the program itself makes.
''' </summary>
<TestFixture>
Public Class NoteTests
    Inherits RundamTestBase

    ''' <summary>
    ''' Each test gets a fresh temporary folder from SetUpFolder, so files made by one test never
    ''' share paths with another's.
    ''' </summary>
    Private m_strDir As String

    <SetUp>
    Public Sub SetUpFolder()
        m_strDir = UiTest.NewTempFolder()
    End Sub

    ''' <summary>
    ''' Writes a 40x30 PNG filled with red into the test folder and returns its path; the image
    ''' tests check for exactly that 40x30 size after a drop and again after a restart.
    ''' </summary>
    Private Function NewImage(ByVal strName As String) As String
        Dim strPath As String = Path.Combine(m_strDir, strName)
        ' The Using block closes the stream before the path is returned, so the file is complete
        ' before it is dropped on a note.
        Using bmp As New Bitmap(40, 30), fs As New FileStream(strPath, FileMode.Create)
            Graphics.FromImage(bmp).Clear(Color.Red)
            bmp.Save(fs, Imaging.ImageFormat.Png)
        End Using
        Return strPath
    End Function

    ''' <summary>
    ''' Wraps paths as a FileDrop data object, the format a file-manager drop carries; the order of
    ''' astrPaths is the order the launcher tests expect the items to appear in.
    ''' </summary>
    Private Shared Function Files(ByVal ParamArray astrPaths() As String) As DataObject
        Return New DataObject(DataFormats.FileDrop, astrPaths)
    End Function

    ''' <summary>
    ''' The note's buttons are picture boxes with no PerformClick, so the protected OnClick is
    ''' raised through UiTest.Raise instead.
    ''' </summary>
    Private Shared Sub Click(ByVal ctl As Control)
        UiTest.Raise(ctl, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' One click and zero wheel delta; x and y are client coordinates of whichever control the
    ''' event is raised on.
    ''' </summary>
    Private Shared Function Mouse(ByVal btn As MouseButtons, ByVal x As Integer, ByVal y As Integer) As MouseEventArgs
        Return New MouseEventArgs(btn, 1, x, y, 0)
    End Function

    ''' <summary>
    ''' Compares ARGB integers, not Color values, because Color equality also compares name and
    ''' known-colour state, so a named colour and an equal FromArgb colour would differ.
    ''' </summary>
    Private Shared Sub AssertColour(ByVal colorActual As Color, ByVal colorExpected As Color)
        Assert.That(colorActual.ToArgb(), [Is].EqualTo(colorExpected.ToArgb()))
    End Sub

    ''' <summary>
    ''' Joins the item texts in display order with commas, for example "C,A,B,D", so one assertion
    ''' checks both membership and order.
    ''' </summary>
    Private Shared Function Names(ByVal lv As ListView) As String
        Dim lst As New List(Of String)
        For Each lvItem As ListViewItem In lv.Items
            lst.Add(lvItem.Text)
        Next
        Return String.Join(",", lst.ToArray())
    End Function

    ''' <summary>
    ''' Clears the selection first so that exactly one item is selected, because rename, delete and
    ''' property commands act on the selection.
    ''' </summary>
    Private Shared Sub SelectOnly(ByVal lv As ListView, ByVal nIndex As Integer)
        lv.SelectedItems.Clear()
        lv.Items(nIndex).Selected = True
    End Sub

    ''' <summary>
    ''' Finds a note form by GUID in the current list, or returns Nothing. The tests fetch notes
    ''' again this way after RestartRundam instead of reusing earlier references.
    ''' </summary>
    Private Function Note(ByVal strGuid As String) As frmPostit
        For Each frm As frmPostit In m_frmBase.listFrmPostit
            If frm.GUID = strGuid Then Return frm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Selects the Postit element under the DOC root whose GUID attribute matches, reading the
    ''' saved file rather than memory; it returns Nothing when no element matches, which the delete
    ''' test relies on.
    ''' </summary>
    Private Function SavedNote(ByVal strGuid As String) As XmlElement
        Return CType(LoadNoteFile().SelectSingleNode("/DOC/Postit[@GUID='" & strGuid & "']"), XmlElement)
    End Function

    ''' <summary>
    ''' The child elements of a saved note are its launcher items; their Name attributes are joined
    ''' in file order, for comparison with Names.
    ''' </summary>
    Private Function SavedItems(ByVal strGuid As String) As String
        Dim lst As New List(Of String)
        For Each xmlElm As XmlElement In SavedNote(strGuid).ChildNodes
            lst.Add(xmlElm.GetAttribute("Name"))
        Next
        Return String.Join(",", lst.ToArray())
    End Function

    ''' <summary>
    ''' An image note keeps its picture in the img folder under AppFolder, named by the note's GUID
    ''' with a .gif extension.
    ''' </summary>
    Private Function ImageFile(ByVal frm As frmPostit) As String
        Return Path.Combine(AppFolder, "img", frm.GUID & ".gif")
    End Function

    ''' <summary>
    ''' Centre of the item's bounds in list-view client coordinates, using integer division; bounds
    ''' at (10, 20) sized 60x40 give (40, 40).
    ''' </summary>
    Private Shared Function ItemPoint(ByVal lv As ListView, ByVal nIndex As Integer) As Point
        Dim rect As Rectangle = lv.Items(nIndex).Bounds
        Return New Point(rect.X + rect.Width \ 2, rect.Y + rect.Height \ 2)
    End Function

    ''' <summary>A note in launcher mode, made larger so its list has empty space.</summary>
    Private Function NewLauncherNote() As frmPostit
        ' From text mode, the first mode click gives image mode (as the image test asserts) and
        ' the second gives launcher mode; the larger size keeps drop points such as (200, 200)
        ' clear of items, and Pump lets layout finish before item bounds are read.
        Dim frm As frmPostit = NewNote()
        Click(frm.pbxModeText)
        Click(frm.pbxModePicture)
        frm.Size = New Size(420, 300)
        UiTest.Pump(100)
        Return frm
    End Function

    ''' <summary>A right click on the text, as the menu opens, then the menu closed again.</summary>
    Private Shared Sub OpenMenu(ByVal frm As frmPostit)
        ' The press and release at (10, 10) let the menu's opening code set each item's Enabled
        ' state. Closing the menu afterwards keeps it from staying open, while those states remain
        ' for the assertions.
        UiTest.Raise(frm.rtbText, "OnMouseDown", Mouse(MouseButtons.Right, 10, 10))
        UiTest.Raise(frm.rtbText, "OnMouseUp", Mouse(MouseButtons.Right, 10, 10))
        frm.cmsOperation.Close()
    End Sub

    ''' <summary>Runs action and answers the file dialog that it opens (Mono's DialogForm) with strFile.</summary>
    Private Shared Sub SaveAs(ByVal action As Action, ByVal strFile As String)
        ' The dialog's fields are private, so they are reached by reflection on instance
        ' non-public members.
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' The timer ticks on the UI thread, so it still fires while action() is blocked in the
        ' modal dialog's own message loop.
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
            For Each frm As Form In UiTest.OpenForms()
                If frm.GetType().Name <> "DialogForm" OrElse Not frm.Visible Then Continue For
                ' Stopped before filling in the dialog, so no second tick acts on a dialog that is
                ' already closing.
                tmr.Stop()
                ' The dialog form's owner field holds the FileDialog. The private combo box gets
                ' the file name and the open/save button is clicked, as a user would do.
                Dim dlg As Object = frm.GetType().GetField("owner", flags).GetValue(frm)
                CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = strFile
                CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dlg), Button).PerformClick()
            Next
        End Sub
        tmr.Start()
        action()
        ' The timer is disposed only after action returns, which happens once the dialog has
        ' closed.
        tmr.Dispose()
    End Sub

    <Test>
    Public Sub NewNote_FromSettingsIconAndNote_TakesColoursAndPlace_AndStopsAtTheLimit()
        Dim frmRundam As frmRundam = m_frmBase.frmRundam
        ' New notes made from the settings window take these three colours: header for the form,
        ' body for text and launcher, and font colour for text.
        frmRundam.pbxPostitHeader.BackColor = Color.FromArgb(10, 20, 30)
        frmRundam.pbxPostitBody.BackColor = Color.FromArgb(40, 50, 60)
        frmRundam.ckbxPostitFontColor.ForeColor = Color.FromArgb(70, 80, 90)
        frmRundam.btnNewPostit.PerformClick()
        Dim frmA As frmPostit = m_frmBase.listFrmPostit(0)
        AssertColour(frmA.BackColor, Color.FromArgb(10, 20, 30))
        AssertColour(frmA.rtbText.BackColor, Color.FromArgb(40, 50, 60))
        AssertColour(frmA.rtbText.ForeColor, Color.FromArgb(70, 80, 90))
        AssertColour(frmA.lvLauncher.BackColor, Color.FromArgb(40, 50, 60))
        ' The first note is centred on (512, 384); a 200x150 note would land at (412, 309).
        Assert.That(frmA.Location, [Is].EqualTo(New Point(512 - frmA.Width \ 2, 384 - frmA.Height \ 2)))

        ' The icon menu's new note lands on the same spot and takes the same header colour as the
        ' first note.
        m_frmBase.frmIcon.tsmiMakeNewPostit.PerformClick()
        Assert.That(m_frmBase.listFrmPostit(1).Location, [Is].EqualTo(frmA.Location))
        AssertColour(m_frmBase.listFrmPostit(1).BackColor, frmA.BackColor)

        ' A note's own new-note button copies that note's colour (here preset 3) and outline; two
        ' outline clicks from 0 give type 2, and the new note sits 20 px to the right of its
        ' source, sharing its top.
        frmA.tsmiPIColor3.PerformClick()
        Click(frmA.pbxChangeOutline)
        Click(frmA.pbxChangeOutline)
        Click(frmA.pbxNewPostit)
        Dim frmB As frmPostit = m_frmBase.listFrmPostit(2)
        AssertColour(frmB.BackColor, frmRundam.pbxPIDefHead3.BackColor)
        AssertColour(frmB.rtbText.BackColor, frmRundam.lblPIDefBody3.BackColor)
        Assert.That(frmB.OutlienType, [Is].EqualTo(2))
        Assert.That(frmB.Location, [Is].EqualTo(New Point(frmA.Right + 20, frmA.Top)))

        ' With the source moved to Left 700, the new note is placed on the left instead: Left =
        ' 700 - 20 - width, so a 200 px note gets 480.
        frmA.Left = 700
        Click(frmA.pbxNewPostit)
        Assert.That(m_frmBase.listFrmPostit(3).Left, [Is].EqualTo(700 - 20 - m_frmBase.listFrmPostit(3).Width))

        ' This fifth note reaches the limit. The sixth attempt shows exactly one message, and both
        ' the form list and the XML keep five notes.
        frmRundam.btnNewPostit.PerformClick()
        UiTest.Answer(Sub() frmRundam.btnNewPostit.PerformClick())
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"このグレードで作成できる付箋枚数は5です。"}))
        Assert.That(m_frmBase.listFrmPostit.Count, [Is].EqualTo(5))
        Assert.That(m_frmBase.xmlDocPostit.DocumentElement.ChildNodes.Count, [Is].EqualTo(5))
    End Sub

    <Test>
    Public Sub TextMode_TypingDropMenuCopyPasteAndLink_AreSavedAndShownAtNextStart()
        Dim frm As frmPostit = NewNote()
        ' SelectedText inserts at the caret, which starts at 0 in a new note.
        frm.rtbText.SelectedText = "memo "
        Dim strFile As String = UiTest.NewFile(m_strDir, "a.txt")
        UiTest.DropOn(frm.rtbText, Files(strFile, m_strDir), New Point(10, 10))
        frm.rtbText.Select(frm.rtbText.TextLength, 0)
        frm.tsmiPIFilePrefixInsert.PerformClick()
        frm.tsmiHttpPrefixInsert.PerformClick()
        Assert.That(frm.rtbText.Lines, [Is].EqualTo(New String() {"memo file://" & strFile, "file://" & m_strDir, "file://http://"}))

        ' Copy puts the selected "memo" on the clipboard; paste over the same four characters
        ' replaces them with the clipboard's "note".
        frm.rtbText.Select(0, 4)
        frm.tsmiPICopy.PerformClick()
        Assert.That(Clipboard.GetText(), [Is].EqualTo("memo"))
        Clipboard.SetText("note")
        frm.rtbText.Select(0, 4)
        frm.tsmiPIPaste.PerformClick()
        Assert.That(frm.rtbText.Lines(0), [Is].EqualTo("note file://" & strFile))

        ' A loopback URL is put at the front so the click opens no outside site; Pump gives the
        ' rich text box time to mark it as a link before its screen position is read.
        frm.rtbText.Text = "http://127.0.0.1:9/ " & frm.rtbText.Text
        UiTest.Pump(300)
        Dim ptLink As Point = frm.rtbText.PointToScreen(frm.rtbText.GetPositionFromCharIndex(5))
        ' A real mouse click just inside character 5, the inside of "http"; the only check is that
        ' this produces one message.
        UiTest.Answer(Sub() UiTest.XDoTool(String.Format("mousemove {0} {1} click 1", ptLink.X + 2, ptLink.Y + 4)))
        Assert.That(UiTest.Messages.Count, [Is].EqualTo(1))

        ' Text and GUID are kept before the restart, since after it the note is looked up by GUID.
        Dim strText As String = frm.rtbText.Text
        Dim strGuid As String = frm.GUID
        RestartRundam()
        Assert.That(Note(strGuid).rtbText.Text, [Is].EqualTo(strText))
    End Sub

    <Test>
    Public Sub ImageMode_DropCopySaveAsAndEdit_AndTheImageShowsAtNextStart()
        Dim frm As frmPostit = NewNote()
        ' One click on the mode button switches from text to image mode, shown by DisplayTop.
        Click(frm.pbxModeText)
        Assert.That(frm.DisplayTop, [Is].EqualTo(CInt(PostitType.POSTIT_IMAGE)))
        ' The drop loads the picture at its own size and writes the GUID-named image file at once,
        ' before any SavePostit call.
        UiTest.DropOn(frm.pbxPicture, Files(NewImage("a.png")), New Point(10, 10))
        Assert.That(frm.pbxPicture.Image.Size, [Is].EqualTo(New Size(40, 30)))
        Assert.That(File.Exists(ImageFile(frm)), [Is].True)

        ' A text file dropped on the picture is refused with one message, and nothing else is
        ' asserted about the picture.
        UiTest.Answer(Sub() UiTest.DropOn(frm.pbxPicture, Files(UiTest.NewFile(m_strDir, "b.txt")), New Point(10, 10)))
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"このデータは画像として扱えません。"}))

        ' Text is placed on the clipboard first, so ContainsImage becoming true proves that the
        ' copy replaced it.
        Clipboard.SetText("x")
        frm.tsmiPICopy.PerformClick()
        Assert.That(Clipboard.ContainsImage(), [Is].True)

        ' The extension typed into the save dialog decides the format written; each file is read
        ' back and its RawFormat GUID is compared with the expected ImageFormat, using the
        ' extension as the failure message.
        Dim formats As New Dictionary(Of String, Imaging.ImageFormat) From {{"gif", Imaging.ImageFormat.Gif}, {"jpg", Imaging.ImageFormat.Jpeg}, {"png", Imaging.ImageFormat.Png}, {"tif", Imaging.ImageFormat.Tiff}, {"bmp", Imaging.ImageFormat.Bmp}}
        For Each kv As KeyValuePair(Of String, Imaging.ImageFormat) In formats
            Dim strSaved As String = Path.Combine(m_strDir, "saved." & kv.Key)
            SaveAs(Sub() frm.tsmiImageSave.PerformClick(), strSaved)
            Using fs As New FileStream(strSaved, FileMode.Open), img As Image = Image.FromStream(fs)
                Assert.That(img.RawFormat.Guid, [Is].EqualTo(kv.Value.Guid), kv.Key)
            End Using
        Next

        UiTest.Answer(Sub() frm.tsmiImageEdit.PerformClick())
        ' Index 1, because the refusal message from the bad drop is still at index 0; Messages
        ' keeps growing across Answer calls within a test.
        Assert.That(UiTest.Messages(1), [Is].EqualTo("画像編集ソフトが設定されていません。"))

        Dim strGuid As String = frm.GUID
        RestartRundam()
        Assert.That(Note(strGuid).DisplayTop, [Is].EqualTo(CInt(PostitType.POSTIT_IMAGE)))
        Assert.That(Note(strGuid).pbxPicture.Image.Size, [Is].EqualTo(New Size(40, 30)))
    End Sub

    <Test>
    Public Sub Launcher_RegisterStartRenameDeleteAndView_AreSavedAndKeptAtNextStart()
        ' frmOther is a plain note, used at the end to show that the launcher view is kept per
        ' note.
        Dim frm As frmPostit = NewLauncherNote()
        Dim frmOther As frmPostit = NewNote()
        Dim strOut As String = Path.Combine(m_strDir, "out.txt")
        ' The recorder script writes its arguments to strOut; the expected "1 " plus a path reads
        ' as the argument count followed by the arguments.
        Dim strRecorder As String = UiTest.NewRecorder(m_strDir, strOut)
        Dim strFolder As String = Path.Combine(m_strDir, "folder")
        Directory.CreateDirectory(strFolder)
        ' Six paths dropped on empty space: the first five are registered in drop order and the
        ' sixth gives the limit message. Names carry no directory, and the folder counts as an
        ' item.
        UiTest.Answer(Sub() UiTest.DropOn(frm.lvLauncher, Files(strRecorder, UiTest.NewFile(m_strDir, "a"), strFolder, UiTest.NewFile(m_strDir, "b"), UiTest.NewFile(m_strDir, "c"), UiTest.NewFile(m_strDir, "d")), New Point(200, 200)))
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"このグレードで登録できるアイコン数は5までです。"}))
        Assert.That(Names(frm.lvLauncher), [Is].EqualTo("recorder.sh,a,folder,b,c"))
        ' The saved file already holds the items without any SavePostit call, so registering
        ' writes the note file itself.
        Assert.That(SavedItems(frm.GUID), [Is].EqualTo("recorder.sh,a,folder,b,c"))

        Dim strDropped As String = UiTest.NewFile(m_strDir, "x y.txt")
        ' A file dropped onto an existing item starts that item with the file as its argument
        ' instead of registering it; the path containing a space arrives as one argument.
        UiTest.DropOn(frm.lvLauncher, Files(strDropped), ItemPoint(frm.lvLauncher, 0))
        Assert.That(UiTest.WaitForText(strOut), [Is].EqualTo("1 " & strDropped))
        ' The output is removed, so that the next file proves the double-click started the
        ' recorder again.
        File.Delete(strOut)
        frm.lvLauncher.Items(0).Selected = True
        UiTest.Raise(frm.lvLauncher, "OnDoubleClick", EventArgs.Empty)
        UiTest.WaitForText(strOut)
        Assert.That(File.Exists(strOut), [Is].True)

        SelectOnly(frm.lvLauncher, 1)
        ' Item 1 is renamed through the label-edit event and item 2 through the property dialog;
        ' both names must survive the restart.
        UiTest.Raise(frm.lvLauncher, "OnAfterLabelEdit", New LabelEditEventArgs(1, "A"))
        SelectOnly(frm.lvLauncher, 2)
        UiTest.WhenShown(Of frmLauncherProperty)(Sub() frm.tsmiLauncherProperty.PerformClick(), Sub(dlg)
            dlg.txbName.Text = "Folder"
            dlg.btnOK.PerformClick()
        End Sub)
        Assert.That(frm.lvLauncher.Items(2).Text, [Is].EqualTo("Folder"))
        SelectOnly(frm.lvLauncher, 3)
        ' The Delete key removes item 3, then the menu command removes the item that moved into
        ' index 3, leaving 3 of 5.
        UiTest.Raise(frm.lvLauncher, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        frm.lvLauncher.Items(3).Selected = True
        frm.tsmiLauncherDelete.PerformClick()
        Assert.That(frm.lvLauncher.Items.Count, [Is].EqualTo(3))

        frm.tsmiLauncherStyleITile.PerformClick()
        ' The standard entries are ticked in settings, but after tsmiRegitsInitIcon the count is
        ' still expected to be 3.
        For Each ckbx As CheckBox In New CheckBox() {m_frmBase.frmRundam.ckbxNotePad, m_frmBase.frmRundam.ckbxCalc, m_frmBase.frmRundam.ckbxPaint, m_frmBase.frmRundam.ckbxDos}
            ckbx.Checked = True
        Next
        frm.tsmiRegitsInitIcon.PerformClick()
        Assert.That(frm.lvLauncher.Items.Count, [Is].EqualTo(3))

        Dim strGuid As String = frm.GUID
        Dim strOther As String = frmOther.GUID
        RestartRundam()
        ' After the restart, names, order and Tile view are kept for this note, while the other
        ' note still has LargeIcon.
        Assert.That(SavedItems(strGuid), [Is].EqualTo("recorder.sh,A,Folder"))
        Assert.That(Names(Note(strGuid).lvLauncher), [Is].EqualTo("recorder.sh,A,Folder"))
        Assert.That(Note(strGuid).lvLauncher.View, [Is].EqualTo(View.Tile))
        Assert.That(Note(strOther).lvLauncher.View, [Is].EqualTo(View.LargeIcon))
    End Sub

    <Test>
    Public Sub Launcher_CtrlDragReordersListAndFile_AndDragOutInTileViewRemovesLostItems()
        ' The settings window is hidden because the drag below uses real screen positions.
        m_frmBase.frmRundam.Hide()
        Dim frm As frmPostit = NewLauncherNote()
        frm.Location = New Point(50, 50)
        Dim strLost As String = UiTest.NewFile(m_strDir, "C")
        UiTest.DropOn(frm.lvLauncher, Files(UiTest.NewFile(m_strDir, "A"), UiTest.NewFile(m_strDir, "B"), strLost, UiTest.NewFile(m_strDir, "D")), New Point(200, 200))
        frm.lvLauncher.Items(0).Selected = True
        frm.lvLauncher.Items(1).Selected = True
        ' Dropping the list's own selected items (A, B) on item D moves them in front of D:
        ' A,B,C,D becomes C,A,B,D, and SavePostit writes that order.
        UiTest.DropOn(frm.lvLauncher, New DataObject(frm.lvLauncher.SelectedItems), ItemPoint(frm.lvLauncher, 3))
        Assert.That(Names(frm.lvLauncher), [Is].EqualTo("C,A,B,D"))
        m_frmBase.SavePostit()
        Assert.That(SavedItems(frm.GUID), [Is].EqualTo("C,A,B,D"))

        frm.tsmiLauncherStyleITile.PerformClick()
        UiTest.Pump(200)
        ' C's file is deleted. Dragging D out of the window to screen point (900, 700) leaves D in
        ' place but removes the lost C, from the list and from xmlElm.
        File.Delete(strLost)
        SelectOnly(frm.lvLauncher, 3)
        UiTest.MouseDrag(frm.lvLauncher.PointToScreen(ItemPoint(frm.lvLauncher, 3)), New Point(900, 700))
        Assert.That(Names(frm.lvLauncher), [Is].EqualTo("A,B,D"))
        Assert.That(frm.xmlElm.ChildNodes.Count, [Is].EqualTo(3))
    End Sub

    <Test>
    Public Sub RestoredNotes_TakeTheRealKeyboardWhereClicked_TextThenCtrlDragInASecondNote()
        ' Only GUIDs are kept, since the forms are looked up again after restarting.
        Dim strText As String = NewNote().GUID
        Dim frmList As frmPostit = NewLauncherNote()
        UiTest.DropOn(frmList.lvLauncher, Files(UiTest.NewFile(m_strDir, "A"), UiTest.NewFile(m_strDir, "B")), New Point(200, 200))
        Dim strList As String = frmList.GUID
        RestartRundam()
        ' The two notes are moved apart so that screen points computed from one cannot land on the
        ' other.
        Note(strText).Location = New Point(600, 100)
        frmList = Note(strList)
        frmList.Location = New Point(50, 300)
        UiTest.Pump(300)

        Dim ptText As Point = Note(strText).rtbText.PointToScreen(New Point(20, 20))
        ' Real input: a click in the restored text box, then typed keys must reach it.
        UiTest.XDoTool(String.Format("mousemove {0} {1} click 1 sleep 0.3 type hello", ptText.X, ptText.Y))
        Dim ptEmpty As Point = frmList.lvLauncher.PointToScreen(New Point(300, 200))
        Dim ptA As Point = frmList.lvLauncher.PointToScreen(ItemPoint(frmList.lvLauncher, 0))
        Dim ptB As Point = frmList.lvLauncher.PointToScreen(ItemPoint(frmList.lvLauncher, 1))
        ' Click empty list space to focus, hold Ctrl, press on B, move in small steps near B, then
        ' onto A and release; the stepped moves give the drag several mouse events, and the result
        ' must be B before A.
        UiTest.XDoTool(String.Format("mousemove {0} {1} click 1 sleep 0.3 keydown ctrl sleep 0.3 mousemove {2} {3} mousedown 1 sleep 0.2 mousemove {4} {5} sleep 0.2 mousemove {6} {7} sleep 0.2 mousemove {8} {9} sleep 0.3 mousemove {10} {11} sleep 0.3 mouseup 1 sleep 0.3 keyup ctrl", _
                                     ptEmpty.X, ptEmpty.Y, ptB.X, ptB.Y, ptB.X + 6, ptB.Y + 7, ptB.X - 8, ptB.Y + 2, ptA.X + 2, ptA.Y, ptA.X, ptA.Y))
        Assert.That(Names(frmList.lvLauncher), [Is].EqualTo("B,A"))

        ' A second restart proves that both the typed text and the new order were written to the
        ' file.
        RestartRundam()
        Assert.That(Note(strText).rtbText.Text, [Is].EqualTo("hello"))
        Assert.That(SavedItems(strList), [Is].EqualTo("B,A"))
    End Sub

    <Test>
    Public Sub LaunchCalo_SavesStartsCaloWithNoteFileAndGuid_AndOnExitRemovesLostItems()
        Dim frm As frmPostit = NewLauncherNote()
        Dim strLost As String = UiTest.NewFile(m_strDir, "b")
        UiTest.DropOn(frm.lvLauncher, Files(UiTest.NewFile(m_strDir, "a"), strLost), New Point(200, 200))
        File.Delete(strLost)
        frm.rtbText.Text = "before Calo"
        ' The click saves first: the note's text is in the file right after it, before Calo is
        ' looked for.
        frm.tsmiLaunchCalo.PerformClick()
        Assert.That(SavedNote(frm.GUID).GetAttribute("Text"), [Is].EqualTo("before Calo"))

        ' The started Calo is found by the note's GUID on its command line.
        Dim nPid As Integer = 0
        ' strCmd keeps the whole command line of the matched process for the path assertions.
        Dim strCmd As String = ""
        ' Up to 50 scans about 100 ms apart. Each /proc cmdline separates arguments with NUL
        ' characters, which are turned into spaces so Contains can match.
        For i As Integer = 1 To 50
            For Each p As Process In Process.GetProcesses()
                Dim strFile As String = "/proc/" & p.Id & "/cmdline"
                Dim str As String = If(File.Exists(strFile), File.ReadAllText(strFile).Replace(ControlChars.NullChar, " "), "")
                If str.Contains(frm.GUID) Then nPid = p.Id : strCmd = str
            Next
            If nPid <> 0 Then Exit For
            UiTest.Pump(100)
        Next
        ' The Finally block kills the found process even when an assertion fails; nPid 0 means
        ' nothing was found and nothing is killed.
        Try
            Assert.That(strCmd, [Does].Contain(Path.Combine(Path.GetDirectoryName(GetType(frmPostit).Assembly.Location), "Calo.exe")))
            Assert.That(strCmd, [Does].Contain("Postit.xml"))
            ' After three seconds the process must still be running, so it did not exit at
            ' start-up.
            UiTest.Pump(3000)
            Assert.That(Process.GetProcessById(nPid).HasExited, [Is].False)
        Finally
            If nPid <> 0 Then Process.GetProcessById(nPid).Kill()
        End Try
        ' After Calo ends, the note drops the item whose file is gone, from the list and from the
        ' file; this polls for up to 50 rounds until one item remains.
        For i As Integer = 1 To 50
            If frm.lvLauncher.Items.Count = 1 Then Exit For
            UiTest.Pump(100)
        Next
        Assert.That(Names(frm.lvLauncher), [Is].EqualTo("a"))
        Assert.That(SavedItems(frm.GUID), [Is].EqualTo("a"))
    End Sub

    <Test>
    Public Sub Look_ColoursOutlineTransparencyCommandsMoveAndResize_AreKeptAtNextStart()
        Dim frmRundam As frmRundam = m_frmBase.frmRundam
        Dim frm As frmPostit = NewNote()
        Dim atsmi() As ToolStripMenuItem = {frm.tsmiPIColor1, frm.tsmiPIColor2, frm.tsmiPIColor3, frm.tsmiPIColor4, frm.tsmiPIColor5, frm.tsmiPIColor6}
        Dim apbxHead() As PictureBox = {frmRundam.pbxPIDefHead1, frmRundam.pbxPIDefHead2, frmRundam.pbxPIDefHead3, frmRundam.pbxPIDefHead4, frmRundam.pbxPIDefHead5, frmRundam.pbxPIDefHead6}
        Dim albBody() As Label = {frmRundam.lblPIDefBody1, frmRundam.lblPIDefBody2, frmRundam.lblPIDefBody3, frmRundam.lblPIDefBody4, frmRundam.lblPIDefBody5, frmRundam.lblPIDefBody6}
        ' Preset i sets the header to the settings head box i, all three body controls to label
        ' i's back colour, and the text colour to label i's fore colour.
        For i As Integer = 0 To 5
            atsmi(i).PerformClick()
            AssertColour(frm.BackColor, apbxHead(i).BackColor)
            For Each ctl As Control In New Control() {frm.rtbText, frm.pbxPicture, frm.lvLauncher}
                AssertColour(ctl.BackColor, albBody(i).BackColor)
            Next
            AssertColour(frm.rtbText.ForeColor, albBody(i).ForeColor)
        Next
        ' FromCustom copies the settings header colour into the note; ToCustom copies the note's
        ' colours (preset 4, index 3) back into the settings boxes.
        frmRundam.pbxPostitHeader.BackColor = Color.FromArgb(1, 2, 3)
        frm.tsmiPIColorFromCustom.PerformClick()
        AssertColour(frm.BackColor, Color.FromArgb(1, 2, 3))
        frm.tsmiPIColor4.PerformClick()
        frm.tsmiPIColorToCustom.PerformClick()
        AssertColour(frmRundam.pbxPostitHeader.BackColor, apbxHead(3).BackColor)
        AssertColour(frmRundam.pbxPostitBody.BackColor, albBody(3).BackColor)

        ' Outline clicks one to three show the border in the colour of settings outline box 1 to
        ' 3; the fourth returns to type 0 and hides it. The fifth sets type 1, which the restart
        ' check expects.
        For Each pbx As PictureBox In New PictureBox() {frmRundam.pbxPIDefOutline1, frmRundam.pbxPIDefOutline2, frmRundam.pbxPIDefOutline3}
            Click(frm.pbxChangeOutline)
            Assert.That(frm.pbxPITop.Visible, [Is].True)
            AssertColour(frm.pbxPIRight.BackColor, pbx.BackColor)
        Next
        Click(frm.pbxChangeOutline)
        Assert.That(frm.OutlienType, [Is].EqualTo(0))
        Assert.That(frm.pbxPITop.Visible, [Is].False)
        Click(frm.pbxChangeOutline)

        ' Transparency on sets TransparencyKey to the body colour, the second click turns it off,
        ' and the third turns it on again for the restart check.
        Click(frm.pbxTransparent)
        AssertColour(frm.TransparencyKey, frm.rtbText.BackColor)
        Click(frm.pbxTransparent)
        Assert.That(frm.Transparent, [Is].False)
        Click(frm.pbxTransparent)

        ' Double-clicking the form toggles the command buttons: the first shows them, the second
        ' hides them, and tsmiShowCmd shows them again.
        UiTest.Raise(frm, "OnDoubleClick", EventArgs.Empty)
        Assert.That(frm.pbxNewPostit.Visible, [Is].True)
        UiTest.Raise(frm, "OnDoubleClick", EventArgs.Empty)
        Assert.That(frm.pbxDelete.Visible, [Is].False)
        frm.tsmiShowCmd.PerformClick()
        Assert.That(frm.pbxChangeOutline.Visible, [Is].True)

        Dim pt As Point = frm.Location
        Dim sz As Size = frm.Size
        ' A press at (40, 10) and a move to (45, 12) move the form by the same (5, 2).
        UiTest.Raise(frm, "OnMouseDown", Mouse(MouseButtons.Left, 40, 10))
        UiTest.Raise(frm, "OnMouseMove", Mouse(MouseButtons.Left, 45, 12))
        Assert.That(frm.Location, [Is].EqualTo(pt + New Size(5, 2)))
        ' Each grip is dragged by (10, 20): the right grip adds 10 width, the bottom adds 20
        ' height and the corner adds both, for (20, 40) in total; the right grip then sits 5 px
        ' inside the new right edge.
        For Each pbx As PictureBox In New PictureBox() {frm.pbxPIRight, frm.pbxPIBottom, frm.pbxPIRightBottom}
            UiTest.Raise(pbx, "OnMouseDown", Mouse(MouseButtons.Left, 2, 2))
            UiTest.Raise(pbx, "OnMouseMove", Mouse(MouseButtons.Left, 12, 22))
            UiTest.Raise(pbx, "OnMouseUp", Mouse(MouseButtons.Left, 12, 22))
        Next
        Assert.That(frm.Size, [Is].EqualTo(sz + New Size(20, 40)))
        Assert.That(frm.pbxPIRight.Left, [Is].EqualTo(frm.Width - 5))

        Dim strGuid As String = frm.GUID
        Dim nHead As Integer = frm.BackColor.ToArgb()
        Dim nBody As Integer = frm.rtbText.BackColor.ToArgb()
        pt = frm.Location
        sz = frm.Size
        RestartRundam()
        frm = Note(strGuid)
        Assert.That(frm.BackColor.ToArgb(), [Is].EqualTo(nHead))
        Assert.That(frm.rtbText.BackColor.ToArgb(), [Is].EqualTo(nBody))
        Assert.That(frm.OutlienType, [Is].EqualTo(1))
        Assert.That(frm.Transparent, [Is].True)
        Assert.That(frm.Location, [Is].EqualTo(pt))
        Assert.That(frm.Size, [Is].EqualTo(sz))
    End Sub

    <Test>
    Public Sub Delete_YesRemovesNoteAndImageFromFileAndDisk_NoKeepsIt()
        Dim frmKeep As frmPostit = NewNote()
        Dim frm As frmPostit = NewNote()
        Click(frm.pbxModeText)
        UiTest.DropOn(frm.pbxPicture, Files(NewImage("a.png")), New Point(10, 10))
        ' Saving first puts this note's element in the file, so its absence later shows the delete
        ' removed it.
        m_frmBase.SavePostit()

        ' Answering No keeps the note visible. Yes disposes it, removes it from the list and
        ' deletes its image file, and the next save leaves no element for it.
        UiTest.Answer(Sub() Click(frm.pbxDelete), DialogResult.No)
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"この付箋を削除しますか？"}))
        Assert.That(frm.Visible, [Is].True)
        UiTest.Answer(Sub() Click(frm.pbxDelete), DialogResult.Yes)
        Assert.That(frm.IsDisposed, [Is].True)
        Assert.That(m_frmBase.listFrmPostit, [Is].EqualTo(New frmPostit() {frmKeep}))
        Assert.That(File.Exists(ImageFile(frm)), [Is].False)
        m_frmBase.SavePostit()
        Assert.That(SavedNote(frm.GUID), [Is].Null)
        Assert.That(SavedNote(frmKeep.GUID), [Is].Not.Null)
    End Sub

    <Test>
    Public Sub Categories_PropertiesAndTheThreeChoosers_ShowOnlyMatchingOrAlwaysNotes()
        Dim frmRundam As frmRundam = m_frmBase.frmRundam
        NewNote().rtbText.Text = "A"
        NewNote().rtbText.Text = "B"
        NewNote().rtbText.Text = "C"
        Dim astrGuid() As String = {m_frmBase.listFrmPostit(0).GUID, m_frmBase.listFrmPostit(1).GUID, m_frmBase.listFrmPostit(2).GUID}
        ' Opens note nNote's property dialog and sets category slot nAtr (1 to 5); each time it
        ' checks that the slot offers the same entries as the settings category list.
        Dim setCategory = Sub(nNote As Integer, nAtr As Integer, strValue As String)
            UiTest.WhenShown(Of frmPostitProperty)(Sub() Note(astrGuid(nNote)).tsmiProperty.PerformClick(), Sub(dlg)
                Dim cbx As ComboBox = {dlg.cbxCategory1, dlg.cbxCategory2, dlg.cbxCategory3, dlg.cbxCategory4, dlg.cbxCategory5}(nAtr - 1)
                Assert.That(cbx.Items, [Is].EqualTo(frmRundam.cmbxCategoryPostit.Items))
                cbx.Text = strValue
                dlg.btnOK.PerformClick()
            End Sub)
        End Sub
        setCategory(0, 1, "Work")
        ' A new category is appended after the empty and [Always] entries. Setting it filters
        ' nothing, so all three notes still show.
        Assert.That(frmRundam.cmbxCategoryPostit.Items, [Is].EqualTo(New String() {"", "[Always]", "Work"}))
        Assert.That(NoteTexts(), [Is].EqualTo("A,B,C"))
        setCategory(1, 3, "[Always]")
        setCategory(2, 5, "Home")

        ' C is moved before it is hidden; its Left of 33 is in the file after the filter change.
        Note(astrGuid(2)).Left = 33
        ' Work shows A (Work in slot 1) and B ([Always] in slot 3); C (Home) is hidden.
        frmRundam.cmbxCategoryPostit.SelectedItem = "Work"
        Assert.That(NoteTexts(), [Is].EqualTo("A,B"))
        Assert.That(SavedNote(astrGuid(2)).GetAttribute("Left"), [Is].EqualTo("33"))
        ' A new category name joins the settings list but leaves the selection and the filter
        ' unchanged.
        setCategory(0, 2, "Extra")
        Assert.That(frmRundam.cmbxCategoryPostit.Items, [Has].Member("Extra"))
        Assert.That(frmRundam.cmbxCategoryPostit.SelectedItem, [Is].EqualTo("Work"))
        Assert.That(NoteTexts(), [Is].EqualTo("A,B"))

        Dim frmA As frmPostit = Note(astrGuid(0))
        ' The menu is opened so its category submenu is filled; its first entry brings back all
        ' three notes.
        OpenMenu(frmA)
        frmA.tsmiSelectAttribute.DropDownItems(0).PerformClick()
        Assert.That(NoteTexts(), [Is].EqualTo("A,B,C"))

        Dim frmIcon As frmRundamIcon = m_frmBase.frmIcon
        ' From the tray icon's menu, Home shows C and the [Always] note B.
        UiTest.Raise(frmIcon.pbxIcon, "OnMouseDown", Mouse(MouseButtons.Right, 5, 5))
        UiTest.Raise(frmIcon.pbxIcon, "OnMouseUp", Mouse(MouseButtons.Right, 5, 5))
        frmIcon.cmsIcon.Close()
        For Each tsmi As ToolStripItem In frmIcon.tsmiSelectAttribute.DropDownItems
            If tsmi.Text = "Home" Then tsmi.PerformClick()
        Next
        Assert.That(NoteTexts(), [Is].EqualTo("B,C"))
    End Sub

    <Test>
    Public Sub CtrlQInNoteOrSettingsMenu_ShowsTheSettingsWindow()
        Dim frm As frmPostit = NewNote()
        Dim frmRundam As frmRundam = m_frmBase.frmRundam
        ' The settings window is hidden before each key, so each visible result comes from that
        ' control's Ctrl+Q; the control name labels any failure.
        For Each ctl As Control In New Control() {frm.rtbText, frm.lvLauncher, frm}
            frmRundam.Hide()
            UiTest.Raise(ctl, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.Q))
            Assert.That(frmRundam.Visible, [Is].True, ctl.Name)
        Next
        frmRundam.Hide()
        frm.tsmiSettings.PerformClick()
        Assert.That(frmRundam.Visible, [Is].True)
    End Sub

    <Test>
    Public Sub LauncherErrors_MissingPathIsIgnored_LostTargetShowsStartError_EmptyNameIsRefused()
        Dim frm As frmPostit = NewLauncherNote()
        ' A path that does not exist is skipped without adding an item.
        UiTest.DropOn(frm.lvLauncher, Files(Path.Combine(m_strDir, "none")), New Point(200, 200))
        Assert.That(frm.lvLauncher.Items.Count, [Is].EqualTo(0))
        Dim strLost As String = UiTest.NewFile(m_strDir, "a")
        UiTest.DropOn(frm.lvLauncher, Files(strLost), New Point(200, 200))
        File.Delete(strLost)
        frm.lvLauncher.Items(0).Selected = True
        ' Starting an item whose file was deleted gives one message.
        UiTest.Answer(Sub() UiTest.Raise(frm.lvLauncher, "OnDoubleClick", EventArgs.Empty))
        Assert.That(UiTest.Messages.Count, [Is].EqualTo(1))

        ' An empty new name cancels the edit, and the saved name stays "a".
        Dim e As New LabelEditEventArgs(0, "")
        UiTest.Raise(frm.lvLauncher, "OnAfterLabelEdit", e)
        Assert.That(e.CancelEdit, [Is].True)
        Assert.That(CType(frm.xmlElm.FirstChild, XmlElement).GetAttribute("Name"), [Is].EqualTo("a"))
    End Sub

    <Test>
    Public Sub Menu_OffersOnlyWhatModeAndTransparencyAllow_AndPropertiesCancelChangesNothing()
        Dim frm As frmPostit = NewNote()
        ' Text on the clipboard makes Paste available in text mode; Copy is off with nothing
        ' selected, and the launcher entries are off.
        Clipboard.SetText("x")
        OpenMenu(frm)
        Assert.That(frm.tsmiPICopy.Enabled, [Is].False)
        Assert.That(frm.tsmiPIPaste.Enabled, [Is].True)
        Assert.That(frm.tsmiLauncher.Enabled, [Is].False)
        Click(frm.pbxModeText)
        ' In image mode, paste, text insert and image edit are off.
        OpenMenu(frm)
        Assert.That(frm.tsmiPIPaste.Enabled, [Is].False)
        Assert.That(frm.tsmiPITextInsert.Enabled, [Is].False)
        Assert.That(frm.tsmiImageEdit.Enabled, [Is].False)
        ' While the note is transparent, preset colours and ToCustom are off; turning transparency
        ' off enables them again.
        Click(frm.pbxTransparent)
        OpenMenu(frm)
        Assert.That(frm.tsmiPIColor1.Enabled, [Is].False)
        Assert.That(frm.tsmiPIColorToCustom.Enabled, [Is].False)
        Click(frm.pbxTransparent)
        OpenMenu(frm)
        Assert.That(frm.tsmiPIColor1.Enabled, [Is].True)

        ' Cancel keeps the category out of the note (Atr1 stays empty) and leaves the note list as
        ' it was.
        UiTest.WhenShown(Of frmPostitProperty)(Sub() frm.tsmiProperty.PerformClick(), Sub(dlg)
            dlg.cbxCategory1.Text = "Work"
            dlg.btnCancel.PerformClick()
        End Sub)
        Assert.That(m_frmBase.listFrmPostit, [Is].EqualTo(New frmPostit() {frm}))
        Assert.That(frm.xmlElm.GetAttribute("Atr1"), [Is].Empty)
    End Sub
End Class
