' Turns left and right peak readings from the recorder into decibel values for the input and
' output VU meter skins and the debug panels. It also keeps the hardware gain track bar in step
' with the device and fills the device, format and channel lists. Each meter handler rebuilds its
' volume info object's Notes from scratch on every call. It keeps a 50-reading history and, while
' FakeClipping is on, a short rolling window per channel that can nudge the shown level up by 1
' dB. DeviceChanged_RefreshFormatAndChannels picks SelectedFormatID and SelectedChannelID, and the
' input handler then uses SelectedChannelID with SelectedDeviceID to query the channel gain.
' Changing FakeClipping clears both sets of rolling windows so old readings do not carry over.
Imports QUASAVIO.ModMain
Imports QUASAVIO.Objects.SharedElements
Imports System
Imports System.Xml.XPath
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports System.Security.Permissions



Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " User Interface Input Volume Control Methods "


    ''' <summary>
    ''' Handles one input peak update. Peaks are converted to decibels against a reference of 32767,
    ''' and the device gain is read and mirrored onto the track bar. The result is pushed to
    ''' HTFRVUMeterSkinIN, and for input the "with gain" decibels are the raw decibels unchanged.
    ''' </summary>
    Private Sub InputVUMeterValuesChanged(ByVal PeakRight As Integer, ByVal Peakleft As Integer)
        Try
            ' While the form is hidden, the whole update is skipped, including the rolling
            ' windows, so hidden periods add no readings.
            If Me.Visible = False Then Exit Try

            With m_oVolumeInfo_Input

                ' Plain assignment here, not &=, resets the log, so Notes only ever describes the
                ' latest reading.
                .Notes = "PeakRight: " & PeakRight & " PeakLeft: " & Peakleft & ControlChars.NewLine

                .Volume_Peak_Right = PeakRight
                .Volume_Peak_Left = Peakleft

                .Volume_DecibelsRight = Gain_ConvertToDecibels(.Volume_Peak_Right, 32767)
                .Volume_DecibelsLeft = Gain_ConvertToDecibels(.Volume_Peak_Left, 32767)

                .Notes &= "Volume_DecibelsRight: " & .Volume_DecibelsRight & " Volume_DecibelsLeft: " & .Volume_DecibelsLeft & ControlChars.NewLine

                ' The gain is read from the device on every update, so the track bar follows
                ' changes made outside this form.
                .Gain_Level = AURecorder.GetInputDeviceChannelVolume(SelectedDeviceID, SelectedChannelID)
                .Notes &= "GainLevel (AURecorder.GetInputDeviceChannelVolume): " & .Gain_Level & ControlChars.NewLine
                ' While a gain test is running, the track bar is left alone so the device value
                ' does not overwrite it.
                If .Gain_Level <> Track_HardwareGain.Value AndAlso Not m_bTestingHardwareGainVolume Then
                    Try
                        ' The flag is raised around the programmatic change so that track bar
                        ' change handling can tell it came from here. Finally lowers it again even
                        ' if setting Value throws, for example when the gain is outside the bar's
                        ' range.
                        m_bHardwareGain_IgnoreValChanging = True
                        Track_HardwareGain.Value = .Gain_Level
                    Finally
                        m_bHardwareGain_IgnoreValChanging = False
                    End Try
                End If
                ' The gain level is converted against a reference of 100 and rounded to one
                ' decimal, matching the one-decimal figure shown in Lbl_ChannelVol_Value.
                .Gain_Decibels = System.Math.Round(Gain_ConvertToDecibels(.Gain_Level, 100), 1)

                .Notes &= "Gain_Decibels: " & .Gain_Decibels & ControlChars.NewLine

                .Volume_DecibelsWithGainLeft = .Volume_DecibelsLeft
                .Volume_DecibelsWithGainRight = .Volume_DecibelsRight

                .Volume_Peak_Left_WithGain = Gain_ConvertToLinear(.Volume_DecibelsWithGainLeft, 32767)
                .Volume_Peak_Right_WithGain = Gain_ConvertToLinear(.Volume_DecibelsWithGainRight, 32767)

                .Volume_Peak_Left_WithGain = Peakleft
                .Volume_Peak_Right_WithGain = PeakRight

                .Notes &= "Volume_Peak_Left_WithGain: " & .Volume_Peak_Left_WithGain & " Volume_Peak_Right_WithGain: " & .Volume_Peak_Right_WithGain & ControlChars.NewLine

                ' Infinite readings are kept out of the history. The collection is 1-based, so
                ' Remove(1) drops the oldest entry and the history never holds more than 50
                ' values.
                If Double.IsInfinity(.Volume_DecibelsWithGainLeft) = False Then
                    m_oDebugCollectionAvgInput_L.Add(.Volume_DecibelsWithGainLeft)
                    If m_oDebugCollectionAvgInput_L.Count > 50 Then m_oDebugCollectionAvgInput_L.Remove(1)
                End If
                ' The same collection object is handed over by reference on each call, so the info
                ' object always sees the current history.
                .VolumeWithGain_Col_L = m_oDebugCollectionAvgInput_L
                If Double.IsInfinity(.Volume_DecibelsWithGainRight) = False Then
                    m_oDebugCollectionAvgInput_R.Add(.Volume_DecibelsWithGainRight)
                    If m_oDebugCollectionAvgInput_R.Count > 50 Then m_oDebugCollectionAvgInput_R.Remove(1)
                End If
                .VolumeWithGain_Col_R = m_oDebugCollectionAvgInput_R

                ' The values sent to the meter are copied into locals so the fake clipping bump
                ' changes only what is displayed, not the stored decibels.
                Dim iDecibelsLeft As Double = .Volume_DecibelsWithGainLeft
                Dim iDecibelsRight As Double = .Volume_DecibelsWithGainRight

                If FakeClipping Then
                    ' Infinite values must never enter the running sum: once the sum is infinite,
                    ' subtracting the old entry gives NaN and the comparisons below stay false
                    ' until the setting is toggled.
                    If Double.IsInfinity(.Volume_DecibelsWithGainLeft) = False Then
                        m_oLeftChannelCollInput.Add(.Volume_DecibelsWithGainLeft)
                        m_iLeftChannelSumInput += .Volume_DecibelsWithGainLeft
                    End If
                    If Double.IsInfinity(.Volume_DecibelsWithGainRight) = False Then
                        m_oRightChannelCollInput.Add(.Volume_DecibelsWithGainRight)
                        m_iRightChannelSumInput += .Volume_DecibelsWithGainRight
                    End If
                    ' Trimming happens after the add, so the window holds at most the two newest
                    ' finite readings, yet the sum is divided by 3 below.
                    If m_oLeftChannelCollInput.Count >= 3 Then
                        m_iLeftChannelSumInput -= m_oLeftChannelCollInput(1)
                        m_oLeftChannelCollInput.Remove(1)
                    End If
                    If m_oRightChannelCollInput.Count >= 3 Then
                        m_iRightChannelSumInput -= m_oRightChannelCollInput(1)
                        m_oRightChannelCollInput.Remove(1)
                    End If
                    ' Worked example: readings of -0.3 and 0.0 give a sum of -0.3, and -0.3 / 3 =
                    ' -0.1 is above -0.2, so the left meter is shown 1 dB higher. Readings of -0.6
                    ' and 0.0 give -0.2, which is not above -0.2, so no bump is applied.
                    If m_iLeftChannelSumInput / 3 > -0.2 AndAlso m_iLeftChannelSumInput / 3 <= 1 Then
                        iDecibelsLeft += 1
                        .Notes &= "Fake Clipping added + 1 - iDecibelsLeft " & iDecibelsLeft & ControlChars.NewLine
                    End If
                    If m_iRightChannelSumInput / 3 > -0.2 AndAlso m_iRightChannelSumInput / 3 <= 1 Then
                        iDecibelsRight += 1
                        .Notes &= "Fake Clipping added + 1 - iDecibelsright " & iDecibelsRight & ControlChars.NewLine
                    End If
                End If
                .Notes &= "HTFRVUMeterSkinIN Left (iDecibelsLeft): " & iDecibelsLeft & " Right (iDecibelsRight): " & iDecibelsRight & ControlChars.NewLine
                ' The meter receives the possibly bumped values, while the debug labels below show
                ' the stored, unbumped decibels.
                HTFRVUMeterSkinIN.SetValue(iDecibelsLeft, iDecibelsRight)

                ' Debug labels are only written while their panel is visible, avoiding label
                ' updates on every reading otherwise.
                If Panel_Debug_In.Visible Then
                    Lbl_Debug_InputVolumeL.Text = .Volume_Peak_Left
                    Lbl_Debug_InputVolumeR.Text = .Volume_Peak_Right
                    Lbl_Debug_DecibelsL_In.Text = Math.Round(.Volume_DecibelsLeft, 4)
                    Lbl_Debug_DecibelsR_In.Text = Math.Round(.Volume_DecibelsRight, 4)
                    Lbl_Debug_TotalDB_L_In.Text = Math.Round(.Volume_DecibelsWithGainLeft, 4)
                    Lbl_Debug_TotalDB_R_In.Text = Math.Round(.Volume_DecibelsWithGainRight, 4)
                    Lbl_Debug_Gain_In.Text = .Gain_Level
                    Lbl_Debug_GainDB_In.Text = .Gain_Decibels
                    Lbl_Debug_AvgDecibels_L_In.Text = Math.Round(.AvgVolumeWithGain_L, 4)
                    Lbl_Debug_AvgDecibels_R_In.Text = Math.Round(.AvgVolumeWithGain_R, 4)
                End If
                ' Produces text such as "75 (+3.5 dB)". The plus sign is added only for positive
                ' decibels; negative values carry their own minus and zero shows as "(0 dB)".
                Dim sTempGainValue As String = .Gain_Level & " (" & IIf(.Gain_Decibels > 0, "+", "") & .Gain_Decibels & " dB)"
                ' The label is only assigned when the text differs, so an unchanged gain causes no
                ' redundant label update.
                If sTempGainValue <> Lbl_ChannelVol_Value.Text Then
                    Lbl_ChannelVol_Value.Text = sTempGainValue
                End If
            End With
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Output counterpart of the input handler. The gain is not read from the recording device but
    ''' taken from DeviceAutoGainLinear, or forced to 100 in playback mode. That gain in decibels is
    ''' added to each channel, and the result drives HTFRVUMeterSkinOUT.
    ''' </summary>
    Private Sub OutputVUMeterValuesChanged(ByVal PeakRight As Integer, ByVal Peakleft As Integer)
        Try
            If Me.Visible = False Then Exit Try

            With m_oVolumeInfo_Output

                .Volume_Peak_Right = PeakRight
                .Volume_Peak_Left = Peakleft

                .Notes = "PeakRight: " & PeakRight & " PeakLeft: " & Peakleft & ControlChars.NewLine

                .Volume_DecibelsRight = Gain_ConvertToDecibels(.Volume_Peak_Right, 32767)
                .Volume_DecibelsLeft = Gain_ConvertToDecibels(.Volume_Peak_Left, 32767)

                .Notes &= "Volume_DecibelsRight: " & .Volume_DecibelsRight & " Volume_DecibelsLeft: " & .Volume_DecibelsLeft & ControlChars.NewLine

                ' In playback mode the level is fixed at 100, the same value as the conversion
                ' reference, so the automatic gain does not affect playback readings.
                .Gain_Level = DeviceAutoGainLinear
                If VUMeterOutputType = eVUMeterOutputType.Playback Then
                    .Gain_Level = 100
                End If
                .Notes &= "GainLevel (DeviceAutoGainLinear): " & .Gain_Level & ControlChars.NewLine

                .Gain_Decibels = System.Math.Round(Gain_ConvertToDecibels(.Gain_Level, 100), 1)

                .Notes &= "Gain_Decibels: " & .Gain_Decibels & ControlChars.NewLine

                ' Unlike the input path, gain is added here. For example, a channel at -6 dB with
                ' a Gain_Decibels of 2.5 is stored as -3.5 dB.
                .Volume_DecibelsWithGainLeft = .Volume_DecibelsLeft + .Gain_Decibels
                .Volume_DecibelsWithGainRight = .Volume_DecibelsRight + .Gain_Decibels

                .Notes &= "Volume_Peak_Left_WithGain: " & .Volume_Peak_Left_WithGain & " Volume_Peak_Right_WithGain: " & .Volume_Peak_Right_WithGain & ControlChars.NewLine

                ' The output history and window use their own collections and sums, so the input
                ' and output meters never share averaging state.
                If Double.IsInfinity(.Volume_DecibelsWithGainLeft) = False Then
                    m_oDebugCollectionAvgOutput_L.Add(.Volume_DecibelsWithGainLeft)
                    If m_oDebugCollectionAvgOutput_L.Count > 50 Then m_oDebugCollectionAvgOutput_L.Remove(1)
                End If
                .VolumeWithGain_Col_L = m_oDebugCollectionAvgOutput_L
                If Double.IsInfinity(.Volume_DecibelsWithGainRight) = False Then
                    m_oDebugCollectionAvgOutput_R.Add(.Volume_DecibelsWithGainRight)
                    If m_oDebugCollectionAvgOutput_R.Count > 50 Then m_oDebugCollectionAvgOutput_R.Remove(1)
                End If
                .VolumeWithGain_Col_R = m_oDebugCollectionAvgOutput_R

                Dim iDecibelsLeft As Double = .Volume_DecibelsWithGainLeft
                Dim iDecibelsRight As Double = .Volume_DecibelsWithGainRight

                ' Same two-reading window and -0.2 to 1 test as the input path, applied to the
                ' gain-adjusted output decibels.
                If FakeClipping Then
                    If Double.IsInfinity(.Volume_DecibelsWithGainLeft) = False Then
                        m_oLeftChannelCollOutput.Add(.Volume_DecibelsWithGainLeft)
                        m_iLeftChannelSumOutput += .Volume_DecibelsWithGainLeft
                    End If
                    If Double.IsInfinity(.Volume_DecibelsWithGainRight) = False Then
                        m_oRightChannelCollOutput.Add(.Volume_DecibelsWithGainRight)
                        m_iRightChannelSumOutput += .Volume_DecibelsWithGainRight
                    End If
                    ' The left and right windows are trimmed independently. An infinite reading on
                    ' one side adds nothing to that side, so the two windows can drift out of
                    ' step.
                    If m_oLeftChannelCollOutput.Count >= 3 Then
                        m_iLeftChannelSumOutput -= m_oLeftChannelCollOutput(1)
                        m_oLeftChannelCollOutput.Remove(1)
                    End If
                    If m_oRightChannelCollOutput.Count >= 3 Then
                        m_iRightChannelSumOutput -= m_oRightChannelCollOutput(1)
                        m_oRightChannelCollOutput.Remove(1)
                    End If
                    If m_iLeftChannelSumOutput / 3 > -0.2 AndAlso m_iLeftChannelSumOutput / 3 <= 1 Then
                        iDecibelsLeft += 1
                        .Notes &= "Fake Clipping added + 1 - iDecibelsLeft " & iDecibelsLeft & ControlChars.NewLine
                    End If
                    If m_iRightChannelSumOutput / 3 > -0.2 AndAlso m_iRightChannelSumOutput / 3 <= 1 Then
                        iDecibelsRight += 1
                        .Notes &= "Fake Clipping added + 1 - iDecibelsright " & iDecibelsRight & ControlChars.NewLine
                    End If
                End If


                .Notes &= "HTFRVUMeterSkinOUT Left (iDecibelsLeft): " & iDecibelsLeft & " Right (iDecibelsRight): " & iDecibelsRight & ControlChars.NewLine
                ' The output meter receives the possibly bumped values, while the stored decibels
                ' stay unbumped.
                HTFRVUMeterSkinOUT.SetValue(iDecibelsLeft, iDecibelsRight)

                If .Gain_Level = 100 AndAlso iDecibelsLeft > m_oVolumeInfo_Input.Volume_DecibelsWithGainLeft Then .Gain_Level = .Gain_Level

                If Panel_Debug_Out.Visible Then
                    Lbl_Debug_OutputVolumeL.Text = .Volume_Peak_Left
                    Lbl_Debug_OutputVolumeR.Text = .Volume_Peak_Right
                    Lbl_Debug_DecibelsL_Out.Text = Math.Round(.Volume_DecibelsLeft, 4)
                    Lbl_Debug_DecibelsR_Out.Text = Math.Round(.Volume_DecibelsRight, 4)
                    Lbl_Debug_TotalDB_L_Out.Text = Math.Round(.Volume_DecibelsWithGainLeft, 4)
                    Lbl_Debug_TotalDB_R_Out.Text = Math.Round(.Volume_DecibelsWithGainRight, 4)
                    Lbl_Debug_Gain_Out.Text = .Gain_Level
                    Lbl_Debug_GainDB_Out.Text = .Gain_Decibels
                    Lbl_Debug_AvgDecibels_L_Out.Text = Math.Round(.AvgVolumeWithGain_L, 4)
                    Lbl_Debug_AvgDecibels_R_Out.Text = Math.Round(.AvgVolumeWithGain_R, 4)
                End If
                Dim sTempGainValue As String = .Gain_Level & " (" & IIf(.Gain_Decibels > 0, "+", "") & .Gain_Decibels & " dB)"
            End With
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub


