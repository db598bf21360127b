''' <summary>
''' Starts Rundam for each test as its start does (frmRundamBase shown as the main form), on an
''' empty app folder of its own, and ends it after the test.
''' </summary>
Public MustInherit Class RundamTestBase

    Protected m_strConfigHome As String
    ' My.Settings' user.config goes under XDG_DATA_HOME: one folder of its own for this test run.
    Private Shared ReadOnly s_strDataHome As String = SetDataHome()
    Protected m_frmBase As frmRundamBase

    <SetUp>
    Public Sub SetUpRundam()
        m_strConfigHome = UiTest.NewTempFolder()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", m_strConfigHome)
        Global.Rundam.My.Settings.Reset()
        UiTest.Messages.Clear()
        StartRundam()
    End Sub

    <TearDown>
    Public Sub TearDownRundam()
        If Not m_frmBase.IsDisposed Then m_frmBase.Close()
        For Each frm As Form In UiTest.OpenForms()
            frm.Close()
        Next
        UiTest.Pump(50)
    End Sub

    Private Shared Function SetDataHome() As String
        Dim strDir As String = UiTest.NewTempFolder()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", strDir)
        Return strDir
    End Function

    Protected Sub StartRundam()
        m_frmBase = New frmRundamBase
        m_frmBase.Show()
        UiTest.Pump(300)
    End Sub

    ''' <summary>Ends Rundam by closing its main form, then starts it again on the saved files and settings.</summary>
    Protected Sub RestartRundam()
        If Not m_frmBase.IsDisposed Then m_frmBase.Close()
        UiTest.Pump(100)
        Global.Rundam.My.Settings.Reload()
        StartRundam()
    End Sub

    ''' <summary>The app folder: ApplicationData and SystemConst.APP_FOLDER.</summary>
    Protected ReadOnly Property AppFolder() As String
        Get
            Return Path.Combine(m_strConfigHome, "Rundam")
        End Get
    End Property

    Protected Function LoadNoteFile() As XmlDocument
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(Path.Combine(AppFolder, "Postit.xml"))
        Return xmlDoc
    End Function

    Protected Function LoadColorFile() As XmlDocument
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(Path.Combine(AppFolder, "PostitColor.xml"))
        Return xmlDoc
    End Function

    ''' <summary>The texts of the open notes, sorted, joined by commas.</summary>
    Protected Function NoteTexts() As String
        Dim lst As New List(Of String)
        For Each frm As frmPostit In m_frmBase.listFrmPostit
            lst.Add(frm.rtbText.Text)
        Next
        lst.Sort()
        Return String.Join(",", lst.ToArray())
    End Function

    ''' <summary>A new note made from the settings window, as its button does.</summary>
    Protected Function NewNote() As frmPostit
        Return m_frmBase.NewPostit(m_frmBase.frmRundam)
    End Function
End Class
