' Runs a tile-view launcher list built from an XML file: at load it reads the file path and an ID
' from the command line, finds the matching child element and registers each of its children's
' Path attributes as items. Double-click starts an item. Files dropped from outside are either
' registered, when dropped on empty space, or handed as an argument to the item under the pointer.
' Ctrl+drag reorders items within the list, and a plain drag exports the selected paths as a file
' drop. The drag handlers share m_bIncomming, m_bCtrlKey, the highlight fields and TopMost.
' m_bConnected is True only when the XML launcher was found, and it decides whether an export drag
' closes the form.
Imports System
Imports System.Xml
Imports System.IO

Imports System.Diagnostics
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class frmCalo

    ''' <summary>
    ''' The item selected under the pointer during an external file drag. DragEnter clears it, and
    ''' DragOver deselects it when the pointer moves to another item.
    ''' </summary>
    Private m_lvItemTarget As ListViewItem = Nothing
    ''' <summary>
    ''' The drop target highlighted during a Ctrl reorder drag, kept with its original back colour
    ''' so DragOver, DragDrop and DragLeave can restore it.
    ''' </summary>
    Private m_lvItemHighLight As ListViewItem
    Private m_colorPrevLvItemHighLight As Color


    ''' <summary>
    ''' False only while this list's own export drag runs in ItemDrag, so DragOver skips target
    ''' selection and DragDrop refuses the drop.
    ''' </summary>
    Private m_bIncomming As Boolean = True

#Region " Class ListViewComparer "
    ''' <summary>
    ''' Orders items by their current Index, so sorting follows list position rather than any
    ''' sub-item text.
    ''' </summary>
    Private Class ListViewLauncherComparer
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
            Implements IComparer.Compare
            Dim lvItemX As ListViewItem = DirectCast(x, ListViewItem)
            Dim lvItemY As ListViewItem = DirectCast(y, ListViewItem)

            ' The subtraction gives a negative, zero or positive result as x comes before, at or
            ' after y.
            Return lvItemX.Index - lvItemY.Index
        End Function
    End Class
#End Region

    ''' <summary>
    ''' Set by KeyDown while Ctrl is held and cleared by KeyUp and after a reorder drag. ItemDrag
    ''' uses it to choose a reorder drag over an export drag.
    ''' </summary>
    Private m_bCtrlKey As Boolean = False


    Private m_bConnected As Boolean = False


    Private Sub Calo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        Me.m_bConnected = False

        Me.lvLauncher.View = View.Tile

        ' Column order matches the sub-items RegistLauncher adds: 0 name, 1 path, 2 to 6
        ' categories.
        Me.lvLauncher.Columns.Add("Application")      'アプリケーション名
        Me.lvLauncher.Columns.Add("Path")             'アプリケーションパス
        Me.lvLauncher.Columns.Add("Category1")        'カテゴリー１
        Me.lvLauncher.Columns.Add("Category2")        'カテゴリー２
        Me.lvLauncher.Columns.Add("Category3")        'カテゴリー３
        Me.lvLauncher.Columns.Add("Category4")        'カテゴリー４
        Me.lvLauncher.Columns.Add("Category5")        'カテゴリー５

        ' Set the ListViewItemSorter property to a new ListViewItemComparer
        ' object. Setting this property immediately sorts the 
        ' ListView using the ListViewItemComparer object.
        Me.lvLauncher.ListViewItemSorter = New ListViewLauncherComparer()

        '-----------------------------------
        '登録されたパスを読み込む
        '-----------------------------------
        Dim strGeneralFilePath As String
        Dim strLauncherGUID As String

        ' GetCommandLineArgs puts the executable at index 0, so three entries are needed: args(1)
        ' is the XML path and args(2) the ID. Any early return leaves the list empty and
        ' m_bConnected False.
        Dim args As String() = Environment.GetCommandLineArgs()
        If args.Length < 3 Then
            Return
        End If

        strGeneralFilePath = args(1)
        strLauncherGUID = args(2)


        If Not IO.File.Exists(strGeneralFilePath) Then
            Return
        End If

        Dim md As New XmlDocument

        md.Load(strGeneralFilePath)

