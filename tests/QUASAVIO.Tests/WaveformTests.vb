' Waveform editing on File Details, through FrmMain as the program joins it: a WAV made with ffmpeg
' is dropped on the history and its row selected, then View Waveform, height, zoom, the fades,
' Delete Selection, Normalize and Save run by their buttons.
<Collection("Main window")>
Public Class WaveformTests
    Inherits HistoryTestBase

    Public Sub New(oApp As MainWindowFixture)
        MyBase.New(oApp)
    End Sub

    <Fact>
    Public Sub ViewWaveformEditAndSaveChangeTheFile()
        ' A 14 s sine; the deletion below leaves 12 s, which the waits and asserts rely on.
        Dim oItem As RecordedItem = LoadRecording("sine=f=440:d=14")
        ViewWaveform()
        With m_oApp.Form
            Dim iWidth, iHeight As Integer
            Dim oSettings As New AudioSoundEditor.WAVEFORM_ANALYZER_SETTINGS_2
            ' All control access runs on the program's thread through Ui; iWidth, iHeight and
            ' oSettings are filled there and asserted after it returns.
            m_oApp.Ui(Sub()
                          Assert.Equal("Close Waveform", .Cmd_Editing_StartStop.Text)
                          Assert.Equal(AudioSoundEditor.enumErrorCodes.ERROR_NO_ERROR, .AuSoundEditor_Editing.DisplayWaveformAnalyzer.GetDisplayWidth(iWidth, iHeight))
                          ' A height of 150 gives the vertical zoom factor 1.5 checked below, read
                          ' back by GetGraphicalSettings2 on the next line.
                          .Trackbar_WaveformHeight.Value = 150
                          .AuSoundEditor_Editing.DisplayWaveformAnalyzer.GetGraphicalSettings2(oSettings)
                          .Cmd_Editing_ZoomIn.PerformClick()
                          ' After one zoom in, both zoom out and 1:1 are enabled; returning to
                          ' full view by either button disables both again.
                          Assert.True(.Cmd_Editing_ZoomOut.Enabled AndAlso .Cmd_Editing_Zoom1_1.Enabled)
                          .Cmd_Editing_ZoomOut.PerformClick()
                          Assert.False(.Cmd_Editing_ZoomOut.Enabled OrElse .Cmd_Editing_Zoom1_1.Enabled)
                          .Cmd_Editing_ZoomIn.PerformClick()
                          .Cmd_Editing_Zoom1_1.PerformClick()
                          Assert.False(.Cmd_Editing_ZoomOut.Enabled OrElse .Cmd_Editing_Zoom1_1.Enabled)
                      End Sub)
            Assert.True(iWidth > 50 AndAlso iHeight > 50)
            Assert.Equal(1.5F, oSettings.fVerticalZoomFactor)

            Edit(Sub() .Cmd_Editing_WaveFormFade_Start.PerformClick())
            Edit(Sub() .Cmd_Editing_WaveFormFade_End.PerformClick())
            Edit(Sub()
                     ' Selects 6000 to 8000 ms, so deleting it removes 2 s: 14 s becomes 12 s,
                     ' which the length and duration waits check.
                     .AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetSelection(True, 6000, 8000)
                     .Cmd_Editing_WaveFormFade_DelSelection.PerformClick()
                 End Sub)
            Edit(Sub() .Cmd_Editing_WaveFormFade_Normalize.PerformClick())
            Edit(Sub() .Cmd_Editing_SaveAs.PerformClick())
            ' The history grid is enabled again once the save has finished.
            m_oApp.WaitFor(Function() .Grid_RecentlyRecorded.Enabled)
            'The history and the player take the new length
            m_oApp.WaitFor(Function() oItem.Length = "00:00:12" AndAlso Math.Abs(.AuDjStudio.GetSoundDuration(0) - 12000) < 50)

            'Faded in from silence over 5 s and out to silence over the last 5 s; 2 s cut; normalised
            Assert.Equal(12.0, WavPeak(oItem.Path, 0, 0), 1)
            ' The first 50 ms are near silence because the fade in starts from zero.
            Assert.True(WavPeak(oItem.Path, 0, 50) < 0.01)
            ' At 2.4 to 2.6 s the sound is still partway through the 5 s fade in, so its peak must
            ' lie between silence and full level.
            Assert.InRange(WavPeak(oItem.Path, 2400, 2600), 0.2, 0.8)
            ' From 5 s on the fade in is over, and normalising brings the peak close to 1.
            Assert.True(WavPeak(oItem.Path, 5000, 6000) > 0.99)
            ' The last 80 ms of the 12 s file end the fade out at silence.
            Assert.True(WavPeak(oItem.Path, 11920, 12000) < 0.01)
        End With
        CloseWaveform()
    End Sub

    <Fact>
    Public Sub AnExpiredTrialRefusesTheWaveformAndLeavesTheDetailsShown()
        LoadRecording("sine=f=440:d=2")
        Dim sPrompt As String = Nothing
        ' Makes the trial count as expired; the Finally restores it even when the prompt is not
        ' answered, so other tests keep a valid licence.
        MP3StudioV3.HSCommon.Manager.IsValidForTests = False
        Try
            ' BeginInvoke queues the click and lets Ui return, so the modal message box does not
            ' block this thread and AnswerMessageBox can answer it.
            m_oApp.Ui(Sub() m_oApp.Form.BeginInvoke(Sub() m_oApp.Form.Cmd_Editing_StartStop.PerformClick()))
            sPrompt = AnswerMessageBox()
        Finally
            MP3StudioV3.HSCommon.Manager.IsValidForTests = True
        End Try
        Assert.Equal("You cannot use this feature after your trial has expired", sPrompt)
        ' The refusal must leave File Details shown and the editing panel hidden.
        Assert.True(m_oApp.Ui(Function() m_oApp.Form.Recording_FileInfo.Visible AndAlso Not m_oApp.Form.Panel_Editing.Visible))
    End Sub

    <Fact>
    Public Sub ZoomInShowsTheSelectionAndNormalizeWithoutOneTakesTheWholeSound()
        Dim oItem As RecordedItem = LoadRecording("sine=f=440:d=4")
        ViewWaveform()
        With m_oApp.Form
            m_oApp.Ui(Sub()
                          ' An empty selection (1000 to 1000 ms) keeps Delete Selection disabled;
                          ' a 1 s selection enables it.
                          .AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetSelection(True, 1000, 1000)
                          Assert.False(.Cmd_Editing_WaveFormFade_DelSelection.Enabled)
                          .AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetSelection(True, 1000, 2000)
                          Assert.True(.Cmd_Editing_WaveFormFade_DelSelection.Enabled)
                          .Cmd_Editing_ZoomIn.PerformClick()
                          Assert.True(.Cmd_Editing_Zoom1_1.Enabled)
                          ' Clears the selection so Normalize has no selection and works on the
                          ' whole sound.
                          .AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetSelection(False)
                      End Sub)
            Edit(Sub() .Cmd_Editing_WaveFormFade_Normalize.PerformClick())
            Edit(Sub() .Cmd_Editing_SaveAs.PerformClick())
            m_oApp.WaitFor(Function() .Grid_RecentlyRecorded.Enabled)
            ' Both the first and the last 100 ms reach full level, which shows that the whole 4 s
            ' was normalised.
            Assert.True(WavPeak(oItem.Path, 0, 100) > 0.99 AndAlso WavPeak(oItem.Path, 3900, 4000) > 0.99)
        End With
        CloseWaveform()
    End Sub

    ''' <summary>Makes a stereo WAV from an ffmpeg source, drops it on the history, selects its row and shows File Details.</summary>
    Private Function LoadRecording(sSource As String) As RecordedItem
        ' A new GUID as the name keeps each recording from matching an earlier one in the history.
        Dim sPath As String = MakeSound(Guid.NewGuid().ToString("N") & ".wav", sSource)
        DropFiles({sPath}, sPath)
        ' The bound RecordedItem is taken from the row's ListObject below.
        Dim oRow As Infragistics.Win.UltraWinGrid.UltraGridRow = SelectRow(sPath)
        With m_oApp.Form
            ' The details tab takes the file's name, and the loading panel hides, once its details
            ' have loaded.
            m_oApp.WaitFor(Function() .Tab_FileDetails.Tab.Text.StartsWith(Path.GetFileNameWithoutExtension(sPath)) AndAlso Not .Panel_IsLoading.Visible)
            m_oApp.Ui(Sub() .TabControl_Main.SelectedTab = .Tab_FileDetails.Tab)
            Return CType(oRow.ListObject, RecordedItem)
        End With
    End Function

    Private Sub ViewWaveform()
        m_oApp.Ui(Sub() m_oApp.Form.Cmd_Editing_StartStop.PerformClick())
        ' The button and the editing options are enabled again once the waveform is shown.
        m_oApp.WaitFor(Function() m_oApp.Form.Cmd_Editing_StartStop.Enabled AndAlso m_oApp.Form.Panel_EditingOptions.Enabled)
    End Sub

    Private Sub CloseWaveform()
        m_oApp.Ui(Sub() m_oApp.Form.Cmd_Editing_StartStop.PerformClick())
        m_oApp.WaitFor(Function() m_oApp.Form.Cmd_Editing_StartStop.Text = "View Waveform" AndAlso Not m_oApp.Form.Panel_IsLoading.Visible)
    End Sub

    ''' <summary>Runs an edit on the program's thread and waits until its progress bar is gone.</summary>
    Private Sub Edit(oAction As Action)
        m_oApp.Ui(oAction)
        ' The progress bar for the waveform analysis hides when the edit has finished.
        m_oApp.WaitFor(Function() Not m_oApp.Form.Prog_WaveFormAnalysis.Visible)
    End Sub

    ''' <summary>The highest level (0..1) of a 16-bit WAV from iFromMs to iToMs; with both 0, its length in seconds.</summary>
    Private Shared Function WavPeak(sPath As String, iFromMs As Integer, iToMs As Integer) As Double
        Dim aBytes() As Byte = File.ReadAllBytes(sPath)
        ' Looks for the "data" chunk in the first 200 bytes; +8 skips its 4-byte id and 4-byte
        ' size, so iData is the first sample byte.
        Dim iData As Integer = Text.Encoding.ASCII.GetString(aBytes, 0, 200).IndexOf("data") + 8
        ' Offset 22 of a WAV header holds the channel count; times 2 bytes per 16-bit sample gives
        ' bytes per frame, 4 for stereo.
        Dim iFrame As Integer = BitConverter.ToInt16(aBytes, 22) * 2
        ' Offset 24 holds the sample rate in frames per second.
        Dim iRate As Integer = BitConverter.ToInt32(aBytes, 24)
        ' Example at 44100 Hz stereo: 2,116,800 data bytes / 4 / 44100 = 12 seconds.
        If iToMs = 0 Then Return (aBytes.Length - iData) / iFrame / iRate
        Dim iPeak As Integer = 0
        ' Each millisecond position becomes a frame count (ms × rate \ 1000, in Long) times the
        ' frame size. The end is clamped to the file and lowered by 2 so the last Int16 read stays
        ' in bounds, and step 2 visits every sample of every channel. Example: 2400 ms at 44100 Hz
        ' is 105,840 frames, 423,360 bytes past iData.
        For i As Integer = iData + CInt(CLng(iFromMs) * iRate \ 1000) * iFrame To Math.Min(aBytes.Length, iData + CInt(CLng(iToMs) * iRate \ 1000) * iFrame) - 2 Step 2
            iPeak = Math.Max(iPeak, Math.Abs(CInt(BitConverter.ToInt16(aBytes, i))))
        Next
        ' Scales against 32767, so a sample of -32768 gives just over 1.
        Return iPeak / 32767
    End Function
End Class
