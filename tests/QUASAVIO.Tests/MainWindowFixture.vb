' The main program's forms share process-wide state (the settings, MDIForm), so test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

<CollectionDefinition("Main window")>
Public Class MainWindowCollection
    Implements ICollectionFixture(Of MainWindowFixture)
End Class

''' <summary>
''' Starts the main program in this process as a user does, through ModMain.Main on a thread of its
''' own: the licence agreement is first refused, then accepted, with "/NewVer 9.9" on the command
''' line. The licence stand-in answers not valid at that start, so the trial warning opens the
''' settings dialog, which is closed; after that the tests work behind the licence check.
''' The app folder is Application.StartupPath (the test host's folder), as the program computes it.
''' </summary>
Public Class MainWindowFixture
    Implements IDisposable

    Public Shared ReadOnly AppDir As String = Application.StartupPath & Path.DirectorySeparatorChar
    Public Shared ReadOnly UpdateFolder As String = Path.Combine(Path.GetTempPath(), "quasavio_updates") & Path.DirectorySeparatorChar
    Private Shared ReadOnly m_aAppFolders() As String = {"Settings", "Skins", "Temporary", "VersionInfo"}
    'The app folders that were not there before, which Dispose deletes
    Private ReadOnly m_oNewFolders As New List(Of String)
    Private m_oUiThread As Threading.Thread

    'What the start showed, for StartTests
    Public RefusedStartOpenedMainWindow As Boolean
    Public SettingsTabAtStart As String
    Public MessagesAtStart As New List(Of String)

    Public Sub New()
        For Each sFolder As String In m_aAppFolders
            If Not Directory.Exists(AppDir & sFolder) Then m_oNewFolders.Add(sFolder)
        Next
        CopyFolder(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Settings"), AppDir & "Settings")
        CopyFolder(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Skins"), AppDir & "Skins")
        'The version check at start asks a folder here, which holds the installed version
        Directory.CreateDirectory(UpdateFolder & "VersionInfo")
        File.WriteAllText(UpdateFolder & "VersionInfo/versioninfo.txt", "1.0.0.0")
        File.WriteAllText(AppDir & "Settings/QUASAVIO.Objects.MySettings.SavedSettings.config", "<SavedSettings><UpdateAddress>" & New Uri(UpdateFolder).AbsoluteUri & "</UpdateAddress></SavedSettings>")

        'Refused: the program ends without a main window
        Dim oThread As Threading.Thread = RunMain()
        AnswerDialog(Of QUASAVIO.FrmEULA)(Sub(f) f.Cmd_Cancel.PerformClick())
        Assert.True(oThread.Join(30000), "the refused start did not end")
        RefusedStartOpenedMainWindow = MDIForm IsNot Nothing

        'Accepted, with /NewVer
        m_oUiThread = RunMain("/NewVer", "9.9")
        AnswerDialog(Of QUASAVIO.FrmEULA)(Sub(f) f.Cmd_Accept.PerformClick())
        'Read once the dialog's Load has finished (it clears m_bIsLoading last)
        Dim oLoading As Reflection.FieldInfo = GetType(QUASAVIO.FrmSettings).GetField("m_bIsLoading", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim bLoading As Boolean = True
        For i As Integer = 1 To 100
            AnswerDialog(Of QUASAVIO.FrmSettings)(Sub(f) bLoading = CBool(oLoading.GetValue(f)))
            If Not bLoading Then Exit For
            Threading.Thread.Sleep(100)
        Next
        AnswerDialog(Of QUASAVIO.FrmSettings)(Sub(f)
                                                   SettingsTabAtStart = f.TabControl_Main.SelectedTab.Text
                                                   For Each oItem As Updates.UpdateUserItem In PublicUpdateColl
                                                       MessagesAtStart.Add(oItem.Body)
                                                   Next
                                                   f.Close()
                                               End Sub)
        MP3StudioV3.HSCommon.Manager.IsValidForTests = True
        WaitFor(Function() Form.Visible)
    End Sub

    Public ReadOnly Property Form As QUASAVIO.FrmMain
        Get
            Return DirectCast(MDIForm, QUASAVIO.FrmMain)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub() Form.Close())
        m_oUiThread.Join(30000)
        MDIForm = Nothing
        Directory.Delete(UpdateFolder, True)
        For Each sFolder As String In m_oNewFolders
            If Directory.Exists(AppDir & sFolder) Then Directory.Delete(AppDir & sFolder, True)
        Next
    End Sub

    Private Function RunMain(ParamArray aArgs() As String) As Threading.Thread
        Dim oThread As New Threading.Thread(Sub()
                                                SetCommandLine(aArgs)
                                                QUASAVIO.ModMain.Main()
                                            End Sub)
        oThread.SetApartmentState(Threading.ApartmentState.STA)
        oThread.IsBackground = True
        oThread.Start()
        Return oThread
    End Function

    ''' <summary>Gives My.Application (one for each thread) the arguments the program is started with.</summary>
    Private Shared Sub SetCommandLine(ParamArray aArgs() As String)
        Dim oMyProject As Type = GetType(QUASAVIO.FrmMain).Assembly.GetType("QUASAVIO.My.MyProject")
        Dim oApplication As Object = oMyProject.GetProperty("Application", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        oApplication.GetType().GetProperty("InternalCommandLine", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(oApplication, New ObjectModel.ReadOnlyCollection(Of String)(aArgs))
    End Sub

    Private Shared Sub CopyFolder(sFrom As String, sTo As String)
        Directory.CreateDirectory(sTo)
        For Each sFile As String In Directory.GetFiles(sFrom)
            File.Copy(sFile, Path.Combine(sTo, Path.GetFileName(sFile)), True)
        Next
        For Each sDir As String In Directory.GetDirectories(sFrom)
            CopyFolder(sDir, Path.Combine(sTo, Path.GetFileName(sDir)))
        Next
    End Sub

    ''' <summary>Runs code on the program's own thread and returns its result.</summary>
    Public Function Ui(Of T)(oFunc As Func(Of T)) As T
        Return DirectCast(Form.Invoke(oFunc), T)
    End Function

    Public Sub Ui(oAction As Action)
        Form.Invoke(oAction)
    End Sub

    ''' <summary>Waits (up to iTimeoutMs) until the condition, checked on the program's thread when it has a window, holds.</summary>
    Public Sub WaitFor(oCondition As Func(Of Boolean), Optional iTimeoutMs As Integer = 30000)
        Dim oWatch As Stopwatch = Stopwatch.StartNew()
        Do
            If MDIForm IsNot Nothing AndAlso MDIForm.IsHandleCreated AndAlso Ui(oCondition) Then Exit Sub
            Assert.True(oWatch.ElapsedMilliseconds < iTimeoutMs, "timed out waiting")
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>Waits for an open dialog of the type and answers it on its own thread.</summary>
    Public Shared Sub AnswerDialog(Of TForm As System.Windows.Forms.Form)(oAnswer As Action(Of TForm), Optional iTimeoutMs As Integer = 30000)
        Dim oWatch As Stopwatch = Stopwatch.StartNew()
        Do
            Dim oDialog As TForm = Application.OpenForms.OfType(Of TForm)().FirstOrDefault(Function(f) f.Visible AndAlso f.IsHandleCreated)
            If oDialog IsNot Nothing Then
                oDialog.Invoke(Sub() oAnswer(oDialog))
                Exit Sub
            End If
            Assert.True(oWatch.ElapsedMilliseconds < iTimeoutMs, "no " & GetType(TForm).Name & " opened")
            Threading.Thread.Sleep(100)
        Loop
    End Sub
End Class

''' <summary>What the test classes of the main window share: the running program, a user's events on its controls and its log.</summary>
Public MustInherit Class MainWindowTestBase

    Protected ReadOnly m_oApp As MainWindowFixture
    Protected Shared ReadOnly LogPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "QUASAVIOLog.txt")

    Protected Sub New(oApp As MainWindowFixture)
        m_oApp = oApp
    End Sub

    ''' <summary>Calls a control's protected event method (OnClick, OnKeyDown, ...) as Windows Forms does for a user.</summary>
    Protected Shared Sub Raise(oControl As Control, sMethod As String, oArgs As EventArgs)
        oControl.GetType().GetMethod(sMethod, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {oArgs.GetType()}, Nothing).Invoke(oControl, {oArgs})
    End Sub

    ''' <summary>Waits for the program's message box, presses its OK button and returns its prompt.</summary>
    Protected Shared Function AnswerMessageBox() As String
        Dim sPrompt As String = Nothing
        MainWindowFixture.AnswerDialog(Of QUASAVIO.Objects.UserControls.Msgbox.Form.MsgboxForm)(
            Sub(m)
                sPrompt = m.Controls("Lbl_Prompt").Text
                m.AcceptButton.PerformClick()
            End Sub)
        Return sPrompt
    End Function

    ''' <summary>What the program logged after its first lStart bytes, read without blocking its writes.</summary>
    Protected Shared Function LogSince(lStart As Long) As String
        Using oStream As New FileStream(LogPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            oStream.Seek(lStart, SeekOrigin.Begin)
            Return New StreamReader(oStream).ReadToEnd()
        End Using
    End Function
End Class
