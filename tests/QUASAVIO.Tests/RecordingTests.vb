' The main window's recording jobs through FrmMain's own controls: monitoring with the meters and clip
' counters, recording and stopping, the processing of a take and silence detection. The recorder
' stand-in reads QUASAVIO_INPUT_WAV each time it (re)starts, so each test sets it to a WAV of its own.
<Collection("Main window")>
Public Class RecordingTests
    Inherits MainWindowTestBase
    Implements IDisposable

    ''' <summary>
    ''' A fresh folder for each test instance, named from a GUID without hyphens; Dispose deletes it
    ''' and everything in it, including the input WAV and the Album subfolder.
    ''' </summary>
    Private ReadOnly m_sDir As String = Path.Combine(Path.GetTempPath(), "recording_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_oSettings As SavedSettings = MySettings

    Public Sub New(oApp As MainWindowFixture)
        MyBase.New(oApp)
        'Ready once the first device's channel is chosen and the buttons can be clicked
        m_oApp.WaitFor(Function() m_oApp.Form.SelectedChannelID > -1 AndAlso m_oApp.Form.Cmd_StartRecording.CanSelect)
        ' The folder must exist before the output type points into it and before SetInput writes
        ' input.wav there.
        Directory.CreateDirectory(m_sDir)
        'A copy of the settings for this test; the output types write into the test's folder
        MySettings = CType(m_oSettings.Clone(), SavedSettings)
        MySettings.OutputTypesColl = New OutputTypesColl
        ' The only output type is one active WAV, so a plain take yields exactly one file, which
        ' the tests read with Single().
        MySettings.OutputTypesColl.Add(New OutputTypesItem(1, "WAV", True, m_sDir, 44100, 2, 16))
        ' Stop ends the take at once unless a test turns this on, as SetFadeOutOnStop does.
        MySettings.FadeOut_RecordForFadeOutLengthOnStop = False
        ' -1 keeps every take, however short; the refusal test raises it to 5.
        MySettings.IgnoreRecordingsUnderXSecs = -1
        ' With both silence options off, a take is neither trimmed nor stopped by quiet input;
        ' only the silence detection test turns them on.
        MySettings.SilenceDetectionActive_Starting = False
        MySettings.SilenceDetectionActive_Ending = False
        ' The fade buttons keep their state between tests, so both are forced off here.
        SetFades(False, False)
        'Recorded as it comes in: no software gain (0 dB) and the channel's volume at full
        m_oApp.Ui(Sub()
                      m_oApp.Form.Track_SoftwareGain.Value = 0
                      m_oApp.Form.Track_HardwareGain.Value = 100
                  End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A take left running, for example by a failed assertion, is stopped. The wait for the
        ' queue comes before the settings are restored and the folder is deleted, so processing
        ' finishes with this test's settings and does not write into a removed folder.
        m_oApp.Ui(Sub() m_oApp.Form.Cmd_StopRecordingImmediately.PerformClick())
        m_oApp.WaitFor(Function() Not ProcessingQue.IsQueProcessing)
        MySettings = m_oSettings
        ' Cleared so a later recorder start does not read a file from the deleted folder.
        Environment.SetEnvironmentVariable("QUASAVIO_INPUT_WAV", Nothing)
        Directory.Delete(m_sDir, True)
    End Sub

    ''' <summary>Sets the fade buttons' state by clicking them as a user does.</summary>
    Private Sub SetFades(bFadeIn As Boolean, bFadeOut As Boolean)
        m_oApp.Ui(Sub()
                      With m_oApp.Form
                          ' Each click toggles a fade, so a button is clicked only when its
                          ' current state differs from the wanted one.
                          If Fade("FadeInEnabled") <> bFadeIn Then .Cmd_StartRecordingFadeIn.PerformClick()
                          If Fade("FadeOutEnabled") <> bFadeOut Then .Cmd_StopRecordingFadeOut.PerformClick()
                      End With
                  End Sub)
    End Sub

    Private Function Fade(sName As String) As Boolean
        ' Reads a non-public instance property of FrmMain by reflection; if the name does not
        ' match, GetProperty returns Nothing and the GetValue call throws.
        Return CBool(GetType(QUASAVIO.FrmMain).GetProperty(sName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(m_oApp.Form))
    End Function

    ''' <summary>Writes a 44100 Hz stereo WAV: silence, a 440 Hz tone of the amplitude, silence; sets it as the input.</summary>
    Private Sub SetInput(dSilenceBefore As Double, dTone As Double, dSilenceAfter As Double, dAmplitude As Double)
        Dim sPath As String = Path.Combine(m_sDir, "input.wav")
        ' Seconds become frame counts, rounded by CInt; for example 1.5 s gives 66150 frames.
        Dim iBefore As Integer = CInt(dSilenceBefore * 44100), iTone As Integer = CInt(dTone * 44100)
        ' Each frame is 4 bytes: two channels of 16 bits each.
        Dim iFrames As Integer = iBefore + iTone + CInt(dSilenceAfter * 44100)
        Using oWriter As New BinaryWriter(File.Create(sPath))
            ' Write(Byte()) writes the raw bytes with no length prefix. The RIFF size is 36 plus
            ' the data bytes; for example a 10 s file has 441000 frames, 1764000 data bytes and a
            ' RIFF size of 1764036.
            oWriter.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : oWriter.Write(36 + iFrames * 4) : oWriter.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            ' The 16-byte PCM fmt chunk: format 1, 2 channels, 44100 Hz, 176400 bytes per second,
            ' block align 4 and 16 bits. The S suffix makes a value a Short, so it is written as 2
            ' bytes.
            oWriter.Write(16) : oWriter.Write(1S) : oWriter.Write(2S) : oWriter.Write(44100) : oWriter.Write(44100 * 4) : oWriter.Write(4S) : oWriter.Write(16S)
            oWriter.Write(Text.Encoding.ASCII.GetBytes("data")) : oWriter.Write(iFrames * 4)
            For i As Integer = 0 To iFrames - 1
                ' The tone covers only frames in [iBefore, iBefore + iTone). With amplitude 0.5
                ' the peak is about 16383, which is why the assertions expect levels of 0.45 to
                ' 0.51. An amplitude of at most 1 keeps CShort in range.
                Dim iValue As Short = If(i >= iBefore AndAlso i < iBefore + iTone, CShort(Math.Sin(i * 2 * Math.PI * 440 / 44100) * dAmplitude * 32767), 0S)
                ' The same sample goes to the left and then the right channel.
                oWriter.Write(iValue) : oWriter.Write(iValue)
            Next
        End Using
        ' This is set only after the Using block has closed the file, so the recorder never sees a
        ' partly written WAV.
        Environment.SetEnvironmentVariable("QUASAVIO_INPUT_WAV", sPath)
    End Sub

    ''' <summary>The peak (0..1) of the left channel of a 16-bit stereo WAV in each tenth of a second.</summary>
    Private Shared Function Peaks(sPath As String) As Double()
        Dim aBytes() As Byte = File.ReadAllBytes(sPath)
        ' ASCII decoding turns each byte into one character, so the string index equals the byte
        ' offset; +8 skips the "data" tag and its 4-byte size.
        Dim iData As Integer = Text.Encoding.ASCII.GetString(aBytes).IndexOf("data") + 8
        ' 17640 bytes is a tenth of a second (44100 × 4 / 10). Ceiling gives a partial last tenth
        ' its own slot; for example 3.5 s of data is 617400 bytes, or 35 slots.
        Dim aPeaks(CInt(Math.Ceiling((aBytes.Length - iData) / 17640.0)) - 1) As Double
        ' Stepping by 4 lands on the first sample of each frame, which is the left channel; the
        ' upper bound keeps every read inside a complete frame.
        For i As Integer = iData To aBytes.Length - 4 Step 4
            ' The sample is divided by 32767, so -32768 reads as slightly above 1.
            aPeaks((i - iData) \ 17640) = Math.Max(aPeaks((i - iData) \ 17640), Math.Abs(BitConverter.ToInt16(aBytes, i) / 32767))
        Next
        Return aPeaks
    End Function

    ''' <summary>A steady tone as the input, with the 2 s fade-out recorded on Stop.</summary>
    Private Sub SetFadeOutOnStop()
        ' A 10 s steady tone at half scale, so the level stays constant through any take shorter
        ' than that.
        SetInput(0, 10, 0, 0.5)
        MySettings.FadeOut_RecordForFadeOutLengthOnStop = True
        MySettings.FadeOutSeconds = 2
        SetFades(False, True)
    End Sub

    Private Function Messages() As List(Of String)
        ' Runs on the UI thread and returns each update item's body, which the tests match with
        ' EndsWith or Contains.
        Return m_oApp.Ui(Function() PublicUpdateColl.Cast(Of Updates.UpdateUserItem)().Select(Function(o) o.Body).ToList())
    End Function

    ''' <summary>Starts a take and returns its temporary WAV.</summary>
    Private Function StartTake() As String
        Return m_oApp.Ui(Function()
                             m_oApp.Form.Cmd_StartRecording.PerformClick()
                             ' The path is read in the same UI call as the click, before any other
                             ' queued UI work can change the binding source.
                             Return DirectCast(m_oApp.Form.BindingSource_RecordedItem.DataSource, RecordedItem).Path
                         End Function)
    End Function

    ''' <summary>Waits until the take has been processed and its temporary WAV deleted; returns the files written.</summary>
    Private Function Outputs(sTemp As String) As String()
        ' All three conditions are needed: the button label is back, the queue is idle and the
        ' temporary WAV is gone. The timeout is 60000.
        m_oApp.WaitFor(Function() m_oApp.Form.Cmd_StartRecording.Text = "Start Recording" AndAlso Not ProcessingQue.IsQueProcessing AndAlso Not File.Exists(sTemp), 60000)
        ' The search is recursive, so outputs in the album subfolder are included. input.wav is
        ' left out. No order is guaranteed, which is why callers sort the result or use Single.
        Return Directory.GetFiles(m_sDir, "*", SearchOption.AllDirectories).Where(Function(s) Not s.EndsWith("input.wav")).ToArray()
    End Function

    <Fact>
    Public Sub MonitoringPicksTheLineChannelAndTheClipCountersFollowTheInputUntilClicked()
        ' The gain is set to 30 below, so the current value is kept for the Finally block.
        Dim iGain As Integer = m_oApp.Ui(Function() m_oApp.Form.Track_SoftwareGain.Value)
        ' A full-scale 2 s tone, so the clip counters have input to count.
        SetInput(0, 2, 0, 1.0)
        Try
            m_oApp.Ui(Sub()
                          With m_oApp.Form
                              Assert.Equal(0, .SelectedDeviceID)
                              Assert.Equal("44100 Hz, Stereo, 16 bits", .AURecorder.GetSupportedRecordFormatDesc(0, .SelectedFormatID))
                              Assert.Equal("Line In", .AURecorder.GetInputDeviceChannelDesc(0, .SelectedChannelID))
                              ' Set before the channel change below, so the restarted meters use
                              ' it.
                              .Track_SoftwareGain.Value = 30
                              'The meters restart on a channel change and read the new input
                              .SelectedChannelID = 1
                              .SelectedChannelID = 0
                          End With
                      End Sub)
            ' Both counters must leave "-", which shows the restarted meters read the loud input.
            m_oApp.WaitFor(Function() m_oApp.Form.Lbl_ClipCountIN.Text <> "-" AndAlso m_oApp.Form.Lbl_ClipCountOUT.Text <> "-")

            'With a silent input the counts stay until a counter is clicked
            m_oApp.Ui(Sub()
                          SetInput(0, 0, 1, 0)
                          m_oApp.Form.SelectedChannelID = 1
                          m_oApp.Form.SelectedChannelID = 0
                      End Sub)
            ' Gives the restarted meters a second of silent input, during which the earlier counts
            ' must stay.
            Threading.Thread.Sleep(1000)
            Assert.NotEqual("-", m_oApp.Ui(Function() m_oApp.Form.Lbl_ClipCountIN.Text))
            ' Clicking only the OUT counter must reset both, as the two assertions below check.
            m_oApp.Ui(Sub() Raise(m_oApp.Form.Lbl_ClipCountOUT, "OnClick", EventArgs.Empty))
            Threading.Thread.Sleep(500)
            Assert.Equal("-", m_oApp.Ui(Function() m_oApp.Form.Lbl_ClipCountIN.Text))
            Assert.Equal("-", m_oApp.Ui(Function() m_oApp.Form.Lbl_ClipCountOUT.Text))
        Finally
            ' Restores the gain saved in iGain.
            m_oApp.Ui(Sub() m_oApp.Form.Track_SoftwareGain.Value = iGain)
        End Try
    End Sub

    <Fact>
    Public Sub RecordingWritesANumberedTakeAndStopCountsDownTheFadeOut()
        SetFadeOutOnStop()
        m_oApp.Ui(Sub()
                      ' Continuous recording with track 7 next, so the take is named from 7.
                      m_oApp.Form.Chk_ContinuousRecording.Checked = True
                      m_oApp.Form.Txt_ContinuousRecording_Track.Text = "7"
                  End Sub)
        Try
            Dim sTemp As String = StartTake()
            Assert.Equal("8", m_oApp.Ui(Function() m_oApp.Form.Txt_ContinuousRecording_Track.Text))
            ' Controls.Find searches child controls too, and (0) takes the first match; a file
            ' size other than "0 KB" shows data is being written.
            m_oApp.WaitFor(Function() m_oApp.Form.Lbl_RecordingLength.Text = "00:00:01" AndAlso m_oApp.Form.Recording_RecordingInfo.Controls.Find("Lbl_MoreInfo_FileSize", True)(0).Text <> "0 KB")

            m_oApp.Ui(Sub() m_oApp.Form.Cmd_StopRecording.PerformClick())
            ' With a 2 s fade-out recorded on Stop, the button counts down; reaching "1 secs"
            ' shows the countdown is running.
            m_oApp.WaitFor(Function() m_oApp.Form.Cmd_StopRecording.Text = "Stopping in 1 secs")
            Dim aFiles() As String = Outputs(sTemp)

            ' The first 16 characters of the name are the track number and the default title.
            Assert.Equal("7. New Recording", Path.GetFileName(aFiles.Single()).Substring(0, 16))
            Dim aPeaks() As Double = Peaks(aFiles.Single())
            ' About 1 s before Stop plus 2 s of fade is roughly 30 tenths; the range allows for
            ' timing.
            Assert.InRange(aPeaks.Length, 28, 45)
            ' 25 tenths (2.5 s) before the end falls before the 2 s fade, so the tone is still at
            ' full level.
            Assert.InRange(aPeaks(aPeaks.Length - 25), 0.45, 0.51)
            ' 0.3 s before the end lies deep in the fade: low, but not silent.
            Assert.InRange(aPeaks(aPeaks.Length - 3), 0.01, 0.2)
        Finally
            ' Continuous recording is turned off again even if an assertion fails.
            m_oApp.Ui(Sub() m_oApp.Form.Chk_ContinuousRecording.Checked = False)
        End Try
    End Sub

    <Fact>
    Public Sub StopImmediatelyStopsAtOnceWithoutTheFadeOut()
        SetFadeOutOnStop()
        Dim sTemp As String = StartTake()
        m_oApp.WaitFor(Function() m_oApp.Form.Lbl_RecordingLength.Text = "00:00:01")

        ' The label already reads "Start Recording" within the same UI call as the click, so there
        ' is no countdown.
        Assert.Equal("Start Recording", m_oApp.Ui(Function()
                                                       m_oApp.Form.Cmd_StopRecordingImmediately.PerformClick()
                                                       Return m_oApp.Form.Cmd_StartRecording.Text
                                                   End Function))
        Dim aPeaks() As Double = Peaks(Outputs(sTemp).Single())
        ' The second-to-last tenth is used because the last slot may be partial; it is still at
        ' full level, so no fade was applied.
        Assert.InRange(aPeaks(aPeaks.Length - 2), 0.45, 0.51)
    End Sub

    <Fact>
    Public Sub ATakeIsFadedWithTheChosenCurvesAndExportedPerActiveOutputIntoTheAlbumFolder()
        SetInput(0, 10, 0, 0.5)
        ' MP3 and OGG are active and WMA is not, so the expected files are a WAV, an MP3 and an
        ' OGG, with no WMA.
        MySettings.OutputTypesColl.Add(New OutputTypesItem(2, "MP3", True, m_sDir, 44100, 2, -1))
        MySettings.OutputTypesColl.Add(New OutputTypesItem(4, "OGG", True, m_sDir, 44100, 2, -1))
        MySettings.OutputTypesColl.Add(New OutputTypesItem(3, "WMA", False, m_sDir, 44100, 2, -1))
        ' The album name becomes a subfolder of the output folder.
        MySettings.CreateAlbumNameDirectory = True
        MySettings.MP3Encoding_Mode = 1
        MySettings.MP3Encoding_CBR_ABR_Bitrate = 64
        MySettings.FadeInSeconds = 1
        MySettings.FadeOutSeconds = 1
        ' Both fades are 1 s with concave curves, which the peak assertions below measure.
        MySettings.FadeInCurveType = AudioSoundEditor.enumVolumeCurves.ConcaveCurve
        MySettings.FadeOutCurveType = AudioSoundEditor.enumVolumeCurves.ConcaveCurve
        SetFades(True, True)
        ' An empty "Artist - Song.wav" already exists, so the new WAV is written as "_1.wav", and
        ' the old file is still listed among the outputs.
        Directory.CreateDirectory(Path.Combine(m_sDir, "Album"))
        File.WriteAllText(Path.Combine(m_sDir, "Album", "Artist - Song.wav"), "")

        'The take's details are copied from the last recording through the details' link
        LastRecordedItem = RecordedItem.GetNewRecordedItem(Path.Combine(m_sDir, "last.wav"))
        ' Artist and title make up the file name "Artist - Song", and the album names the
        ' subfolder.
        LastRecordedItem.Artist = "Artist" : LastRecordedItem.Title = "Song" : LastRecordedItem.Album = "Album"
        Dim sTemp As String = StartTake()
        ' The link's protected OnLinkClicked is raised with a Nothing link.
        m_oApp.Ui(Sub() Raise(m_oApp.Form.Recording_RecordingInfo.Controls.Find("Link_MoreInfo_CopyFromLast", True)(0), "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing)))
        m_oApp.WaitFor(Function() m_oApp.Form.Lbl_RecordingLength.Text = "00:00:03")
        ' FadeOut_RecordForFadeOutLengthOnStop is still False from the constructor, so the take
        ' ends here and the fades are applied during processing.
        m_oApp.Ui(Sub() m_oApp.Form.Cmd_StopRecording.PerformClick())
        Dim aFiles() As String = Outputs(sTemp)

        Dim sBase As String = Path.Combine(m_sDir, "Album", "Artist - Song")
        ' Outputs has no fixed order, so the files are sorted before the comparison.
        Assert.Equal({sBase & ".mp3", sBase & ".ogg", sBase & ".wav", sBase & "_1.wav"}, aFiles.OrderBy(Function(s) s).ToArray())
        'Concave curves: half way through each 1 s fade the level is about an eighth of the take's
        Dim aPeaks() As Double = Peaks(sBase & "_1.wav")
        ' Slot 0 is the start of the fade-in, slot 5 (0.5 to 0.6 s) its middle, Length \ 2 the
        ' unfaded middle of the take, Length - 6 the middle of the fade-out and the last slot its
        ' end.
        Assert.InRange(aPeaks(0), 0, 0.02)
        Assert.InRange(aPeaks(5), 0.02, 0.15)
        Assert.InRange(aPeaks(aPeaks.Length \ 2), 0.45, 0.51)
        Assert.InRange(aPeaks(aPeaks.Length - 6), 0.02, 0.2)
        Assert.InRange(aPeaks(aPeaks.Length - 1), 0, 0.02)
        '64 kbit/s for about 3.5 s, with the tags
        Dim sMp3 As String = Text.Encoding.ASCII.GetString(File.ReadAllBytes(sBase & ".mp3"))
        ' 64 kbit/s over about 3.5 s is 8000 × 3.5 = 28000 bytes, inside the range.
        Assert.InRange(sMp3.Length, 20000, 40000)
        Assert.Contains("Song", sMp3)
        Assert.Contains("Album", sMp3)
        ' aFiles(0) is whichever file Outputs happened to list first.
        Assert.True(m_oApp.Ui(Function() RecentlyRecorded.Exists(aFiles(0)) AndAlso m_oApp.Form.Grid_RecentlyRecorded.Rows.Cast(Of Object).Count() >= 3))
        Assert.Contains(Messages(), Function(s) s.EndsWith("Completed - Artist - Song"))

        'The next take: File Details show its first output, and each item saved has its GenreID's genre
        Dim sNext As String = StartTake()
        m_oApp.WaitFor(Function() m_oApp.Form.Lbl_RecordingLength.Text = "00:00:01")
        m_oApp.Ui(Sub() m_oApp.Form.Cmd_StopRecordingImmediately.PerformClick())
        ' Files already present after the first take are removed, leaving only the second take's
        ' WAV.
        Dim sWav As String = Outputs(sNext).Except(aFiles).Single(Function(s) s.EndsWith(".wav"))
        Threading.Thread.Sleep(1000)
        ' The File Details panel loads asynchronously, so the test waits until loading has
        ' finished and playback is enabled.
        m_oApp.WaitFor(Function() Not m_oApp.Form.Panel_IsLoading.Visible AndAlso m_oApp.Form.Panel_Playback.Enabled)
        Assert.Equal(sWav, m_oApp.Ui(Function() DirectCast(m_oApp.Form.Recording_FileInfo.RecordedItem, RecordedItem).Path))
        Assert.Equal(Path.GetFileName(sWav), m_oApp.Ui(Function() m_oApp.Form.Tab_FileDetails.Tab.Text))
        ' The saved collection is loaded from its XML config and kept only where the path lies in
        ' this test's folder.
        Dim aSaved() As RecordedItem = DirectCast(XMLToClassConfig.LoadClass(GetType(RecordedColl)), RecordedColl).Cast(Of RecordedItem).Where(Function(o) o.Path.StartsWith(m_sDir)).ToArray()
        Assert.Equal(6, aSaved.Length)
        ' Each saved Genre must equal the name of its GenreID in the Genres enum, formatted by
        ' FormatFirstLetter.
        Assert.All(aSaved, Sub(o) Assert.Equal(Methods.FormatFirstLetter([Enum].GetName(GetType(ApplyMP3Tagging.Genres), o.GenreID)), o.Genre))
    End Sub

    <Fact>
    Public Sub ATakeIsRefusedWithoutALicenceOrWhenShorterThanTheSetting()
        SetInput(0, 10, 0, 0.5)
        ' With the licence check failing, the take is recorded but then refused.
        MP3StudioV3.HSCommon.Manager.IsValidForTests = False
        Try
            Dim sTemp As String = StartTake()
            m_oApp.WaitFor(Function() m_oApp.Form.Lbl_RecordingLength.Text = "00:00:01")
            m_oApp.Ui(Sub() m_oApp.Form.Cmd_StopRecordingImmediately.PerformClick())
            Assert.Empty(Outputs(sTemp))
            Assert.Contains(Messages(), Function(s) s.EndsWith("Error: Your recording was ignored. Trial has expired"))
        Finally
            ' The licence check is restored in Finally, so no later test is refused.
            MP3StudioV3.HSCommon.Manager.IsValidForTests = True
        End Try

        ' A 1 s take is below the 5 s minimum, so it is ignored.
        MySettings.IgnoreRecordingsUnderXSecs = 5
        Dim sShort As String = StartTake()
        m_oApp.WaitFor(Function() m_oApp.Form.Lbl_RecordingLength.Text = "00:00:01")
        m_oApp.Ui(Sub() m_oApp.Form.Cmd_StopRecordingImmediately.PerformClick())
        Assert.Empty(Outputs(sShort))
        Assert.Contains(Messages(), Function(s) s.EndsWith("Completed: Recording was ignored as media was too short"))
    End Sub

    <Fact>
    Public Sub SilenceDetectionKeepsTheSoundAndStopsAtOnceUnfadedOnTheSilenceAfterItWithoutItsFadeOutSetting()
        ' 1.5 s of silence, a 2 s tone and 6 s of silence: 9.5 s of input.
        SetInput(1.5, 2, 6, 0.5)
        MySettings.SilenceDetectionActive_Starting = True
        MySettings.SilenceDetectionActive_Ending = True
        'Fade Out on, with its 2 s recorded on Stop, but not for a silence stop
        MySettings.FadeOut_RecordForFadeOutLengthOnStop = True
        MySettings.FadeOutSeconds = 2
        ' A stop caused by silence ends the take with no fade and no extra recording.
        MySettings.SilenceDetectionUseFadeOut = False
        SetFades(False, True)
        Dim sTemp As String = StartTake()
        ' Waits for the message, polled through Messages, that silence ended the take.
        m_oApp.WaitFor(Function() Messages().Any(Function(s) s.Contains("Silence detection stopped the recording")))
        Assert.Equal("Start Recording", m_oApp.Ui(Function() m_oApp.Form.Cmd_StartRecording.Text))

        Dim aPeaks() As Double = Peaks(Outputs(sTemp).Single())
        'The tone, unfaded, with about 300 ms kept before and after it
        Assert.InRange(aPeaks.Length, 24, 30)
        ' 0.3 s + 2 s + 0.3 s is about 26 tenths, inside the 24 to 30 range. Slot 0 falls in the
        ' leading silence, slots 4 and 20 inside the tone, and the last slot in the trailing
        ' silence.
        Assert.InRange(aPeaks(0), 0, 0.01)
        Assert.InRange(aPeaks(4), 0.45, 0.51)
        Assert.InRange(aPeaks(20), 0.45, 0.51)
        Assert.InRange(aPeaks(aPeaks.Length - 1), 0, 0.01)
    End Sub

End Class