#Region " Find launcher from GUID "
        Dim xmlElm As XmlElement
        Dim xmlElmLauncher As XmlElement

        Dim rootElm As XmlElement = md.DocumentElement
        Dim bFound As Boolean = False
        ' The first child of the root whose GUID attribute equals the command-line ID is taken,
        ' and the search stops there.
        For Each xmlElm In rootElm.ChildNodes
            Dim strGUID As String = xmlElm.GetAttribute("GUID")
            If strGUID = strLauncherGUID Then
                xmlElmLauncher = xmlElm
                bFound = True
                Exit For
            End If
        Next
#End Region

        If bFound = False Then
            Return
        End If

        Dim strPath As String
        ' Each child of the launcher element supplies a Path, shown under its file name part. For
        ' example, C:\Tools\app.exe is shown as app.exe. RegistLauncher skips paths that no longer
        ' exist.
        For Each xmlElm In xmlElmLauncher.ChildNodes
            strPath = xmlElm.GetAttribute("Path")
            Me.RegistLauncher(strPath, System.IO.Path.GetFileName(strPath))
        Next xmlElm

        Me.m_bConnected = True
    End Sub


    Private Sub lvLauncher_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lvLauncher.DoubleClick

        System.Diagnostics.Debug.Print("Doubleclick")

        ' Starts the path held in sub-item 1 of the first selected item, with an empty argument
        ' string.
        Me.LaunchProgram(Me.lvLauncher.SelectedItems(0).SubItems(1).Text, "")

    End Sub


    Private Sub lvLauncher_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles lvLauncher.DragEnter
        System.Diagnostics.Debug.Print("Drag Enter")

        ' m_lvItemTargetを無効にする
        Me.m_lvItemTarget = Nothing

#Region " Set DragEventArgs.Effect "
        ' External file drops get the Link effect and any other data gets None. Only DragOver
        ' changes the effect afterwards, and only for reordering.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' ListView外部からのファイルドロップ
            e.Effect = DragDropEffects.Link
            ' ListView上にフォーカスする
            Me.lvLauncher.Focus()
        Else
            ' 何もドラップされていないとき
            e.Effect = DragDropEffects.None
        End If
#End Region

        ' The form stays on top while something is dragged over the list. DragDrop and DragLeave
        ' reset this.
        Me.TopMost = True
    End Sub

    Private Sub lvLauncher_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles lvLauncher.DragOver
        Dim lvItemTarget As ListViewItem = Nothing