#End Region

#Region " Sound Card Gain Control Methods "

    ''' <summary>
    ''' Lists every recording device as a combo item whose ID is its zero-based device index. No
    ''' devices gives an empty collection.
    ''' </summary>
    Private Function GetSoundDevices() As Objects.ComboCollection.ComboItemColl
        Dim oTempColl As Objects.ComboCollection.ComboItemColl
        oTempColl = Objects.ComboCollection.ComboItemColl.GetBlankColl

        Dim i As Int16
        Dim iCountAllInputSoundDevices As Int16 = AURecorder.GetInputDevicesCount

        ' The count is held as Int16, so the loop assumes it fits that range.
        For i = 0 To iCountAllInputSoundDevices - 1
            oTempColl.Add(New Objects.ComboCollection.ComboItem(CInt(i), AURecorder.GetInputDeviceDesc(i)))
        Next

        Return oTempColl
    End Function

    ''' <summary>
    ''' Lists the device's record formats, keeping only those whose leading sample rate is at most
    ''' 48000. Each kept item keeps its original format index as ID, so IDs can have gaps and must
    ''' be looked up by ID rather than position.
    ''' </summary>
    Private Function GetSoundFormats(ByVal SelectedDeviceID As Integer) As Objects.ComboCollection.ComboItemColl
        Dim oTempColl As Objects.ComboCollection.ComboItemColl
        oTempColl = Objects.ComboCollection.ComboItemColl.GetBlankColl

        Dim i As Int16
        Dim iCountAllSupportedFormats As Int16 = AURecorder.GetSupportedRecordFormatsCount(SelectedDeviceID)
        Dim lSampleRate As Int64
        For i = 0 To iCountAllSupportedFormats - 1
            Dim sFormatDesc As String = AURecorder.GetSupportedRecordFormatDesc(SelectedDeviceID, i)
            ' The description must be at least six characters, and its first six must parse as an
            ' integer (Convert.ToInt32 accepts surrounding spaces, as in "44100 "). Otherwise this
            ' throws, and the exception reaches the caller, because this function has no handler.
            lSampleRate = Convert.ToInt32(sFormatDesc.Substring(0, 6))
            If lSampleRate <= 48000 Then
                oTempColl.Add(New Objects.ComboCollection.ComboItem(CInt(i), sFormatDesc))
            End If
        Next

        Return oTempColl
    End Function

    ''' <summary>
    ''' Lists the device's input channels, using each channel's zero-based index as its ID.
    ''' </summary>
    Private Function GetSoundChannels(ByVal SelectedDeviceID As Integer) As Objects.ComboCollection.ComboItemColl
        Dim oTempColl As Objects.ComboCollection.ComboItemColl
        oTempColl = Objects.ComboCollection.ComboItemColl.GetBlankColl

        Dim i As Int16
        Dim iCountAllInputChannels As Int16 = AURecorder.GetInputDeviceChannelsCount(SelectedDeviceID)
        For i = 0 To iCountAllInputChannels - 1
            oTempColl.Add(New Objects.ComboCollection.ComboItem(CInt(i), AURecorder.GetInputDeviceChannelDesc(SelectedDeviceID, i)))
        Next


        Return oTempColl
    End Function


