' The settings dialog as the main window's Settings button opens it: each tab's values, Save Changes
' and what the main window takes from them.
<Collection("Main window")>
Public Class SettingsTests
    Implements IDisposable

    Private ReadOnly m_oApp As MainWindowFixture
    Private ReadOnly m_oSaved As SavedSettings
    Private ReadOnly m_sConfig As String = MainWindowFixture.AppDir & "Settings/QUASAVIO.Objects.MySettings.SavedSettings.config"

    Public Sub New(oApp As MainWindowFixture)
        m_oApp = oApp
        'The output types' default folder, which Save Changes needs to exist
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic))
        m_oSaved = m_oApp.Ui(Function() DirectCast(MySettings.Clone(), SavedSettings))
    End Sub

    ''' <summary>Puts the settings back as they were and lets the main window take them through the dialog.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_oApp.Ui(Sub() SharedElements.Objects.MySettings = m_oSaved)
        OpenSettings(Sub(f) f.Cmd_Close.PerformClick())
    End Sub

    ''' <summary>Clicks the main window's Settings button and answers the dialog it opens.</summary>
    Private Sub OpenSettings(oAnswer As Action(Of QUASAVIO.FrmSettings))
        m_oApp.Form.BeginInvoke(Sub() m_oApp.Form.Cmd_ViewSettings.PerformClick())
        MainWindowFixture.AnswerDialog(Of QUASAVIO.FrmSettings)(oAnswer)
    End Sub

    <Fact>
    Public Sub DevicesChosenInTheDialogAreWhatTheMainWindowRecordsFromAndPlaysToAndAreSaved()
        Dim aOld() As Integer = m_oApp.Ui(Function() New Integer() {m_oApp.Form.SelectedChannelID, m_oApp.Form.SelectedFormatID})
        OpenSettings(Sub(f)
                         f.TabControl_Main.SelectedTab = f.Tab_Devices.Tab
                         Assert.Equal("Stand-in input device", f.Cbo_Devices.Text)
                         Assert.Equal("Stand-in output device", f.Cbo_PlaybackDevice.Text)
                         f.Cbo_DeviceChannels.SelectedIndex = 1
                         f.Cbo_DeviceFormats.SelectedIndex = 3
                         Assert.Equal(1, m_oApp.Form.SelectedChannelID)
                         Assert.Equal(3, m_oApp.Form.SelectedFormatID)
                         f.Cmd_Close.PerformClick()
                     End Sub)
        Dim sConfig As String = File.ReadAllText(m_sConfig)
        Assert.Contains("<SelectedSoundCardChannelID>1<", sConfig)
        Assert.Contains("<SelectedSoundCardFormatID>3<", sConfig)
        m_oApp.Ui(Sub()
                      m_oApp.Form.SelectedChannelID = aOld(0)
                      m_oApp.Form.SelectedFormatID = aOld(1)
                  End Sub)
    End Sub

    <Fact>
    Public Sub AboutTabShowsTheLicenceRefusesASerialAndLogsALinkThatCannotBeOpened()
        Dim sLog As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "QUASAVIOLog.txt")
        Dim iLogLength As Long = New FileInfo(sLog).Length
        OpenSettings(Sub(f)
                         f.TabControl_Main.SelectedTab = f.Tab_AboutUs.Tab
                         Assert.Equal("1.0.0.0", f.Lbl_VersionInfo.Text)
                         Assert.Equal("None", f.Lbl_SerialNum.Text)
                         Assert.Equal("Expired", f.Lbl_SerialExpiry.Text)
                         Assert.Equal("Unregistered - trial expired", f.Lbl_SerialStatus.Text)
                         f.Txt_SerialNewSerial.Text = "ABCD-1234"
                         f.Cmd_SerialRegister.PerformClick()
                         Assert.Equal("The serial number was refused", f.Lbl_SerialStatus.Text)
                         ClickLink(f.Link_OpenWeb)
                         ClickLink(f.Link_PurchaseApp)
                         f.Close()
                     End Sub)
        'No browser opens here: Mono's shell start fails, and each failure is logged
        Dim sAdded As String
        Using oStream As New FileStream(sLog, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            oStream.Seek(iLogLength, SeekOrigin.Begin)
            sAdded = New StreamReader(oStream).ReadToEnd()
        End Using
        Assert.Contains("Link_OpenWeb_LinkClicked", sAdded)
        Assert.Contains("Link_PurchaseApp_LinkClicked", sAdded)
    End Sub

    ' What the user does with the mouse, where the control offers no public way to do it.
    Private Shared Sub ClickCellButton(oGrid As Infragistics.Win.UltraWinGrid.UltraGrid, iRow As Integer)
        oGrid.GetType().GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oGrid, {New DataGridViewCellEventArgs(oGrid.Columns("PATH").Index, iRow)})
    End Sub

    Private Shared Function GridCell(oGrid As DataGridView, iRow As Integer, sColumn As String) As DataGridViewCell
        Return oGrid.Rows(iRow).Cells(oGrid.Columns(sColumn).Index)
    End Function

    Private Shared Sub ClickLink(oLink As LinkLabel)
        oLink.GetType().GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oLink, {New LinkLabelLinkClickedEventArgs(oLink.Links(0))})
    End Sub

    Private Shared Sub RaiseMouseEnter(oControl As Control)
        GetType(Control).GetMethod("OnMouseEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oControl, {EventArgs.Empty})
    End Sub

    ''' <summary>The curve type the curve designer on the panel shows.</summary>
    Private Shared Function CurveShown(oPanel As Control) As Integer
        Dim oView As Control = oPanel.Controls.Cast(Of Control).First(Function(c) c.GetType().Name = "CurveView")
        Return CInt(oView.GetType().GetField("CurveType").GetValue(oView))
    End Function

    ''' <summary>Picks the folder in the folder browser the grid's '…' button opened, then OK.</summary>
    Private Sub ChooseFolder(sFolder As String)
        Dim oFind As Func(Of Form) = Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Controls.OfType(Of TreeView).Any())
        m_oApp.WaitFor(Function() oFind() IsNot Nothing)
        m_oApp.Ui(Sub()
                      Dim oDialog As Form = oFind()
                      Dim oTree As Object = oDialog.Controls.OfType(Of TreeView).First()
                      oTree.SelectedPath = sFolder
                      oDialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                  End Sub)
    End Sub
End Class