#Region " Set DragEventArgs.Effect and m_lvItemTarget "
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' ListView外部からのファイルドロップ
            If e.Effect = DragDropEffects.None Then
                Return
            End If
            If Me.m_bIncomming Then
                Dim pointMouseClient As Point
                Dim pointMouseScreen As New Point(e.X, e.Y)
                ' GetItemAt needs client coordinates, while DragEventArgs gives screen
                ' coordinates, so the point is converted first.
                pointMouseClient = Me.lvLauncher.PointToClient(pointMouseScreen)

                ' マウスの下にあるListViewItemを取得する
                lvItemTarget = Me.lvLauncher.GetItemAt(pointMouseClient.X, pointMouseClient.Y)
                'この時マウス下にアイテムがない場合はNothingが得られる

                ' 下の行に移動したとき、前の行の選択が解除されないため、解除する
                If Me.m_lvItemTarget IsNot Nothing AndAlso _
                    Me.m_lvItemTarget IsNot lvItemTarget Then
                    Me.m_lvItemTarget.Selected = False
                End If

                If lvItemTarget IsNot Nothing Then
                    ' マウスの下にListViewItemがある場合は、それを保持しておく
                    Me.m_lvItemTarget = lvItemTarget
                    Me.m_lvItemTarget.Selected = True
                End If
            End If

        Else
            ' For non-file data the effect is set to Move before checking whether the data is this
            ' list's own item collection.
            e.Effect = DragDropEffects.Move
            ' ListView内のListViewItemのドラッグ・アンド・ドロップ
            If e.Data.GetDataPresent(GetType(ListView.SelectedListViewItemCollection)) Then
                If e.Effect = DragDropEffects.None Then
                    Return
                End If

                Dim pointMouseClient As Point
                Dim pointMouseScreen As New Point(e.X, e.Y)
                pointMouseClient = Me.lvLauncher.PointToClient(pointMouseScreen)
                ' マウスの下にあるListViewItemを取得する
                lvItemTarget = Me.lvLauncher.GetItemAt(pointMouseClient.X, pointMouseClient.Y)

                Dim lvItemCheck As ListViewItem
                ' Hovering over one of the dragged items themselves sets the effect to None, so an
                ' item cannot be dropped onto itself.
                If lvItemTarget IsNot Nothing Then
                    For Each lvItemCheck In Me.lvLauncher.SelectedItems
                        If lvItemCheck Is lvItemTarget Then
                            e.Effect = DragDropEffects.None
                            Exit For
                        End If
                    Next
                    If e.Effect = DragDropEffects.None Then
                        Return
                    End If

                    ' Three cases: first hover saves the colour and paints the target Aqua; the
                    ' same item again needs nothing; a new item restores the old one's colour
                    ' before saving and painting the new one.
                    If Me.m_lvItemHighLight Is Nothing Then
                        ' ドラッグ中にマウスの下にListViewItemがあるのは初めてのとき
                        Me.m_colorPrevLvItemHighLight = lvItemTarget.SubItems(0).BackColor
                        lvItemTarget.SubItems(0).BackColor = Color.Aqua
                        Me.m_lvItemHighLight = lvItemTarget
                    ElseIf Me.m_lvItemHighLight Is lvItemTarget Then
                        ' ドラッグ中にマウスの下にあるListViewItemがココに到達し、且つ、前回のListViewItemと一緒のとき
                        Exit Sub
                    Else
                        ' ドラッグ中にマウスの下にあるListViewItemがココに到達し、且つ、前回のListViewItemと異なるとき
                        Me.m_lvItemHighLight.SubItems(0).BackColor = Me.m_colorPrevLvItemHighLight
                        Me.m_colorPrevLvItemHighLight = lvItemTarget.SubItems(0).BackColor
                        lvItemTarget.SubItems(0).BackColor = Color.Aqua
                        Me.m_lvItemHighLight = lvItemTarget
                    End If
                End If
            Else
                ' Data that is neither files nor list items cannot be dropped.
                e.Effect = DragDropEffects.None
            End If
        End If
