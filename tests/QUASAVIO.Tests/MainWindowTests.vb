''' <summary>Test classes that put sound files of their own on the history: a folder for them, and the list cleared afterwards.</summary>
Public MustInherit Class HistoryTestBase
    Inherits MainWindowTestBase
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own folder under the temp path, named with a GUID in "N" form (32 hex
    ''' digits, no hyphens), so sound files from different tests never share a folder and Dispose
    ''' can remove the whole tree.
    ''' </summary>
    Protected ReadOnly m_sDir As String = Path.Combine(Path.GetTempPath(), "QUASAVIOHistory" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' xUnit builds a new instance for every test, so the folder is created fresh before any
    ''' MakeSound or DropFiles call writes into it.
    ''' </summary>
    Protected Sub New(oApp As MainWindowFixture)
        MyBase.New(oApp)
        Directory.CreateDirectory(m_sDir)
    End Sub

    ''' <summary>
    ''' The history is cleared first, through the form's own button on the UI thread, so no listed
    ''' entry still points into the folder that is deleted next with all its contents.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_oApp.Ui(Sub() m_oApp.Form.Cmd_ClearRecentlyRecorded.PerformClick())
        Directory.Delete(m_sDir, True)
    End Sub

    ''' <summary>
    ''' Runs ffmpeg on a lavfi filter: by default a 3 second 440 Hz sine, written as stereo (-ac 2)
    ''' and overwritten if present (-y); the output format follows the extension of sName, so
    ''' "b.mp3" gives an MP3. It blocks until ffmpeg exits and returns the full path.
    ''' </summary>
    Protected Function MakeSound(sName As String, Optional sFilter As String = "sine=frequency=440:duration=3") As String
        Dim sFile As String = Path.Combine(m_sDir, sName)
        Using oProcess As Process = Process.Start(New ProcessStartInfo("ffmpeg", "-loglevel error -y -f lavfi -i """ & sFilter & """ -ac 2 """ & sFile & """") With {.UseShellExecute = False})
            oProcess.WaitForExit()
        End Using
        Return sFile
    End Function

    ''' <summary>Drops the files on the history grid and waits until the expected ones are listed.</summary>
    Protected Sub DropFiles(aExpected() As String, ParamArray aFiles() As String)
        ' Calls the grid's OnDragDrop on the UI thread with a FileDrop object holding every given
        ' path as passed, duplicates and non-audio files included, so the program's drop handler
        ' does all the filtering.
        m_oApp.Ui(Sub() Raise(m_oApp.Form.Grid_RecentlyRecorded, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, aFiles), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        ' The row count must also equal RecentlyRecorded.Count, because the collection can hold
        ' the new items before the bound grid shows them; waiting on both keeps later row lookups
        ' from missing a row.
        m_oApp.WaitFor(Function() aExpected.All(Function(s) RecentlyRecorded.Exists(s)) AndAlso m_oApp.Form.Grid_RecentlyRecorded.Rows.Count = RecentlyRecorded.Count)
    End Sub

    ''' <summary>Activates the row of the file as a click does and waits for the player and File Details.</summary>
    Protected Function SelectRow(sFile As String) As Infragistics.Win.UltraWinGrid.UltraGridRow
        ' Looks up the row by the Path of its bound RecordedItem on the UI thread; First throws if
        ' the file was never listed.
        Dim oRow As Infragistics.Win.UltraWinGrid.UltraGridRow = m_oApp.Ui(Function() m_oApp.Form.Grid_RecentlyRecorded.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).First(Function(r) DirectCast(r.ListObject, RecordedItem).Path = sFile))
        ' Setting ActiveRow is what a click on the row does; the form then loads the file into the
        ' player and File Details.
        m_oApp.Ui(Sub() m_oApp.Form.Grid_RecentlyRecorded.ActiveRow = oRow)
        ' Loading finishes after ActiveRow is set, so this waits until File Details holds this
        ' very item (reference equality) and the playback panel and Play button are enabled.
        m_oApp.WaitFor(Function() m_oApp.Form.Recording_FileInfo.RecordedItem Is oRow.ListObject AndAlso m_oApp.Form.Panel_Playback.Enabled AndAlso m_oApp.Form.Cmd_Playback_Play.Enabled)
        Return oRow
    End Function
End Class

' The main window's gain, history, file details, playback, message, skin and advert jobs, run
' through FrmMain's own handlers by its controls. Recordings reach the history through the
' program's drop handler, from sound files made with ffmpeg in a folder of the test's own.
<Collection("Main window")>
Public Class MainWindowTests
    Inherits HistoryTestBase

    ''' <summary>
    ''' Tests in the "Main window" collection share one fixture and one form, and xUnit runs them
    ''' one after another.
    ''' </summary>
    Public Sub New(oApp As MainWindowFixture)
        MyBase.New(oApp)
    End Sub

    <Fact>
    Public Sub GainSlidersArrowsAndPresetsSetTheRecorderShowTheSoftwareGainAndHighlightTheMatchingPreset()
        ' The whole test runs inside one UI-thread call, so each click's handler has finished
        ' before the next assertion reads the controls.
        m_oApp.Ui(Sub()
                      With m_oApp.Form
                          ' The starting slider values and gain target are kept here and put back
                          ' in the Finally block.
                          Dim iSoftware As Integer = .Track_SoftwareGain.Value, iHardware As Integer = .Track_HardwareGain.Value, iTarget As Integer = MySettings.GainAdjustmentTarget
                          Try
                          ' With SoftwareOnly, presets move only the software slider, so preset 3
                          ' is expected to give 80 there, shown as "+8.0 DB" (the slider value
                          ' over ten).
                          MySettings.GainAdjustmentTarget = SavedSettings.eGainAdjustmentTarget.SoftwareOnly
                          .Cmd_PresetGain_3.PerformClick()
                          Assert.Equal(80, .Track_SoftwareGain.Value)
                          Assert.Equal(80, MySettings.LastGainPerc_Linear)
                          Assert.Equal("Orange", .Cmd_PresetGain_3.StyleSetName)
                          Assert.Equal("+8.0 DB", .Lbl_AutoGain_Value.Text)
                          ' Two steps up and one down leave a net change of one: 80 becomes 81,
                          ' shown as "+8.1 DB", and the test expects preset 3 to stay highlighted.
                          Raise(.Pic_Track_AutoGainDB_Up, "OnClick", EventArgs.Empty)
                          Raise(.Pic_Track_AutoGainDB_Up, "OnClick", EventArgs.Empty)
                          Raise(.Pic_Track_AutoGainDB_Down, "OnClick", EventArgs.Empty)
                          Assert.Equal(81, .Track_SoftwareGain.Value)
                          Assert.Equal("+8.1 DB", .Lbl_AutoGain_Value.Text)
                          Assert.Equal("Orange", .Cmd_PresetGain_3.StyleSetName)

                          ' With HardwareFirst, the preset goes to the device channel volume, so
                          ' preset 5 is read back from the recorder as 50.
                          MySettings.GainAdjustmentTarget = SavedSettings.eGainAdjustmentTarget.HardwareFirst
                          .Cmd_PresetGain_5.PerformClick()
                          Assert.Equal(50, .AURecorder.GetInputDeviceChannelVolume(.SelectedDeviceID, .SelectedChannelID))
                          ' Two steps up and one down give 51; the value is expected in
                          ' PresetGain_Volume_6 with the Custom button highlighted and preset 5 no
                          ' longer styled.
                          Raise(.Pic_Track_ChannelVol_Up, "OnClick", EventArgs.Empty)
                          Raise(.Pic_Track_ChannelVol_Up, "OnClick", EventArgs.Empty)
                          Raise(.Pic_Track_ChannelVol_Down, "OnClick", EventArgs.Empty)
                          Assert.Equal(51, .AURecorder.GetInputDeviceChannelVolume(.SelectedDeviceID, .SelectedChannelID))
                          Assert.Equal(51, MySettings.PresetGain_Volume_6)
                          Assert.Equal("Orange", .Cmd_PresetGain_Custom.StyleSetName)
                          Assert.Null(.Cmd_PresetGain_5.StyleSetName)
                          Finally
                              'The recording tests record at the gains the program starts with
                              .Track_SoftwareGain.Value = iSoftware
                              ' Restores hardware gain and gain target as well, so later tests
                              ' start with the program's starting values.
                              .Track_HardwareGain.Value = iHardware
                              MySettings.GainAdjustmentTarget = iTarget
                          End Try
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub ChangingTheChannelTestsItsVolumeAndTheHardwareSliderTakesIt()
        ' 1 - iChannel swaps channel 0 and 1, so the test moves to the other of the two channels
        ' and back.
        Dim iChannel As Integer = m_oApp.Ui(Function() m_oApp.Form.SelectedChannelID)
        m_oApp.Ui(Sub()
                      ' The other channel's volume is set to 60 before switching, so the value the
                      ' slider takes afterwards can be recognised.
                      m_oApp.Form.AURecorder.SetInputDeviceChannelVolume(m_oApp.Form.SelectedDeviceID, 1 - iChannel, 60)
                      m_oApp.Form.SelectedChannelID = 1 - iChannel
                      ' The hardware slider is expected to be disabled at once after the switch,
                      ' while the new channel is tested.
                      Assert.False(m_oApp.Form.Track_HardwareGain.Enabled)
                  End Sub)
        ' The test then waits for the slider and the first preset to be enabled again before
        ' checking the value.
        m_oApp.WaitFor(Function() m_oApp.Form.Track_HardwareGain.Enabled AndAlso m_oApp.Form.Cmd_PresetGain_1.Enabled)
        m_oApp.Ui(Sub()
                      Assert.Equal(60, m_oApp.Form.Track_HardwareGain.Value)
                      ' Switches back and waits for the slider again, so the next test does not
                      ' find it disabled.
                      m_oApp.Form.SelectedChannelID = iChannel
                  End Sub)
        m_oApp.WaitFor(Function() m_oApp.Form.Track_HardwareGain.Enabled)
    End Sub

    <Fact>
    Public Sub DroppedAudioFilesAreListedOnceSelectingLoadsThemAndDeleteAsksOrFollowsTheSetting()
        ' Two audio files made from the same tone plus a one-byte text file, all in the test's
        ' folder.
        Dim sWav As String = MakeSound("a.wav"), sMp3 As String = MakeSound("b.mp3"), sText As String = Path.Combine(m_sDir, "c.txt")
        File.WriteAllText(sText, "x")
        ' The wav is dropped twice and the text file once; only the wav and the mp3 are expected
        ' in the list.
        DropFiles({sWav, sMp3}, sWav, sMp3, sText, sWav)
        Assert.False(RecentlyRecorded.Exists(sText))
        ' The duplicate is listed once and the text file not at all, giving a count of two.
        Assert.Equal(2, RecentlyRecorded.Count)

        SelectRow(sWav)
        m_oApp.Ui(Sub()
                      With m_oApp.Form
                          ' The last five characters of the length label are compared, matching
                          ' the 3 second tone as "00:03".
                          Assert.Equal("00:03", .Lbl_Playback_TotalLen.Text.Substring(.Lbl_Playback_TotalLen.Text.Length - 5))
                          ' The item's artist is expected to read "a", the file's name without its
                          ' extension.
                          Assert.Equal("a", DirectCast(.Recording_FileInfo.RecordedItem, RecordedItem).Artist)
                          ' A double click on a cell of the active row is expected to switch to
                          ' the File Details tab; the test then switches back so the grid gets the
                          ' next key event.
                          Raise(.Grid_RecentlyRecorded, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, .Grid_RecentlyRecorded.ActiveRow.Index))
                          Assert.Same(.Tab_FileDetails.Tab, .TabControl_Main.SelectedTab)
                          .TabControl_Main.SelectedTab = .Tab_RecentlyRecorded.Tab
                      End With
                  End Sub)

        'Delete key with the prompt: Remove from List keeps the file
        MySettings.RecordItemsDeleteAction = SavedSettings.eRecordItemsDeletedAction.PromptForAnswer
        ' The Delete handler shows a modal message box, so it is queued with BeginInvoke; the Ui
        ' call returns at once and AnswerDialog can find the box and click it.
        m_oApp.Ui(Sub() m_oApp.Form.BeginInvoke(Sub() Raise(m_oApp.Form.Grid_RecentlyRecorded, "OnKeyDown", New KeyEventArgs(Keys.Delete))))
        MainWindowFixture.AnswerDialog(Of QUASAVIO.Objects.UserControls.Msgbox.Form.MsgboxForm)(Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = "Remove from List").PerformClick())
        ' "Remove from List" drops the entry but leaves the file on disk.
        m_oApp.WaitFor(Function() Not RecentlyRecorded.Exists(sWav))
        Assert.True(File.Exists(sWav))

        'The delete cell with the setting DeleteFile deletes the file
        MySettings.RecordItemsDeleteAction = SavedSettings.eRecordItemsDeletedAction.DeleteFile
        ' The wav is gone, so row 0 now holds the mp3; the click lands 2 px inside its DELETE
        ' cell.
        m_oApp.Ui(Sub()
                      Dim oGrid As DataGridView = m_oApp.Form.Grid_RecentlyRecorded
                      Dim oCell As Rectangle = oGrid.GetCellDisplayRectangle(oGrid.Columns("DELETE").Index, 0, False)
                      Raise(oGrid, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, oCell.X + 2, oCell.Y + 2, 0))
                  End Sub)
        ' With DeleteFile no prompt opens, so the handler has already run when the click returns
        ' and the test checks without waiting.
        Assert.False(RecentlyRecorded.Exists(sMp3))
        Assert.False(File.Exists(sMp3))
        ' The settings are shared across tests, so the prompt action is put back.
        MySettings.RecordItemsDeleteAction = SavedSettings.eRecordItemsDeletedAction.PromptForAnswer
    End Sub

    <Fact>
    Public Sub ClosingSavesTheHistoryColumnLayout()
        ' The layout file lives in the program's Settings folder and is named after the grid.
        Dim sLayout As String = MainWindowFixture.AppDir & "Settings" & Path.DirectorySeparatorChar & "GridLayout.Grid_RecentlyRecorded.config"
        m_oApp.Ui(Sub()
                      m_oApp.Form.Grid_RecentlyRecorded.DisplayLayout.Bands(0).Columns("Label").Width = 123
                      ' Calling the closing handler directly, with Cancel set in the arguments,
                      ' runs the layout save without closing the form the other tests share.
                      Raise(m_oApp.Form, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, True))
                  End Sub)
        ' Reading the file back shows the width of 123 was written.
        Assert.Equal(123, QUASAVIO.Objects.MySettings.GridLayoutColumnColl.LoadFromPath(sLayout).Find("Label").Width)
    End Sub

    <Fact>
    Public Sub OpenRecordingFolderHandsEachActiveFolderOnceToTheFileManager()
        'The program's call finds the stand-in in the current folder, the test's output folder, where each call reports
        Dim aOld() As String = Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "explorer.*.txt")
        Array.ForEach(aOld, AddressOf File.Delete)
        ' Reports are read fresh on each call and sorted by text, so their order of arrival does
        ' not matter.
        Dim oReports As Func(Of IEnumerable(Of String)) = Function() Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "explorer.*.txt").Select(Function(s) File.ReadAllText(s)).OrderBy(Function(s) s)
        Dim oTypes As MySettings.OutputTypesColl = MySettings.OutputTypesColl
        ' Each output type, its active flag and its folder are kept, to be restored in the Finally
        ' block.
        Dim aSaved = oTypes.Cast(Of MySettings.OutputTypesItem).Select(Function(o) New Object() {o, o.IsActive, o.FolderPath}).ToList()
        Try
            ' Every type is made active and pointed at the test's folder, except the last at the
            ' program folder, so several types share two distinct folders.
            For Each oType As MySettings.OutputTypesItem In oTypes
                oType.IsActive = True
                oType.FolderPath = m_sDir
            Next
            oTypes(oTypes.Count - 1).FolderPath = MainWindowFixture.AppDir
            m_oApp.Ui(Sub() m_oApp.Form.Cmd_OpenFileDirectory.PerformClick())
            ' Only non-empty reports count, and the wait allows up to 60000 ms; exactly two are
            ' expected, one per distinct folder.
            m_oApp.WaitFor(Function() oReports().Count(Function(s) s <> "") = 2, 60000)
            Assert.Equal({m_sDir, MainWindowFixture.AppDir}.OrderBy(Function(s) s), oReports())
        Finally
            ' Each element of the kept row is an Object, so these assignments are late bound.
            For Each aItem As Object() In aSaved
                aItem(0).IsActive = aItem(1)
                aItem(0).FolderPath = aItem(2)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub EditedFileDetailsAreSavedAndTheFileRenamedWhenTheTabIsLeft()
        Dim sWav As String = MakeSound("take.wav")
        DropFiles({sWav}, sWav)
        SelectRow(sWav)
        m_oApp.Ui(Sub()
                      With m_oApp.Form
                          ' The fields are filled on the File Details tab, and leaving it is what
                          ' saves them.
                          .TabControl_Main.SelectedTab = .Tab_FileDetails.Tab
                          For Each aField As String() In {({"Txt_MoreInfo_Artist", "Artist"}), ({"Txt_MoreInfo_Title", "Title"}), ({"Txt_MoreInfo_Mix", "Mix"}), ({"Txt_MoreInfo_Track", "3"}), ({"Txt_MoreInfo_Album", "Album"})}
                              ' Each field is found by name anywhere inside the File Details
                              ' control and given its text.
                              .Recording_FileInfo.Controls.Find(aField(0), True)(0).Text = aField(1)
                          Next
                          Dim oGenre As Infragistics.Win.UltraWinEditors.UltraComboEditor = DirectCast(.Recording_FileInfo.Controls.Find("Cbo_MoreInfo_Genre", True)(0), Infragistics.Win.UltraWinEditors.UltraComboEditor)
                          ' Index 17 is expected to be saved as the genre "Rock" with GenreID 17.
                          oGenre.SelectedIndex = 17
                          'A typed letter that names no genre is not kept
                          oGenre.Text = "z"
                          ' Leaving the tab saves the details and renames the file.
                          .TabControl_Main.SelectedTab = .Tab_RecentlyRecorded.Tab
                      End With
                  End Sub)
        ' The expected name is "Track. Artist - Title (Mix)" plus the file's extension, in the
        ' same folder.
        Dim sRenamed As String = Path.Combine(m_sDir, "3. Artist - Title (Mix).wav")
        ' The playback panel is enabled again once the player has the renamed file.
        m_oApp.WaitFor(Function() File.Exists(sRenamed) AndAlso m_oApp.Form.Panel_Playback.Enabled)
        Assert.False(File.Exists(sWav))
        Dim oItem As RecordedItem = RecentlyRecorded.Cast(Of RecordedItem).Single()
        Assert.Equal("Album", oItem.Album)
        Assert.Equal(sRenamed, oItem.Path)
        ' Loading the collection from its saved file shows the details reached disk, not only the
        ' list in memory.
        Dim oSaved As RecordedItem = DirectCast(XMLToClassConfig.LoadClass(GetType(RecordedColl)), RecordedColl).Cast(Of RecordedItem).Single()
        Assert.Equal("Rock", oSaved.Genre)
        Assert.Equal(17, oSaved.GenreID)
    End Sub

    <Fact>
    Public Sub PlaybackPlaysPausesStepsSeeksPreviewsAndStops()
        ' A 40 second tone leaves room for the skips, the seek to 30000 ms and the meter checks.
        Dim sWav As String = MakeSound("long.wav", "sine=frequency=440:duration=40")
        DropFiles({sWav}, sWav)
        SelectRow(sWav)
        ' The skip buttons use these settings, not the numbers in their names: 2 and 20 seconds.
        MySettings.Playback_SmallSkip = 2
        MySettings.Playback_LargeSkip = 20
        With m_oApp.Form
            m_oApp.Ui(Sub() .Cmd_Playback_Play.PerformClick())
            m_oApp.WaitFor(Function() .Cmd_Playback_Pause.Visible AndAlso .TrackBar_Playback.Value > 0)
            m_oApp.Ui(Sub() .Cmd_Playback_Pause.PerformClick())
            m_oApp.WaitFor(Function() .Cmd_Playback_Play.Visible AndAlso .Cmd_Playback_StepForw30.Enabled)
            m_oApp.Ui(Sub()
                          .Cmd_Playback_StepForw30.PerformClick()
                          ' Positions are in milliseconds; the test expects the large skip to land
                          ' on 20000 and the small skip back on 18000.
                          Assert.Equal(20000, .AuDjStudio.GetCurrentPos())
                          .Cmd_Playback_StepBack5.PerformClick()
                          Assert.Equal(18000, .AuDjStudio.GetCurrentPos())
                          Assert.Equal(18000, .TrackBar_Playback.Value)
                          ' At 18000 ms of 40 s the label shows the time left, 40 - 18 = 22, as
                          ' "00:22".
                          Assert.EndsWith("00:22", .Lbl_Playback_TotalLen.Text)
                          ' Clicking the label switches it to the total length, so after a 2 s
                          ' skip forward it reads "00:40".
                          Raise(.Lbl_Playback_TotalLen, "OnClick", EventArgs.Empty)
                          .Cmd_Playback_StepForw5.PerformClick()
                          Assert.EndsWith("00:40", .Lbl_Playback_TotalLen.Text)
                          ' The seek is made between mouse down and mouse up, so setting the value
                          ' alone between them must move the player to 30000 ms.
                          Raise(.TrackBar_Playback, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                          .TrackBar_Playback.Value = 30000
                          Raise(.TrackBar_Playback, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                          Assert.Equal(30000, .AuDjStudio.GetCurrentPos())
                          .Cmd_Playback_Play.PerformClick()
                      End Sub)
            m_oApp.WaitFor(Function() .Cmd_Playback_Pause.Visible AndAlso GetMeterDecibels() > -30)
            'The tone stays on the output meter while it plays, though the recorder's levels share its 75 ms window
            For i As Integer = 1 To 8
                Threading.Thread.Sleep(250)
                Assert.True(GetMeterDecibels() > -30, "output meter dark at " & .AuDjStudio.GetCurrentPos() & " ms")
            Next
            m_oApp.Ui(Sub() .Cmd_Playback_Stop.PerformClick())
            ' Stopping shows Play again and disables Stop.
            m_oApp.WaitFor(Function() .Cmd_Playback_Play.Visible AndAlso Not .Cmd_Playback_Stop.Enabled)

            'Preview: the start, then the end, with the volume faded between them
            MySettings.PreviewStartSeconds = 2
            MySettings.PreviewEndSeconds = 3
            m_oApp.Ui(Sub() .Cmd_Playback_Preview.PerformClick())
            ' Past 37000 ms, that is 40000 - 3000, playback has reached the preview's end part.
            m_oApp.WaitFor(Function() .AuDjStudio.GetCurrentPos() > 37000)
            m_oApp.Ui(Sub()
                          ' While the preview runs its button is selected and the skip buttons are
                          ' disabled; a second click ends it.
                          Assert.True(.Cmd_Playback_Preview.IsSelected)
                          Assert.False(.Cmd_Playback_StepForw5.Enabled)
                          .Cmd_Playback_Preview.PerformClick()
                      End Sub)
            m_oApp.WaitFor(Function() Not .Cmd_Playback_Preview.IsSelected AndAlso .Cmd_Playback_Play.Visible)
        End With
    End Sub

    Private Function GetMeterDecibels() As Integer
        ' Reads the output meter's private left-channel level through reflection.
        Return CInt(GetType(HTFRVUMeterSkinnable).GetField("m_iDecibelsLeft", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(m_oApp.Form.HTFRVUMeterSkinOUT))
    End Function

    <Fact>
    Public Sub MessagesShowWithTheirIconsOpenTheSettingsOnDoubleClickAndClear()
        'Posted from a worker thread, as the program's threads post, after the list was scrolled down
        Dim oPost As Action(Of String) = Sub(sBody)
                                             ' Each message is posted from a new thread, and Join
                                             ' waits for that thread, so the post has been made
                                             ' before the next step.
                                             Dim oPoster As New Threading.Thread(Sub() Methods.PublicUpdMessage(sBody, Updates.UpdateUserItem.eUpdateUserType.Warning, Updates.UpdateUserItem.eAction.OpenSettingsTray))
                                             oPoster.Start()
                                             oPoster.Join()
                                         End Sub
        For i As Integer = 1 To 3
            oPost("Older message")
        Next
        ' A wheel delta of -120 is one notch down, which scrolls the list away from its top.
        m_oApp.Ui(Sub() Raise(m_oApp.Form.Grid_Updates, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, -120)))
        Assert.True(m_oApp.Ui(Function() m_oApp.Form.Grid_Updates.VerticalScrollingOffset > 0))
        oPost("Settings wanted")
        m_oApp.Ui(Sub()
                      With m_oApp.Form
                          'The newest message is the first row in view, its icon first, then its whole text
                          Dim oGrid As DataGridView = .Grid_Updates
                          ' After the new post the list is expected back at its top, the newest
                          ' message in row 0.
                          Assert.Equal(0, oGrid.FirstDisplayedScrollingRowIndex)
                          Assert.Equal(0, oGrid.VerticalScrollingOffset)
                          Dim oIcon As DataGridViewColumn = oGrid.Columns("ICON"), oBody As DataGridViewColumn = oGrid.Columns("Body")
                          ' Only the icon and body columns are expected visible, in that display
                          ' order.
                          Assert.Equal({oIcon, oBody}, oGrid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex))
                          Dim sShown As String = CStr(oGrid.Rows(0).Cells(oBody.Index).FormattedValue)
                          Assert.EndsWith("Settings wanted", sShown)
                          ' The body column must be at least as wide as its shown text measured in
                          ' the grid's font.
                          Assert.True(oBody.Width >= TextRenderer.MeasureText(sShown, oGrid.Font).Width, oBody.Width & " < text of " & sShown)
                          Dim iRow As Integer = .Grid_Updates.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).First(Function(r) DirectCast(r.ListObject, Updates.UpdateUserItem).Body.EndsWith("Settings wanted")).Index
                          Assert.Equal(0, iRow)
                          Assert.Same(.Pic_Updates_Warning.Image, .Grid_Updates.Rows(iRow).Cells("ICON").Appearance.Image)
                          ' The double click opens the settings window modally, so it is queued
                          ' with BeginInvoke for AnswerDialog to close.
                          .BeginInvoke(Sub() Raise(.Grid_Updates, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, iRow)))
                      End With
                  End Sub)
        MainWindowFixture.AnswerDialog(Of QUASAVIO.FrmSettings)(Sub(f) f.Close())
        m_oApp.Ui(Sub()
                      ' The clear link empties the message list.
                      Raise(m_oApp.Form.Link_Updates_Clear, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(m_oApp.Form.Link_Updates_Clear.Links(0)))
                      Assert.Equal(0, m_oApp.Form.Grid_Updates.Rows.Count)
                  End Sub)
    End Sub

    <Fact>
    Public Sub AZippedSkinIsUnpackedAndApplied()
        ' The program reads skins from its own Skins folder.
        Dim sSkins As String = MainWindowFixture.AppDir & "Skins" & Path.DirectorySeparatorChar
        'A copy of the default skin under another name, zipped with its folder entries as zip tools write them
        Using oZip As Compression.ZipArchive = Compression.ZipFile.Open(sSkins & "Zipped.zip", Compression.ZipArchiveMode.Create)
            oZip.CreateEntry("Zipped/")
            For Each sDir As String In Directory.GetDirectories(sSkins & "QUASAVIODefault", "*", SearchOption.AllDirectories)
                oZip.CreateEntry("Zipped/" & Path.GetFileName(sDir) & "/")
            Next
            For Each sFile As String In Directory.GetFiles(sSkins & "QUASAVIODefault", "*", SearchOption.AllDirectories)
                ' The entry name is "Zipped" plus the file's path below the default skin's folder,
                ' so the copy keeps the default skin's layout.
                Compression.ZipFileExtensions.CreateEntryFromFile(oZip, sFile, "Zipped" & sFile.Substring(sSkins.Length + "QUASAVIODefault".Length))
            Next
        End Using
        Try
            ' Naming a skin folder that exists only as a zip makes the skin load unpack it.
            MySettings.SkinFolder = "Zipped"
            ' Clicking the debug picture reloads the skin, after which the folder must exist and
            ' the skin path name it.
            m_oApp.Ui(Sub() Raise(m_oApp.Form.Pic_Debug, "OnClick", EventArgs.Empty))
            Assert.True(Directory.Exists(sSkins & "Zipped"))
            Assert.Equal("Zipped", MySettings.SkinFolder)
            Assert.Contains("Zipped", CurrentSkin.SkinPath)
        Finally
            ' The default skin is reloaded before the zip and its folder are removed.
            MySettings.SkinFolder = "QUASAVIODefault"
            m_oApp.Ui(Sub() Raise(m_oApp.Form.Pic_Debug, "OnClick", EventArgs.Empty))
            File.Delete(sSkins & "Zipped.zip")
            Directory.Delete(sSkins & "Zipped", True)
        End Try
    End Sub

    <Fact>
    Public Sub TheAdvertShowsItsImageAndAFailedClickIsLogged()
        Dim sImage As String = MainWindowFixture.AppDir & "Banners" & Path.DirectorySeparatorChar & "QUASAVIO.jpg"
        ' The flag records whether the Banners folder was made here, so only that case deletes it.
        Dim bNewFolder As Boolean = Not Directory.Exists(Path.GetDirectoryName(sImage))
        Directory.CreateDirectory(Path.GetDirectoryName(sImage))
        Using oBitmap As New Bitmap(4, 4)
            oBitmap.Save(sImage, Imaging.ImageFormat.Png)
        End Using
        Try
            m_oApp.Ui(Sub()
                          ' The advert picture is expected to load the image just written.
                          m_oApp.Form.RefreshBanners()
                          Assert.NotNull(m_oApp.Form.Pic_Advert.Image)
                          ' A marker line in the log lets the check look only at entries written
                          ' after it.
                          File.AppendAllText(LogPath, "Advert test" & Environment.NewLine)
                          Raise(m_oApp.Form.Pic_Advert, "OnClick", EventArgs.Empty)
                      End Sub)
            Dim sAfter As String = m_oApp.Ui(Function() File.ReadAllText(LogPath))
            ' The failed click is expected to log an entry naming its handler after the marker.
            Assert.Contains("Pic_Advert_Click", sAfter.Substring(sAfter.LastIndexOf("Advert test")))
        Finally
            File.Delete(sImage)
            If bNewFolder Then Directory.Delete(Path.GetDirectoryName(sImage))
        End Try
    End Sub
End Class
