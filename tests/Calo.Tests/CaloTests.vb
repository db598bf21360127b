''' <summary>
''' Started by the tests as "Calo.Tests.exe notes.xml GUID [lost-file]", so that frmCalo reads a
''' command line as it does when Rundam starts Calo.exe. Prints each item, then with a third
''' argument deletes that file (none for "-"), drags the first item out to DropPoint and prints
''' whether the list closed. Started as "Calo.Tests.exe target", it is another program under
''' DropPoint that takes file drops as copies (the only effect Mono offers between processes);
''' it prints "ready", then the paths dropped on it, and ends.
''' </summary>
Public Class CaloProbe
    ''' <summary>
    ''' Both the dragging probe and the target probe use this point, so the drag in one process ends
    ''' over the other process's form.
    ''' </summary>
    Public Shared ReadOnly DropPoint As New Point(900, 600)

    Public Shared Sub Main(ByVal args() As String)
        ' Any single argument selects target mode; the word "target" itself is not checked.
        If args.Length = 1 Then
            Dim frmTarget As New Form
            frmTarget.StartPosition = FormStartPosition.Manual
            ' The form covers 800-1000 across and 500-700 down, so DropPoint lands in its centre.
            frmTarget.Bounds = New Rectangle(DropPoint.X - 100, DropPoint.Y - 100, 200, 200)
            frmTarget.AllowDrop = True
            ' The test waits for this line before starting the drag, so the target is on screen
            ' when the drop arrives.
            AddHandler frmTarget.Shown, Sub() Console.WriteLine("ready")
            ' Offering Copy on entry makes the target accept the drop; without an effect the drop
            ' would be refused.
            AddHandler frmTarget.DragEnter, Sub(sender As Object, e As DragEventArgs) e.Effect = DragDropEffects.Copy
            AddHandler frmTarget.DragDrop, Sub(sender As Object, e As DragEventArgs)
                                               ' Paths are printed comma-joined after "dropped=",
                                               ' which the test compares with the one file it
                                               ' expects.
                                               Console.WriteLine("dropped=" & String.Join(",", CType(e.Data.GetData(DataFormats.FileDrop), String())))
                                               ' BeginInvoke closes the form after the drop handler
                                               ' returns, which ends Application.Run and so the
                                               ' process.
                                               frmTarget.BeginInvoke(New MethodInvoker(AddressOf frmTarget.Close))
                                           End Sub
            Application.Run(frmTarget)
            Return
        End If
        ' frmCalo takes the note file and GUID from the process command line, so showing it is
        ' enough to fill the list.
        Dim frm As New frmCalo
        frm.Show()
        For Each lvItem As ListViewItem In frm.lvLauncher.Items
            ' Each line is name|path|image key; StartWithNote expects the path as key for a file
            ' and "Folder" for a folder.
            Console.WriteLine(lvItem.Text & "|" & lvItem.SubItems(1).Text & "|" & lvItem.ImageKey)
        Next
        If args.Length > 2 Then
            ' The drag-out is done in tile view, as the DragOutInTileView tests also use.
            frm.lvLauncher.View = View.Tile
            ' "-" lets the caller drag without losing any file.
            If args(2) <> "-" Then File.Delete(args(2))
            Dim rect As Rectangle = frm.lvLauncher.Items(0).Bounds
            ' The drag starts 10 pixels inside the first item's top-left corner and ends on the
            ' target form's centre.
            UiTest.MouseDrag(frm.lvLauncher.PointToScreen(New Point(rect.X + 10, rect.Y + 10)), DropPoint)
            ' IsDisposed after the drag shows whether the list closed itself.
            Console.WriteLine("closed=" & frm.IsDisposed)
        End If
    End Sub
End Class