#End Region

    End Sub

    Private Sub lvLauncher_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles lvLauncher.DragDrop
        ' ListView外部かドラッグ・アンド・ドロップ出ないとき
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) AndAlso _
          Not e.Data.GetDataPresent(GetType(ListView.SelectedListViewItemCollection)) Then
            Return
        End If

        ' Drops of either accepted kind end the on-top state set in DragEnter.
        Me.TopMost = False

        ' The list's own drag-out (m_bIncomming False) released over the list is refused: nothing
        ' is registered or launched, and the drop's effect is None.
        If Not Me.m_bIncomming Then
            e.Effect = DragDropEffects.None
            Return
        End If

        Dim lvItemTarget As ListViewItem = Nothing

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' The FileDrop data is an array of full paths, handled in the order given.
            Dim astrDraggedList() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            Dim strDragged As String

            lvItemTarget = Nothing

            ' We are on a valid filename. Let find out which item the user
            ' dropped on and add a node for each file in the list.
            Dim pointMouseClient As Point
            Dim pointMouseScreen As New Point(e.X, e.Y)
            pointMouseClient = Me.lvLauncher.PointToClient(pointMouseScreen)

            ' マウスの下にあるListViewItemを取得する
            lvItemTarget = Me.lvLauncher.GetItemAt(pointMouseClient.X, pointMouseClient.Y)

            '-----------------------------------
            ' ドラッグされたファイル/フォルダを登録していく
            '-----------------------------------
            ' ドラッグアンドドロップされるファイルは、ドロップされた順番で追加している
            ' 順番が入れ替わらないように、逆順に追加してみた：NG
            For Each strDragged In astrDraggedList
                ' Dropping onto an item starts that item's path once per dropped file, with the
                ' quoted file as one argument. Dropping on empty space registers the files instead.
                If lvItemTarget IsNot Nothing Then
                    Me.LaunchProgram(lvItemTarget.SubItems(1).Text, """" & strDragged & """")
                Else
                    ' A file dropped on empty space becomes a new item named after its file name.
                    ' Paths that do not exist are skipped by RegistLauncher.
                    Me.RegistLauncher(strDragged, System.IO.Path.GetFileName(strDragged))
                End If
            Next strDragged
        End If

        If e.Data.GetDataPresent(GetType(ListView.SelectedListViewItemCollection)) Then
            ' The reorder highlight is removed before items move, so no item keeps the Aqua
            ' colour.
            If Not m_lvItemHighLight Is Nothing Then
                Me.m_lvItemHighLight.SubItems(0).BackColor = Me.m_colorPrevLvItemHighLight
            End If
            Me.m_lvItemHighLight = Nothing

            Dim lvItemDragged As ListViewItem
            Dim lvItemSelected As ListViewItem
            Dim lvsicDragged As ListView.SelectedListViewItemCollection
            ' Retrieve the list of items that were dragged.
            lvsicDragged = CType(e.Data.GetData(GetType(ListView.SelectedListViewItemCollection)), _
                                 ListView.SelectedListViewItemCollection)

            lvItemTarget = Nothing

            Dim pointMouseClient As Point
            Dim pointMouseScreen As New Point(e.X, e.Y)
            pointMouseClient = Me.lvLauncher.PointToClient(pointMouseScreen)

            ' マウスの下にあるListViewItemを取得する
            lvItemTarget = Me.lvLauncher.GetItemAt(pointMouseClient.X, pointMouseClient.Y)

            ' Each dragged item is cloned, added before the target or appended on empty space, and
            ' then the original is removed. For example, with A, B, C, D, dropping D on B inserts
            ' a clone at index 1, giving A, D', B, C, D, and the removal leaves A, D', B, C.
            For Each lvItemSelected In lvsicDragged
                lvItemDragged = CType(lvItemSelected.Clone(), ListViewItem)
                If lvItemTarget Is Nothing Then
                    Me.lvLauncher.Items.Add(lvItemDragged)
                Else
                    Me.lvLauncher.Items.Insert(lvItemTarget.Index, lvItemDragged)
                End If
                lvItemSelected.Remove()
            Next lvItemSelected
        End If

    End Sub

    Private Sub lvLauncher_DragLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lvLauncher.DragLeave
        System.Diagnostics.Debug.Print("Drag Leave")
        ' Leaving the list undoes the on-top state and the reorder highlight that DragEnter and
        ' DragOver set.
        Me.TopMost = False
        If Me.m_lvItemHighLight IsNot Nothing Then
            Me.m_lvItemHighLight.SubItems(0).BackColor = Me.m_colorPrevLvItemHighLight
        End If
        Me.m_lvItemHighLight = Nothing
    End Sub

    Private Sub lvLauncher_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) _
        Handles lvLauncher.ItemDrag
        Dim lvsicDragged As ListView.SelectedListViewItemCollection
        lvsicDragged = Me.lvLauncher.SelectedItems

        'マウスの左ボタンが押されている場合
