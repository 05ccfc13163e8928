' The settings dialog as the main window's Settings button opens it: each tab's values, Save Changes
' and what the main window takes from them.
<Collection("Main window")>
Public Class SettingsTests
    Inherits MainWindowTestBase
    Implements IDisposable

    ''' <summary>
    ''' A clone of the live settings taken before any test change; Dispose makes it the live
    ''' settings again.
    ''' </summary>
    Private ReadOnly m_oSaved As SavedSettings
    ''' <summary>
    ''' The file that saving writes; tests read it to check what was stored.
    ''' </summary>
    Private ReadOnly m_sConfig As String = MainWindowFixture.AppDir & "Settings/QUASAVIO.Objects.MySettings.SavedSettings.config"

    Public Sub New(oApp As MainWindowFixture)
        MyBase.New(oApp)
        'The output types' default folder, which Save Changes needs to exist
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic))
        ' Cloned on the UI thread, where the settings are used.
        m_oSaved = m_oApp.Ui(Function() DirectCast(MySettings.Clone(), SavedSettings))
    End Sub

    ''' <summary>Puts the settings back as they were and lets the main window take them through the dialog (which applies the fade flags only when they change).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The original fade flags are set aside, because the next lines overwrite them in
        ' m_oSaved.
        Dim bFadeIn As Boolean = m_oSaved.AllowFadeIn
        Dim bFadeOut As Boolean = m_oSaved.AllowFadeOut
        m_oApp.Ui(Sub()
                      ' m_oSaved receives the flags now in force, so the dialog starts from the
                      ' current state; setting the original flags in the dialog then counts as a
                      ' change whenever a test altered them.
                      m_oSaved.AllowFadeIn = MySettings.AllowFadeIn
                      m_oSaved.AllowFadeOut = MySettings.AllowFadeOut
                      ' The restored clone becomes the live settings before the dialog opens, so
                      ' the dialog shows and saves those values.
                      SharedElements.Objects.MySettings = m_oSaved
                  End Sub)
        OpenSettings(Sub(f)
                         f.Chk_FadingIn_Enabled.Checked = bFadeIn
                         f.UltraCheckEditor1.Checked = bFadeOut
                         f.Cmd_Close.PerformClick()
                     End Sub)
    End Sub

    ''' <summary>Clicks the main window's Settings button and answers the dialog it opens; then waits until the main window has taken the dialog's settings, unless told not to.</summary>
    Private Sub OpenSettings(oAnswer As Action(Of QUASAVIO.FrmSettings), Optional bWaitForClose As Boolean = True)
        Dim oClosed As New Threading.ManualResetEventSlim()
        ' BeginInvoke queues the click and returns, so this thread stays free to answer the
        ' dialog. The event is set only once PerformClick has returned.
        m_oApp.Form.BeginInvoke(Sub()
                                    m_oApp.Form.Cmd_ViewSettings.PerformClick()
                                    oClosed.Set()
                                End Sub)
        MainWindowFixture.AnswerDialog(Of QUASAVIO.FrmSettings)(oAnswer)
        ' When bWaitForClose is False, the caller still has prompts or the dialog itself to
        ' answer, and the event is not waited on.
        If bWaitForClose Then Assert.True(oClosed.Wait(30000), "the settings dialog did not close")
    End Sub

    <Fact>
    Public Sub DevicesChosenInTheDialogAreWhatTheMainWindowRecordsFromAndPlaysToAndAreSavedWithTheCustomGainItsVolumeTestSet()
        ' The current channel and format are kept so they can be restored at the end.
        Dim aOld() As Integer = m_oApp.Ui(Function() New Integer() {m_oApp.Form.SelectedChannelID, m_oApp.Form.SelectedFormatID})
        ' Channel 1's volume is set to 73 so the volume test of that channel finds it.
        m_oApp.Ui(Sub() m_oApp.Form.AURecorder.SetInputDeviceChannelVolume(m_oApp.Form.SelectedDeviceID, 1, 73))
        OpenSettings(Sub(f)
                         f.TabControl_Main.SelectedTab = f.Tab_Devices.Tab
                         Assert.Equal("Stand-in input device", f.Cbo_Devices.Text)
                         Assert.Equal("Stand-in output device", f.Cbo_PlaybackDevice.Text)
                         f.Cbo_DeviceChannels.SelectedIndex = 1
                         f.Cbo_DeviceFormats.SelectedIndex = 3
                         ' The main window follows the dialog's choices before anything is saved.
                         Assert.Equal(1, m_oApp.Form.SelectedChannelID)
                         Assert.Equal(3, m_oApp.Form.SelectedFormatID)
                     End Sub, False)
        'The main window's volume test of the new channel makes its volume the Custom gain before Save
        m_oApp.WaitFor(Function() SharedElements.Objects.MySettings.PresetGain_Volume_6 = 73)
        MainWindowFixture.AnswerDialog(Of QUASAVIO.FrmSettings)(Sub(f) f.Cmd_Close.PerformClick())
        ' The wait checks the open forms, because OpenSettings was told not to wait for the dialog
        ' to close.
        m_oApp.WaitFor(Function() Not Application.OpenForms.OfType(Of QUASAVIO.FrmSettings)().Any())
        Assert.Equal("Custom (73)", m_oApp.Ui(Function() m_oApp.Form.Cmd_PresetGain_Custom.Text))
        Dim sConfig As String = File.ReadAllText(m_sConfig)
        ' The trailing "<" makes the match exact, so, for example, a value of 10 would not match
        ' "1".
        Assert.Contains("<SelectedSoundCardChannelID>1<", sConfig)
        Assert.Contains("<SelectedSoundCardFormatID>3<", sConfig)
        Assert.Contains("<PresetGain_Volume_6>73<", sConfig)
        m_oApp.Ui(Sub()
                      ' Puts the channel and format back; this starts another volume test, which
                      ' the last wait lets finish.
                      m_oApp.Form.SelectedChannelID = aOld(0)
                      m_oApp.Form.SelectedFormatID = aOld(1)
                  End Sub)
        'The volume test that the channel's change started saves the settings when it ends
        m_oApp.WaitFor(Function() m_oApp.Form.Cmd_PresetGain_Custom.Enabled)
    End Sub

    <Fact>
    Public Sub RecordingTabOutputTypesAndOptionsAreSaved()
        ' A unique temporary folder that exists, so saving accepts it for the WMA row.
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), "quasavio-settings-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sFolder)
        OpenSettings(Sub(f)
                         f.TabControl_Main.SelectedTab = f.Tab_Recording.Tab
                         Dim oGrid As Infragistics.Win.UltraWinGrid.UltraGrid = f.Grid_OutputTypes
                         'The folder's "..." button column stands right after the folder
                         Assert.Equal(oGrid.Columns("FolderPath").DisplayIndex + 1, oGrid.Columns("PATH").DisplayIndex)
                         'WMA (the third row): only its own frequency is offered, and its description is not editable
                         oGrid.CurrentCell = GridCell(oGrid, 2, "Frequency")
                         ' BeginEdit opens the Frequency cell's value list, which holds only
                         ' 44100.
                         oGrid.BeginEdit(False)
                         Assert.Equal(New Integer() {44100}, oGrid.ActiveCell.ValueList.ValueListItems.Cast(Of Infragistics.Win.ValueListItem).Select(Function(i) CInt(i.DataValue)).ToArray())
                         oGrid.CurrentCell = GridCell(oGrid, 2, "Description")
                         ' BeginEdit returns False when the cell cannot be edited.
                         Assert.False(oGrid.BeginEdit(False))
                         'WAV (the first row): 22050 picked from its list, and the WMA row made active
                         oGrid.CurrentCell = GridCell(oGrid, 0, "Frequency")
                         oGrid.BeginEdit(False)
                         ' The grid's frequency list is the non-public field m_oDropDown, read by
                         ' reflection.
                         Dim oDropDown As ContextMenuStrip = DirectCast(GetType(Infragistics.Win.UltraWinGrid.UltraGrid).GetField("m_oDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(oGrid), ContextMenuStrip)
                         ' Raising OnItemClicked with the "22050" item picks it as a user click
                         ' would.
                         Raise(oDropDown, "OnItemClicked", New ToolStripItemClickedEventArgs(oDropDown.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "22050")))
                         oDropDown.Close()
                         oGrid.Rows(2).Cells("IsActive").Value = True
                         ' Queued with BeginInvoke, so the folder browser opens only after this
                         ' answer returns, leaving the test thread free for ChooseFolder.
                         f.BeginInvoke(Sub() Raise(oGrid, "OnCellContentClick", New DataGridViewCellEventArgs(oGrid.Columns("PATH").Index, 2)))
                     End Sub, False)
        ChooseFolder(sFolder)
        ' The dialog is still open after the folder is chosen, so it is answered again.
        MainWindowFixture.AnswerDialog(Of QUASAVIO.FrmSettings)(Sub(f)
                                                                     f.Cbo_MoreInfo_Genre.Value = 17
                                                                     f.Cbo_RecordedItemsDelete_Action.Value = 2
                                                                     f.Cbo_IgnoreUnderXsecs.Value = 10
                                                                     f.UltraCheckEditor2.Checked = Not f.UltraCheckEditor2.Checked
                                                                     f.UltraCheckEditor3.Checked = Not f.UltraCheckEditor3.Checked
                                                                     f.QuasavioCheckEditor4.Checked = False
                                                                     ' ValidateChildren pushes the edited values through
                                                                     ' validation before the click reads them.
                                                                     f.ValidateChildren()
                                                                     f.Cmd_Close.PerformClick()
                                                                 End Sub)
        m_oApp.Ui(Sub()
                      With SharedElements.Objects.MySettings
                          Assert.Equal(22050, .OutputTypesColl(0).Frequency)
                          Assert.True(.OutputTypesColl(2).IsActive)
                          Assert.Equal(sFolder, .OutputTypesColl(2).FolderPath)
                          Assert.Equal(17, .DefaultGenreID)
                          Assert.Equal(2, .RecordItemsDeleteAction)
                          Assert.Equal(10, .IgnoreRecordingsUnderXSecs)
                          Assert.NotEqual(m_oSaved.CreateAlbumNameDirectory, .CreateAlbumNameDirectory)
                          Assert.NotEqual(m_oSaved.OverwriteFilesOnRecord, .OverwriteFilesOnRecord)
                          Assert.False(.ShowHelpTooltips)
                      End With
                  End Sub)
        ' The folder must also appear in the file that saving wrote.
        Assert.Contains(sFolder, File.ReadAllText(m_sConfig))
        ' The folder is still empty, so a non-recursive delete is enough.
        Directory.Delete(sFolder)
    End Sub

    <Fact>
    Public Sub AnActiveOutputTypeWithoutAnExistingFolderIsRefusedAndTheDialogStaysOpen()
        ' The first output type points at a folder that does not exist, so saving must refuse it.
        m_oApp.Ui(Sub() SharedElements.Objects.MySettings.OutputTypesColl(0).FolderPath = "/no/such/folder")
        OpenSettings(Sub(f)
                         f.Txt_Preset_Caption_1.Text = "Not saved"
                         ' Queued, so the click and the warning it shows run after this answer
                         ' returns, letting AnswerMessageBox answer the warning.
                         f.BeginInvoke(Sub() f.Cmd_Close.PerformClick())
                     End Sub, False)
        Dim sPrompt As String = AnswerMessageBox()
        Assert.StartsWith("Warning: The folder path specified for output type 'Microsoft WAV' does not exist!", sPrompt)
        ' Closed directly, not through Cmd_Close, so nothing is saved.
        MainWindowFixture.AnswerDialog(Of QUASAVIO.FrmSettings)(Sub(f) f.Close())
        Assert.Equal(m_oSaved.PresetGain_Caption_1, m_oApp.Ui(Function() SharedElements.Objects.MySettings.PresetGain_Caption_1))
    End Sub

    <Fact>
    Public Sub FadeMp3GainMediaAndSilenceTabsReachTheMainWindow()
        Dim sTooltip As String = Nothing
        OpenSettings(Sub(f)
                         f.TabControl_Main.SelectedTab = f.Tab_Fading.Tab
                         f.Chk_FadingIn_Enabled.Checked = True
                         f.UltraNumericEditor3.Value = 3
                         f.UltraNumericEditor4.Value = 7
                         f.Opt_FadeIn_Exponential.Checked = True
                         f.Opt_FadeOut_Smooth.Checked = True
                         Assert.False(f.Opt_FadeIn_Linear.Checked)
                         Assert.Equal(2, CurveShown(f.Panel_FadeIn))
                         Assert.Equal(4, CurveShown(f.Panel_FadeOut))
                         ' The handler takes the tooltip text ByRef and copies it into sTooltip.
                         AddHandler f.Chk_FadeOut_ContinueRec.BeforeTooltipIsShown, Sub(s As Object, ByRef sText As String) sTooltip = sText
                         ' Raising OnMouseEnter triggers the tooltip for the box.
                         Raise(f.Chk_FadeOut_ContinueRec, "OnMouseEnter", EventArgs.Empty)

                         f.TabControl_Main.SelectedTab = f.Tab_MP3Encoding.Tab
                         f.Opt_MP3Encoding_VBR.Checked = True
                         ' Choosing VBR enables the VBR bitrate list and disables the CBR/ABR one.
                         Assert.True(f.Cbo_Mp3Encoding_VBR_Bits.Enabled)
                         Assert.False(f.Cbo_Mp3Encoding_CBR_ABR_Bits.Enabled)
                         f.Cbo_Mp3Encoding_VBR_Bits.Value = SavedSettings.eMP3_VBR_Bitrate.Insane

                         f.TabControl_Main.SelectedTab = f.Tab_GainAdjustment.Tab
                         f.Txt_Preset_Caption_1.Text = "Loud"
                         f.Track_Preset1.Value = 60
                         Assert.Equal("60", f.Lbl_Preset1_Val.Text)
                         f.Opt_Gain_SoftwareOnly.Checked = True

                         f.TabControl_Main.SelectedTab = f.UltraTabPageControl1.Tab
                         f.UltraNumericEditor1.Value = 4
                         f.TabControl_Main.SelectedTab = f.Tab_SilenceDetection.Tab
                         f.QuasavioCheckEditor1.Checked = True
                         f.QuasavioNumericTextbox2.Value = 900
                         f.ValidateChildren()
                         f.Cmd_Close.PerformClick()
                     End Sub)
        Assert.EndsWith("Fade Out is set to 7 seconds", sTooltip)
        m_oApp.Ui(Sub()
                      With SharedElements.Objects.MySettings
                          Assert.Equal(2, .FadeInCurveType)
                          Assert.Equal(4, .FadeOutCurveType)
                          Assert.Equal(3, .GainAdjustmentTarget)
                          Assert.Equal(4, .Playback_SmallSkip)
                          Assert.Equal(900, .SilenceDetectionMustExceedMarkerForXMilliSeconds_Start)
                      End With
                      ' A new recorded item's MP3 options end with the chosen VBR preset.
                      Assert.EndsWith(" --preset insane", RecordedItem.GetNewRecordedItem("/a.wav").GetMP3TagOptions())
                      Assert.StartsWith("Loud", m_oApp.Form.Cmd_PresetGain_1.Text)
                      Assert.Contains("60", m_oApp.Form.Cmd_PresetGain_1.Text)
                      Assert.Equal("3s Fade In", m_oApp.Form.Cmd_StartRecordingFadeIn.Text)
                      Assert.True(m_oApp.Form.HTFRVUMeterSkinIN.IsSilenceDetectionActive)
                  End Sub)
    End Sub

    <Fact>
    Public Sub AboutTabShowsTheLicenceRefusesASerialAndLogsALinkThatCannotBeOpened()
        ' The log length before the test; LogSince returns only the text added after it.
        Dim iLogLength As Long = New FileInfo(LogPath).Length
        OpenSettings(Sub(f)
                         f.TabControl_Main.SelectedTab = f.Tab_AboutUs.Tab
                         Assert.Equal("1.0.0.0", f.Lbl_VersionInfo.Text)
                         Assert.Equal("None", f.Lbl_SerialNum.Text)
                         Assert.Equal("Expired", f.Lbl_SerialExpiry.Text)
                         Assert.Equal("Unregistered - trial expired", f.Lbl_SerialStatus.Text)
                         f.Txt_SerialNewSerial.Text = "ABCD-1234"
                         f.Cmd_SerialRegister.PerformClick()
                         ' After the register click the status label changes to the refusal text.
                         Assert.Equal("The serial number was refused", f.Lbl_SerialStatus.Text)
                         ' Each link is raised with its first link, as a click on it would do.
                         Raise(f.Link_OpenWeb, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.Link_OpenWeb.Links(0)))
                         Raise(f.Link_PurchaseApp, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.Link_PurchaseApp.Links(0)))
                         f.Close()
                     End Sub)
        'No browser opens here: Mono's shell start fails, and each failure is logged
        Dim sAdded As String = LogSince(iLogLength)
        Assert.Contains("Link_OpenWeb_LinkClicked", sAdded)
        Assert.Contains("Link_PurchaseApp_LinkClicked", sAdded)
    End Sub

    Private Shared Function GridCell(oGrid As DataGridView, iRow As Integer, sColumn As String) As DataGridViewCell
        ' Looks up the column's index by name, then takes that cell from the row.
        Return oGrid.Rows(iRow).Cells(oGrid.Columns(sColumn).Index)
    End Function

    ''' <summary>The curve type the curve designer on the panel shows.</summary>
    Private Shared Function CurveShown(oPanel As Control) As Integer
        ' The control is found by type name; First throws if the panel holds no CurveView.
        Dim oView As Control = oPanel.Controls.Cast(Of Control).First(Function(c) c.GetType().Name = "CurveView")
        ' GetField with no binding flags finds only public fields, so CurveType must be public.
        Return CInt(oView.GetType().GetField("CurveType").GetValue(oView))
    End Function

    ''' <summary>Picks the folder in the folder browser the grid's '…' button opened, then OK.</summary>
    Private Sub ChooseFolder(sFolder As String)
        ' The folder browser is recognised as a visible open form that contains a TreeView.
        Dim oFind As Func(Of Form) = Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Controls.OfType(Of TreeView).Any())
        m_oApp.WaitFor(Function() oFind() IsNot Nothing)
        m_oApp.Ui(Sub()
                      Dim oDialog As Form = oFind()
                      ' The form's non-public "owner" field holds the FolderBrowserDialog whose
                      ' SelectedPath is set before OK is clicked.
                      Dim oFolderDialog As FolderBrowserDialog = oDialog.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(oDialog)
                      oFolderDialog.SelectedPath = sFolder
                      oDialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                  End Sub)
    End Sub
End Class