<TestFixture>
Public Class CaloTests

    Private m_strDir As String
    Private m_frm As frmCalo

    <SetUp>
    Public Sub SetUp()
        ' A fresh folder per test keeps files from one test out of the next.
        m_strDir = UiTest.NewTempFolder()
        ' Messages is shared static state, so it is cleared for each test to count only that
        ' test's message boxes.
        UiTest.Messages.Clear()
        m_frm = New frmCalo
        ' A fixed location keeps client points such as (250, 240) and (150, 250) at known places
        ' in the list.
        m_frm.StartPosition = FormStartPosition.Manual
        m_frm.Location = New Point(10, 10)
        m_frm.Show()
        ' Pumping lets the form finish showing before a test raises events on it.
        UiTest.Pump(100)
    End Sub

    <TearDown>
    Public Sub TearDown()
        ' Some tests end with the list closed, so closing only happens while the form is still
        ' alive.
        If Not m_frm.IsDisposed Then m_frm.Close()
    End Sub

    ''' <summary>
    ''' Joins the item texts in list order, e.g. "A,B,C,D", so one assertion checks both contents
    ''' and order.
    ''' </summary>
    Private Function Texts() As String
        Dim lst As New List(Of String)
        For Each lvItem As ListViewItem In m_frm.lvLauncher.Items
            lst.Add(lvItem.Text)
        Next
        Return String.Join(",", lst.ToArray())
    End Function

    Private Function ItemPoint(ByVal nIndex As Integer) As Point
        Dim rect As Rectangle = m_frm.lvLauncher.Items(nIndex).Bounds
        ' The centre of the item's bounds in list client coordinates, with integer halves.
        Return New Point(rect.X + rect.Width \ 2, rect.Y + rect.Height \ 2)
    End Function

    Private Function StartProbe(ByVal ParamArray args() As String) As Process
        ' Runs this test assembly under mono, which makes CaloProbe its entry point; only the
        ' assembly path is quoted, so arguments must contain no spaces.
        Dim psi As New ProcessStartInfo("mono", """" & GetType(CaloProbe).Assembly.Location & """ " & String.Join(" ", args))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Return Process.Start(psi)
    End Function

    Private Function RunProbe(ByVal ParamArray args() As String) As String()
        Dim p As Process = StartProbe(args)
        ' Reading all output before WaitForExit keeps a full output pipe from stalling the probe.
        Dim strOut As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        ' Splits on LF and drops empty entries, so each element is one printed line.
        Return strOut.Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Function WriteNotes(ByVal strGuid As String, ByVal ParamArray astrPaths() As String) As String
        Dim strNotes As String = Path.Combine(m_strDir, "notes.xml")
        ' A note with GUID "other" and its own item comes first, so a test can check that only the
        ' requested note is listed.
        Dim strXml As String = "<DOC><Postit GUID=""other""><LauncherItem Path=""" & UiTest.NewFile(m_strDir, "other.txt") & """/></Postit><Postit GUID=""" & strGuid & """>"
        For Each strPath As String In astrPaths
            ' Every item is named "x", yet StartWithNote expects "a.txt" and "folder" as texts, so
            ' the list shows names taken from the paths.
            strXml &= "<LauncherItem Name=""x"" Path=""" & strPath & """/>"
        Next
        ' Paths go into the attributes unescaped, so they must hold no quotes or ampersands.
        File.WriteAllText(strNotes, strXml & "</Postit></DOC>")
        Return strNotes
    End Function

    <Test>
    Public Sub StartWithoutArguments_ShowsEmptyListThatStaysOpen()
        ' Starts the Calo program itself with no arguments.
        Dim psi As New ProcessStartInfo("mono", """" & GetType(frmCalo).Assembly.Location & """")
        psi.UseShellExecute = False
        Dim p As Process = Process.Start(psi)
        Try
            ' False from WaitForExit means it was still running after four seconds, i.e. the empty
            ' list stayed open.
            Assert.That(p.WaitForExit(4000), [Is].False)
        Finally
            ' Killing in Finally leaves no stray process behind, even when the assertion fails.
            If Not p.HasExited Then p.Kill()
        End Try
        Assert.That(m_frm.lvLauncher.Items.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub StartWithNote_ListsExistingPathsOfThatNoteOnly()
        Dim strFile As String = UiTest.NewFile(m_strDir, "a.txt")
        Dim strFolder As String = Path.Combine(m_strDir, "folder")
        Directory.CreateDirectory(strFolder)
        ' One existing file, one missing file and one folder; the missing one must not appear in
        ' the output.
        Dim strNotes As String = WriteNotes("g1", strFile, Path.Combine(m_strDir, "gone.txt"), strFolder)

        ' Exactly two lines: the file uses its path as image key, the folder uses the shared key
        ' "Folder".
        Assert.That(RunProbe(strNotes, "g1"), [Is].EqualTo(New String() {"a.txt|" & strFile & "|" & strFile, "folder|" & strFolder & "|Folder"}))
    End Sub

    <Test>
    Public Sub StartWithUnknownGuidOrMissingFile_GivesEmptyList()
        Dim strNotes As String = WriteNotes("g1", UiTest.NewFile(m_strDir, "a.txt"))
        ' An unknown GUID and, next, a notes file that does not exist both give no output lines at
        ' all.
        Assert.That(RunProbe(strNotes, "g2"), [Is].Empty)
        Assert.That(RunProbe(Path.Combine(m_strDir, "none.xml"), "g1"), [Is].Empty)
    End Sub

    <Test>
    Public Sub DropOnEmptySpace_RegistersFilesAndFolders()
        Dim strFile As String = UiTest.NewFile(m_strDir, "a.txt")
        ' The list is empty, so (200, 200) is empty space and both paths are registered in drop
        ' order.
        UiTest.DropOn(m_frm.lvLauncher, New DataObject(DataFormats.FileDrop, New String() {strFile, m_strDir}), New Point(200, 200))

        ' A folder item is named after the folder itself.
        Assert.That(Texts(), [Is].EqualTo("a.txt," & Path.GetFileName(m_strDir)))
        Assert.That(m_frm.lvLauncher.Items(0).SubItems(1).Text, [Is].EqualTo(strFile))
        Assert.That(m_frm.lvLauncher.Items(0).ImageKey, [Is].EqualTo(strFile))
        ' The file's icon is stored in ImageList1 under its full path, matching its ImageKey.
        Assert.That(m_frm.ImageList1.Images.ContainsKey(strFile), [Is].True)
        Assert.That(m_frm.lvLauncher.Items(1).ImageKey, [Is].EqualTo("Folder"))
    End Sub

    <Test>
    Public Sub DropOnItem_StartsItsProgramWithTheFileAsOneArgument()
        Dim strOut As String = Path.Combine(m_strDir, "out.txt")
        ' RegistLauncher adds an item directly with the given path and name.
        m_frm.RegistLauncher(UiTest.NewRecorder(m_strDir, strOut), "recorder")
        ' The space in the name checks that the file is passed as one argument, not split in two.
        Dim strFile As String = UiTest.NewFile(m_strDir, "two words.txt")

        UiTest.DropOn(m_frm.lvLauncher, New DataObject(DataFormats.FileDrop, New String() {strFile}), ItemPoint(0))

        ' The recorder writes "$# $@", so "1 " followed by the path means one argument holding the
        ' whole path.
        Assert.That(UiTest.WaitForText(strOut), [Is].EqualTo("1 " & strFile))
        ' Dropping on an item starts it and does not register the dropped file.
        Assert.That(Texts(), [Is].EqualTo("recorder"))
    End Sub

    <Test>
    Public Sub DoubleClick_StartsProgram_AndAFailureShowsTheErrorAndGoesOn()
        Dim strOut As String = Path.Combine(m_strDir, "out.txt")
        m_frm.RegistLauncher(UiTest.NewRecorder(m_strDir, strOut), "recorder")
        m_frm.lvLauncher.Items(0).Selected = True
        ' Double-click starts the selected item.
        UiTest.Raise(m_frm.lvLauncher, "OnDoubleClick", EventArgs.Empty)
        UiTest.WaitForText(strOut)
        Assert.That(File.Exists(strOut), [Is].True)

        Dim strGone As String = UiTest.NewFile(m_strDir, "gone")
        m_frm.RegistLauncher(strGone, "gone")
        ' The item stays registered but its file is gone, so starting it fails.
        File.Delete(strGone)
        m_frm.lvLauncher.Items(0).Selected = False
        m_frm.lvLauncher.Items(1).Selected = True
        ' Answer closes the error box and keeps its text in Messages.
        UiTest.Answer(Sub() UiTest.Raise(m_frm.lvLauncher, "OnDoubleClick", EventArgs.Empty))

        Assert.That(UiTest.Messages.Count, [Is].EqualTo(1))
        ' One message, and the form is still visible after the failure.
        Assert.That(m_frm.Visible, [Is].True)
    End Sub

    <Test>
    Public Sub CtrlDrag_MovesSelectedItemsBeforeTheTargetOrToTheEnd()
        For Each strName As String In New String() {"A", "B", "C", "D"}
            m_frm.RegistLauncher(UiTest.NewFile(m_strDir, strName), strName)
        Next
        m_frm.lvLauncher.Items(0).Selected = True
        m_frm.lvLauncher.Items(1).Selected = True

        ' Dropping the selected A and B on B, one of themselves, is refused with effect None and
        ' leaves the order as it was.
        Dim eOwn As DragEventArgs = UiTest.DropOn(m_frm.lvLauncher, New DataObject(m_frm.lvLauncher.SelectedItems), ItemPoint(1))
        Assert.That(eOwn.Effect, [Is].EqualTo(DragDropEffects.None))
        Assert.That(Texts(), [Is].EqualTo("A,B,C,D"))

        ' Dropped on D, A and B move to just before it: C,A,B,D.
        UiTest.DropOn(m_frm.lvLauncher, New DataObject(m_frm.lvLauncher.SelectedItems), ItemPoint(3))
        Assert.That(Texts(), [Is].EqualTo("C,A,B,D"))

        m_frm.lvLauncher.SelectedItems.Clear()
        m_frm.lvLauncher.Items(0).Selected = True
        ' (250, 240) is past every item, so the selected C moves to the end: A,B,D,C.
        UiTest.DropOn(m_frm.lvLauncher, New DataObject(m_frm.lvLauncher.SelectedItems), New Point(250, 240))
        Assert.That(Texts(), [Is].EqualTo("A,B,D,C"))
    End Sub

    <Test>
    Public Sub DragOutInTileView_OffersPathsAndRemovesLostItems()
        m_frm.RegistLauncher(UiTest.NewFile(m_strDir, "a.txt"), "a.txt")
        Dim strLost As String = UiTest.NewFile(m_strDir, "b.txt")
        m_frm.RegistLauncher(strLost, "b.txt")
        m_frm.lvLauncher.Items(0).Selected = True
        Dim frmOther As New frmCalo
        frmOther.StartPosition = FormStartPosition.Manual
        frmOther.Location = New Point(500, 10)
        frmOther.Show()
        UiTest.Pump(100)
        Dim astrOffered As String() = Nothing
        ' Records what the drag offers and deletes b.txt mid-drag, so b.txt is already lost when
        ' the drag ends.
        AddHandler frmOther.lvLauncher.DragEnter, Sub(sender As Object, e As DragEventArgs)
                                                        astrOffered = CType(e.Data.GetData(DataFormats.FileDrop), String())
                                                        File.Delete(strLost)
                                                    End Sub

        UiTest.MouseDrag(m_frm.lvLauncher.PointToScreen(ItemPoint(0)), frmOther.lvLauncher.PointToScreen(New Point(100, 100)))
        frmOther.Close()

        ' Only the selected item's path is offered.
        Assert.That(astrOffered, [Is].EqualTo(New String() {Path.Combine(m_strDir, "a.txt")}))
        ' The item whose file vanished is removed; the one still on disk stays.
        Assert.That(Texts(), [Is].EqualTo("a.txt"))
        ' This list was opened without a note, and it stays open after the drag.
        Assert.That(m_frm.IsDisposed, [Is].False)
    End Sub

    <Test>
    Public Sub DragOutInTileView_ReleasedOverTheListItself_IsRefused()
        m_frm.RegistLauncher(UiTest.NewFile(m_strDir, "a.txt"), "a.txt")
        m_frm.RegistLauncher(UiTest.NewFile(m_strDir, "b.txt"), "b.txt")
        m_frm.lvLauncher.Items(0).Selected = True
        Dim lstEffects As New List(Of DragDropEffects)
        ' Mono may end a drag on the list without a drop, so the drop is raised here as .NET would.
        AddHandler m_frm.lvLauncher.DragEnter, Sub(sender As Object, e As DragEventArgs)
                                                     ' DropOn raises OnDragEnter again on this list, and
                                                     ' the real drag may enter more than once; the count
                                                     ' guard makes only the first entry record effects.
                                                     If lstEffects.Count = 0 Then
                                                         ' The effect the real drag offers on entering its
                                                         ' own list; Link is expected.
                                                         lstEffects.Add(e.Effect)
                                                         ' The drop is raised at the same point the real drag
                                                         ' ends, since Mono may end it without one.
                                                         lstEffects.Add(UiTest.DropOn(m_frm.lvLauncher, e.Data, New Point(150, 250)).Effect)
                                                     End If
                                               End Sub

        UiTest.MouseDrag(m_frm.lvLauncher.PointToScreen(ItemPoint(0)), m_frm.lvLauncher.PointToScreen(New Point(150, 250)))

        ' Link on entry, then None for the drop, so a drop on the list itself is refused.
        Assert.That(lstEffects, [Is].EqualTo(New DragDropEffects() {DragDropEffects.Link, DragDropEffects.None}))
        Assert.That(Texts(), [Is].EqualTo("a.txt,b.txt"))
        Assert.That(m_frm.IsDisposed, [Is].False)
    End Sub

    <Test>
    Public Sub DragOutFromANote_ClosesTheListWhenAnItemIsLostOrTakenByAnotherProgram()
        Dim strLost As String = UiTest.NewFile(m_strDir, "b.txt")
        Dim strTaken As String = UiTest.NewFile(m_strDir, "a.txt")
        Dim strNotes As String = WriteNotes("g1", strTaken, strLost)
        ' b.txt is deleted before the drag, so the lost item alone must close the list; the last
        ' output line holds the result.
        Dim astrOut As String() = RunProbe(strNotes, "g1", strLost)
        Assert.That(astrOut(astrOut.Length - 1), [Is].EqualTo("closed=True"))

        ' b.txt is back, so only the drop that another program takes can close the list.
        UiTest.NewFile(m_strDir, "b.txt")
        ' A separate target process takes the drop, since another program taking the files is what
        ' this part checks.
        Dim pTarget As Process = StartProbe("target")
        Try
            ' Waiting for "ready" makes sure the target form is up before the drag starts.
            Assert.That(pTarget.StandardOutput.ReadLine(), [Is].EqualTo("ready"))
            ' "-" deletes nothing, so only the target's taking of the drop can close the list.
            astrOut = RunProbe(strNotes, "g1", "-")
            ' The target ends by itself after its drop; five seconds is the most the test waits.
            pTarget.WaitForExit(5000)
        Finally
            If Not pTarget.HasExited Then pTarget.Kill()
        End Try
        ' The target got only a.txt, the first item, which the probe drags.
        Assert.That(pTarget.StandardOutput.ReadToEnd().Trim(), [Is].EqualTo("dropped=" & strTaken))
        Assert.That(astrOut(astrOut.Length - 1), [Is].EqualTo("closed=True"))
    End Sub

    <Test>
    Public Sub CtrlA_SelectsAll_AndDeleteRemovesSelected()
        For Each strName As String In New String() {"A", "B", "C"}
            m_frm.RegistLauncher(UiTest.NewFile(m_strDir, strName), strName)
        Next
        ' Ctrl+A through OnKeyDown selects all three items.
        UiTest.Raise(m_frm.lvLauncher, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.A))
        Assert.That(m_frm.lvLauncher.SelectedItems.Count, [Is].EqualTo(3))

        m_frm.lvLauncher.Items(0).Selected = False
        ' With A deselected, Delete removes B and C and leaves A.
        UiTest.Raise(m_frm.lvLauncher, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.That(Texts(), [Is].EqualTo("A"))
    End Sub

    <Test>
    Public Sub About_ShowsProductVersionCopyright_AndLinksNameTheirAddress()
        ' The button opens frmCaloAbout modally; WhenShown runs the checks on it once it is
        ' visible, from a timer during that modal call.
        Dim dlg As frmCaloAbout = UiTest.WhenShown(Of frmCaloAbout)( _
            Sub() m_frm.btnAbout.PerformClick(), _
            Sub(frm As frmCaloAbout)
                ' Each link click shows a message box, so both clicks run under Answer, which
                ' closes them and keeps their texts.
                UiTest.Answer(Sub()
                                  UiTest.Raise(frm.llbURL, "OnClick", EventArgs.Empty)
                                  ' The help link is raised with its first link, as a click on it
                                  ' would give.
                                  UiTest.Raise(frm.lbURLHelp, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(frm.lbURLHelp.Links(0)))
                              End Sub)
                Assert.That(frm.LabelProductName.Text, [Is].EqualTo("Calo"))
                ' The version label is "バージョン " followed by the version number.
                Assert.That(frm.LabelVersion.Text, [Is].EqualTo("バージョン 1.0.0.0"))
                Assert.That(frm.LabelCopyright.Text, [Does].Contain("Copyright"))
                ' OK closes the dialog, so the modal call in the click returns and the test goes
                ' on.
                frm.btnOK.PerformClick()
            End Sub)

        Assert.That(dlg, [Is].Not.Null)
        ' The dialog was found, and it is disposed after OK closed it.
        Assert.That(dlg.IsDisposed, [Is].True)
        ' Mono here has no handler for web addresses, so each link ends in its failure message.
        Assert.That(UiTest.Messages, [Is].EqualTo(New String() {"起動に失敗しました。" & vbCrLf & dlg.llbURL.Text, "起動に失敗しました。" & vbCrLf & dlg.lbURLHelp.Text}))
    End Sub
End Class
