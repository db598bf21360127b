''' <summary>
''' Helpers shared by the tests: raising a control's protected events, pumping messages,
''' answering modal message and input boxes and driving the X pointer with xdotool.
''' </summary>
Public Class UiTest

    ''' <summary>Texts of the message boxes answered by Answer, in order.</summary>
    Public Shared Messages As New List(Of String)
    ''' <summary>What Answer types into an input box.</summary>
    Public Shared InputText As String = ""

    ''' <summary>Calls the protected OnXxx(e) of a control, as a real event would.</summary>
    Public Shared Sub Raise(ByVal target As Object, ByVal strMethod As String, ByVal e As EventArgs)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim t As Type = target.GetType()
        Dim mi As Reflection.MethodInfo = Nothing
        While mi Is Nothing AndAlso t IsNot Nothing
            For Each m As Reflection.MethodInfo In t.GetMethods(flags Or Reflection.BindingFlags.DeclaredOnly)
                If m.Name = strMethod AndAlso m.GetParameters().Length = 1 AndAlso m.GetParameters()(0).ParameterType.IsInstanceOfType(e) Then
                    mi = m
                End If
            Next
            t = t.BaseType
        End While
        mi.Invoke(target, New Object() {e})
    End Sub

    ''' <summary>Drag events at a client point of the control, in screen coordinates as WinForms gives them.</summary>
    Public Shared Function DragArgs(ByVal ctl As Control, ByVal data As IDataObject, ByVal ptClient As Point, ByVal nKeys As Integer) As DragEventArgs
        Dim ptScreen As Point = ctl.PointToScreen(ptClient)
        Return New DragEventArgs(data, nKeys, ptScreen.X, ptScreen.Y, DragDropEffects.All, DragDropEffects.None)
    End Function

    ''' <summary>Enter, over and drop on one DragEventArgs, so the effect set on entry carries on as in .NET.</summary>
    Public Shared Function DropOn(ByVal ctl As Control, ByVal data As IDataObject, ByVal ptClient As Point) As DragEventArgs
        Dim e As DragEventArgs = DragArgs(ctl, data, ptClient, 0)
        Raise(ctl, "OnDragEnter", e)
        Raise(ctl, "OnDragOver", e)
        If e.Effect <> DragDropEffects.None Then
            Raise(ctl, "OnDragDrop", e)
        End If
        Return e
    End Function

    Public Shared Sub Pump(ByVal nMilliseconds As Integer)
        Dim dtEnd As DateTime = DateTime.Now.AddMilliseconds(nMilliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < dtEnd
    End Sub

    ''' <summary>
    ''' Runs action while a timer answers every message box that it opens: the text is kept in
    ''' Messages, and the box is closed with the given result.
    ''' </summary>
    Public Shared Sub Answer(ByVal action As Action, Optional ByVal result As DialogResult = DialogResult.OK)
        Dim tmr As New Timer
        tmr.Interval = 100
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In OpenForms()
                                     If frm.GetType().Name = "MessageBoxForm" AndAlso frm.Visible Then
                                         Dim fi As Reflection.FieldInfo = frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                         Messages.Add(CStr(fi.GetValue(frm)))
                                         frm.DialogResult = result
                                         Exit For
                                     ElseIf frm.GetType() Is GetType(Form) AndAlso frm.Visible AndAlso frm.AcceptButton IsNot Nothing Then
                                         ' VB's InputBox: typed InputText, then OK.
                                         For Each ctl As Control In frm.Controls
                                             If TypeOf ctl Is TextBox Then ctl.Text = InputText
                                         Next
                                         CType(frm.AcceptButton, Button).PerformClick()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            action()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
    End Sub

    Public Shared Function OpenForms() As Form()
        Dim lst As New List(Of Form)
        For Each frm As Form In Application.OpenForms
            lst.Add(frm)
        Next
        Return lst.ToArray()
    End Function

    ''' <summary>
    ''' Runs action, which opens a modal form of type T; when that form shows, onShown runs on it
    ''' (its assertions end the test) and must close it.
    ''' </summary>
    Public Shared Function WhenShown(Of T As Form)(ByVal action As Action, ByVal onShown As Action(Of T)) As T
        Dim frmFound As T = Nothing
        Dim tmr As New Timer
        tmr.Interval = 200
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In OpenForms()
                                     If TypeOf frm Is T AndAlso frm.Visible Then
                                         tmr.Stop()
                                         frmFound = CType(frm, T)
                                         Try
                                             onShown(frmFound)
                                         Finally
                                             If frmFound.Visible Then frmFound.Close()
                                         End Try
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            action()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
        Return frmFound
    End Function

    ''' <summary>Runs xdotool with the given commands and pumps messages until it ends.</summary>
    Public Shared Sub XDoTool(ByVal strCommands As String)
        Dim p As Process = Process.Start("xdotool", strCommands)
        While Not p.HasExited
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Pump(200)
    End Sub

    ''' <summary>
    ''' A real left-button drag of the X pointer between two screen points. As a hand does, it moves
    ''' on near the start after the drag has begun, before it heads for the end.
    ''' </summary>
    Public Shared Sub MouseDrag(ByVal ptFrom As Point, ByVal ptTo As Point)
        XDoTool(String.Format("mousemove {0} {1} sleep 0.2 mousedown 1 sleep 0.2 mousemove {2} {3} sleep 0.2 mousemove {4} {3} sleep 0.2 mousemove {5} {3} sleep 0.2 mousemove {6} {7} sleep 0.2 mousemove {8} {7} sleep 0.2 mouseup 1", _
                              ptFrom.X, ptFrom.Y, ptFrom.X + 20, ptFrom.Y + 20, ptFrom.X + 25, ptFrom.X + 30, ptTo.X, ptTo.Y, ptTo.X + 5))
    End Sub

    Public Shared Function NewTempFolder() As String
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "rt" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDir)
        Return strDir
    End Function

    ''' <summary>A file strName in strDir that holds its own name.</summary>
    Public Shared Function NewFile(ByVal strDir As String, ByVal strName As String) As String
        Dim strPath As String = Path.Combine(strDir, strName)
        File.WriteAllText(strPath, strName)
        Return strPath
    End Function

    ''' <summary>A shell script that appends its argument count and arguments, one line a call, to strOut.</summary>
    Public Shared Function NewRecorder(ByVal strDir As String, ByVal strOut As String) As String
        Dim strScript As String = Path.Combine(strDir, "recorder.sh")
        File.WriteAllText(strScript, "#!/bin/sh" & vbLf & "echo ""$# $@"" >> '" & strOut & "'" & vbLf)
        Process.Start("chmod", "+x " & strScript).WaitForExit()
        Return strScript
    End Function

    ''' <summary>Waits up to five seconds for a file written by another process.</summary>
    Public Shared Function WaitForText(ByVal strFile As String) As String
        For i As Integer = 1 To 50
            If File.Exists(strFile) AndAlso New FileInfo(strFile).Length > 0 Then
                Return File.ReadAllText(strFile).Trim()
            End If
            Pump(100)
        Next
        Return ""
    End Function
End Class