#Region " Drag & Drop of ListViewItems using Ctrl key "
        ' A left-button drag with Ctrl held passes the live selected-item collection as data. Only
        ' this list's DragOver and DragDrop recognise that data type, and only as a move.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left _
            AndAlso Me.m_bCtrlKey = True Then
            Dim dragdropeffectsResult As DragDropEffects

            dragdropeffectsResult = Me.lvLauncher.DoDragDrop(lvsicDragged, DragDropEffects.Move)

            ' The flag is cleared so the next drag without Ctrl starts an export drag instead.
            Me.m_bCtrlKey = False

            Return
        End If
#End Region

#Region " Drag items specific to external components "
        ' An export drag needs the left button, tile view and at least one selected item.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left _
            AndAlso Me.lvLauncher.View = View.Tile _
            AndAlso Me.lvLauncher.SelectedItems.Count > 0 Then

            ' Append the selected items into a string array input for DoDragDrop()
            Dim astrFilesToDrag(Me.lvLauncher.SelectedItems.Count - 1) As String
            Dim lvItem As ListViewItem
            Dim iIndexAry As Integer = 0
            For Each lvItem In Me.lvLauncher.SelectedItems
                ' ファイルパスを取得
                astrFilesToDrag(iIndexAry) = lvItem.SubItems(1).Text
                iIndexAry += 1
            Next

            Dim dataobjDrag As DataObject
            Dim dragdropeffectsResult As DragDropEffects
            ' 外部コンポーネントの方が、DragDropEffects.Moveで処理している予感
            '(Outlookから添付ファイルを、内臓ファイラ上に直接ドラッグアンドドロップした場合）
            '「並べて表示」で表示しているListViewからドラッグアンドドロップしているのでＯＫ

            Me.m_bIncomming = False
            ' DoDragDrop blocks until the drop ends. m_bIncomming stays False for that time, so a
            ' release over this same list is refused in DragDrop.
            dataobjDrag = New DataObject(DataFormats.FileDrop, astrFilesToDrag)
            dragdropeffectsResult = Me.lvLauncher.DoDragDrop(dataobjDrag, DragDropEffects.All)
            Me.m_bIncomming = True

            '存在しないアイテムを探し出し削除（ドラッグアンドドロップした際に）
            Dim bExistLost As Boolean = False
            ' When the drop reports None, items whose path no longer exists are removed. Folder
            ' items are checked as directories and all others as files. Any other result marks
            ' bExistLost directly.
            For Each lvItem In Me.lvLauncher.Items
                If dragdropeffectsResult = DragDropEffects.None Then
                    If lvItem.ImageKey = "Folder" Then
                        'フォルダの場合
                        If Not IO.Directory.Exists(lvItem.SubItems(1).Text) Then
                            Me.DeleteLauncherItem(lvItem)
                            bExistLost = True
                        End If
                    Else
                        ' ファイルの場合
                        If Not System.IO.File.Exists(lvItem.SubItems(1).Text) Then
                            Me.DeleteLauncherItem(lvItem)
                            bExistLost = True
                        End If
                    End If
                Else
                    bExistLost = True
                End If
            Next lvItem

            ' Only a form loaded from the XML launcher closes itself, and only if an item was
            ' removed or the drop reported an effect.
            If Me.m_bConnected = True Then
                If bExistLost = True Then
                    Me.Close()
                End If
            End If

        End If
#End Region

    End Sub


    Private Sub lvLauncher_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles lvLauncher.KeyDown

        Dim lvItem As ListViewItem

        ' The flag is recomputed on each key press, so it is True only while Ctrl is part of the
        ' current key data.
        Me.m_bCtrlKey = False

        If (e.KeyData And Keys.Control) = Keys.Control Then
            Me.m_bCtrlKey = True

            Select Case e.KeyCode
                ' Ctrl+A selects every item in the list.
                Case Keys.A
                    For Each lvItem In Me.lvLauncher.Items
                        lvItem.Selected = True
                    Next
            End Select
        End If

        ' Delete removes all selected items, with or without Ctrl.
        If e.KeyCode = Keys.Delete Then
            Me.DeleteLauncherItems()
            Exit Sub
        End If
    End Sub

    Private Sub lvLauncher_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvLauncher.KeyUp
        Me.m_bCtrlKey = False
    End Sub