#End Region

#Region " Fade Timer Methods "

#End Region


    ''' <summary>
    ''' Picks a format and a channel for a newly chosen device and records only their IDs. The saved
    ''' setting wins when its ID is in the list, then a preferred match, then the first entry.
    ''' </summary>
    Private Sub DeviceChanged_RefreshFormatAndChannels(ByVal SelectedDeviceID As Integer)
        ' Both IDs are reset before any work, so on an empty list or a caught exception they stay
        ' at -1.
        SelectedChannelID = -1
        SelectedFormatID = -1

        Try


            m_oChannels = GetSoundChannels(SelectedDeviceID)
            m_oFormats = GetSoundFormats(SelectedDeviceID)

            'Not loading format and channels yet, because gain level changes to 100 (0 dB) when the channel changes
            If m_oFormats.Count > 0 Then
                Dim objtempTargetFormat As Objects.ComboCollection.ComboItem = Nothing
                If Objects.SharedElements.Objects.MySettings.SelectedSoundCardFormatID > -1 Then
                    objtempTargetFormat = m_oFormats.Find(Objects.SharedElements.Objects.MySettings.SelectedSoundCardFormatID)
                End If

                Dim objTempComboItem As Objects.ComboCollection.ComboItem
                Dim sTempChannelFromSoundCardFormatDesc As String
                Dim sTempFormatLine As String()
                Dim lTempSampleRate As Int64 = 0
                ' With no saved format, a stereo 44100 Hz entry is preferred. The loop does not
                ' exit early, so the last match wins.
                If objtempTargetFormat Is Nothing Then
                    For Each objTempComboItem In m_oFormats
                        ' Each display is expected to contain a comma, because field 1 is read
                        ' unconditionally. A display without one throws IndexOutOfRange, which the
                        ' outer Catch reports and which leaves both IDs at -1.
                        sTempFormatLine = objTempComboItem.Display.Split(",")
                        sTempChannelFromSoundCardFormatDesc = UCase(Trim(sTempFormatLine(1)))
                        lTempSampleRate = 0
                        ' The sample rate is taken from the text before the first space in the
                        ' first field, and only when it is numeric. For "44100 Hz" this gives
                        ' 44100; otherwise it stays 0 and cannot match.
                        If InStr(sTempFormatLine(0), " ") > 0 AndAlso IsNumeric(Microsoft.VisualBasic.Left(sTempFormatLine(0), InStr(sTempFormatLine(0), " ") - 1)) Then
                            lTempSampleRate = Microsoft.VisualBasic.Left(sTempFormatLine(0), InStr(sTempFormatLine(0), " ") - 1)
                        End If
                        If sTempChannelFromSoundCardFormatDesc = "STEREO" AndAlso lTempSampleRate = 44100 Then
                            objtempTargetFormat = objTempComboItem
                        End If
                    Next
                End If
                ' Falls back to the first listed format, which is not necessarily format index 0,
                ' because high-rate formats are filtered out.
                If objtempTargetFormat Is Nothing Then objtempTargetFormat = m_oFormats(0)
                SelectedFormatID = objtempTargetFormat.ID
            End If ' Count

            'Not loading format and channels yet, because gain level changes to 100 (0 dB) when the channel changes
            If m_oChannels.Count > 0 Then
                Dim objtempTargetChannel As Objects.ComboCollection.ComboItem = Nothing
                'desired sound card channel is available - directly find it 
                If Objects.SharedElements.Objects.MySettings.SelectedSoundCardChannelID > -1 Then
                    objtempTargetChannel = m_oChannels.Find(Objects.SharedElements.Objects.MySettings.SelectedSoundCardChannelID)
                End If

                ' With no saved channel, the last channel whose display, after
                ' StripSpecialCharacters, begins with "LINE" in any letter case is chosen.
                If objtempTargetChannel Is Nothing Then
                    Dim objTempChannel As Objects.ComboCollection.ComboItem
                    Dim sTempChannel As String

                    For Each objTempChannel In m_oChannels
                        sTempChannel = Methods.StripSpecialCharacters(objTempChannel.Display)
                        If Len(sTempChannel) >= 4 AndAlso Microsoft.VisualBasic.Left(UCase(sTempChannel), 4) = "LINE" Then
                            objtempTargetChannel = objTempChannel
                        End If
                    Next
                End If
                If objtempTargetChannel Is Nothing Then objtempTargetChannel = m_oChannels(0)
                SelectedChannelID = objtempTargetChannel.ID

            End If ' Count

        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Turning the fake clipping bump on or off resets both rolling windows.
    ''' </summary>
    Public Property FakeClipping() As Boolean
        Get
            Return m_bFakeClipping
        End Get
        Set(ByVal value As Boolean)
            ' Setting the same value returns early, so the windows are not cleared needlessly.
            If m_bFakeClipping = value Then Exit Property
            m_bFakeClipping = value
            ' The input and output averaging are cleared so readings gathered under the old setting
            ' cannot trigger the hint.
            ClearDecibelAverages_Output()
            ' The input windows are cleared inline, since there is no input counterpart of
            ' ClearDecibelAverages_Output.
            m_oLeftChannelCollInput.Clear()
            m_iLeftChannelSumInput = 0
            m_oRightChannelCollInput.Clear()
            m_iRightChannelSumInput = 0
        End Set
    End Property
    ''' <summary>
    ''' Empties the output rolling windows and zeroes their sums together. Clearing one without the
    ''' other would leave a sum that no longer matches its collection. The 50-reading debug
    ''' histories are not touched.
    ''' </summary>
    Public Sub ClearDecibelAverages_Output()
        m_oLeftChannelCollOutput.Clear()
        m_oRightChannelCollOutput.Clear()
        m_iLeftChannelSumOutput = 0
        m_iRightChannelSumOutput = 0
    End Sub

End Class