#Region " Delete launcher item "
    ''' <summary>
    ''' Adds one item for an existing file or folder, showing strName with the path in sub-item 1
    ''' and five empty category sub-items. A path that is neither a file nor a folder adds nothing.
    ''' A path already in the list is added again as a separate item.
    ''' </summary>
    Public Sub RegistLauncher(ByVal strFilePath As String, ByVal strName As String)
        Dim lvItem As ListViewItem
        Dim strIndex As String

        Dim strKey As String

        If System.IO.File.Exists(strFilePath) = False Then
            If System.IO.Directory.Exists(strFilePath) = False Then
                Return
            Else
                strKey = "Folder"
            End If
        Else
            ' An existing file uses its own path as the image key, and a folder uses the shared
            ' "Folder" key.
            strKey = strFilePath
        End If

        If System.IO.File.Exists(strFilePath) = True Then
            ' Each file's associated icon is extracted once and cached in ImageList1 under its
            ' path. If extraction fails, a message is shown and no item is added.
            If Me.ImageList1.Images.ContainsKey(strFilePath) = False Then
                Try
                    Dim ico As System.Drawing.Icon
                    ico = System.Drawing.Icon.ExtractAssociatedIcon(strFilePath)
                    Me.ImageList1.Images.Add(strFilePath, ico)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "エラー")
                    Exit Sub
                End Try
            End If
        Else
            strKey = "Folder"
        End If

        ' Items.Add(text, imageKey) creates the item with its name as sub-item 0, so the sub-items
        ' below start at index 1.
        lvItem = Me.lvLauncher.Items.Add(strName, strKey)
        strIndex = ""


        'subItem 0:設定項目タイトル(名称)    固定
        lvItem.SubItems.Add(strFilePath)        'subItem 1:パス           固定
        '-----------------------------------------------------
        '  カテゴリ名
        '-----------------------------------------------------
        lvItem.SubItems.Add("")                 'subItem 2:カテゴリー１   随時
        lvItem.SubItems.Add("")                 'subItem 3:カテゴリー２   随時
        lvItem.SubItems.Add("")                 'subItem 4:カテゴリー３   随時
        lvItem.SubItems.Add("")                 'subItem 5:カテゴリー４   随時
        lvItem.SubItems.Add("")                 'subItem 6:カテゴリー５   随時

    End Sub


    ''' <summary>
    ''' Removes every selected item and returns True whatever was selected.
    ''' </summary>
    Public Function DeleteLauncherItems() As Boolean
        Dim lvItem As ListViewItem

        For Each lvItem In Me.lvLauncher.SelectedItems
            Me.DeleteLauncherItem(lvItem)
        Next lvItem

        Return True
    End Function

    Private Sub DeleteLauncherItem(ByVal lvItem As ListViewItem)
        lvItem.Remove()
    End Sub

#End Region


#Region " Execute "

    ''' <summary>
    ''' Starts the given path with the given arguments through ProcessStartInfo. A failure is shown
    ''' in a message box and not passed to the caller, and the started Process is not used
    ''' afterwards.
    ''' </summary>
    Private Sub LaunchProgram(ByVal strProgramPath As String, ByVal strArguments As String)
        Dim objProcessStartInfo As New ProcessStartInfo
        Dim objProcess As Process

        objProcessStartInfo.FileName = strProgramPath
        objProcessStartInfo.Arguments = strArguments

        Try
            objProcess = Process.Start(objProcessStartInfo)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "プログラム実行エラー")
        End Try

    End Sub
#End Region


    ''' <summary>
    ''' Shows the about dialog modally over this form and disposes it once it closes.
    ''' </summary>
    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim dlgCaloAbout As New frmCaloAbout

        dlgCaloAbout.ShowDialog(Me)
        dlgCaloAbout.Dispose()
    End Sub
End Class
