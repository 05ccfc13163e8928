' Handles the conversion pipeline for finished recordings. Each recording goes into a processing
' queue, and one worker thread at a time loads the WAV into the recording editor, trims silence,
' applies fades and exports it to every active output type. Long editor operations are
' asynchronous, so every step calls Started() on its AsyncEventStatus entry and then polls
' BlockforAsyncEventStatus until the entry returns to None. When a worker finishes, a completion
' handler marshalled to the UI thread removes the item from the queue and starts the next item.
' The same export routine can also overwrite an existing item in place for a single matching
' output type.
Option Explicit On
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading
Imports QUASAVIO.Objects.AudioInfo
Imports QUASAVIO.Objects.Core
Imports QUASAVIO.Objects.Updates
Imports QUASAVIO.Objects.SharedElements.Objects
Imports QUASAVIO.Objects.SharedElements.Methods
Imports MySettingsTypes = QUASAVIO.Objects.MySettings

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"


#End Region

#Region "Methods"

    ''' <summary>
    ''' Creates the fade-in and fade-out curve designers for the recording editor on first use, then
    ''' reloads their points from the custom curves in settings on every call, so later fades use
    ''' the current curve shape.
    ''' </summary>
    Private Sub RefreshCurveEditorRecording()

        With AuSoundEditor_Recording

            ' An id of 0 means no designer exists yet. The designer is created only once, and
            ' later calls reuse the stored id.
            If m_iFadeScaleDesigner_FadeIn_Recording_Id = 0 Then
                m_iFadeScaleDesigner_FadeIn_Recording_Id = .Effects.CurveDesigner.Create(Me.Handle, 0, 0, 0, 0)

                ' Create returns 0 on failure, so the editor's LastError is added to the exception
                ' text to keep the cause.
                If m_iFadeScaleDesigner_FadeIn_Recording_Id = 0 Then
                    Throw New Exception("An error occurred while trying to create a fadein curve designer 'RefreshCurveEditorRecording' - .Create returned 0. Error: " & CStr(.LastError))
                End If

            End If

            ' If no custom curve is set, the designer keeps whatever points it already has. CShort
            ' raises an OverflowException for any coordinate outside -32768 to 32767.
            If Not MySettings.CustomFadeInCurve Is Nothing Then

                With MySettings.CustomFadeInCurve
                    AuSoundEditor_Recording.Effects.CurveDesigner.SetPoints(m_iFadeScaleDesigner_FadeIn_Recording_Id, _
                                                                            CShort(.LeftX), CShort(.LeftY), CShort(.RightX), CShort(.RightY))
                End With

            End If

            ' Follows the same lazy-creation rule as fade-in, with a separate id, so each curve
            ' keeps its own designer.
            If m_iFadeScaleDesigner_FadeOut_Recording_Id = 0 Then
                m_iFadeScaleDesigner_FadeOut_Recording_Id = .Effects.CurveDesigner.Create(Me.Handle, 0, 0, 0, 0)

                If m_iFadeScaleDesigner_FadeOut_Recording_Id = 0 Then
                    Throw New Exception("An error occurred while trying to create  a fadeout curve designer 'RefreshCurveEditorRecording' - .Create returned 0. Error: " & CStr(.LastError))
                End If

            End If

            If Not MySettings.CustomFadeOutCurve Is Nothing Then

                With MySettings.CustomFadeOutCurve
                    AuSoundEditor_Recording.Effects.CurveDesigner.SetPoints(m_iFadeScaleDesigner_FadeOut_Recording_Id, _
                                                                        CShort(.LeftX), CShort(.LeftY), CShort(.RightX), CShort(.RightY))
                End With

            End If

        End With

    End Sub

    ''' <summary>
    ''' Does the same work as RefreshCurveEditorRecording, but for the editing editor. It keeps its
    ''' own pair of designer ids, so designers are never shared between the two editors.
    ''' </summary>
    Private Sub RefreshCurveEditorEditing()

        With AuSoundEditor_Editing

            If m_iFadeScaleDesigner_FadeIn_Editing_Id = 0 Then
                m_iFadeScaleDesigner_FadeIn_Editing_Id = .Effects.CurveDesigner.Create(Me.Handle, 0, 0, 0, 0)

                If m_iFadeScaleDesigner_FadeIn_Editing_Id = 0 Then
                    Throw New Exception("An error occurred while trying to create  a fadein curve designer 'RefreshCurveEditorEditing' - .Create returned 0. Error: " & CStr(.LastError))
                End If

            End If

            If Not MySettings.CustomFadeInCurve Is Nothing Then

                With MySettings.CustomFadeInCurve
                    AuSoundEditor_Editing.Effects.CurveDesigner.SetPoints(m_iFadeScaleDesigner_FadeIn_Editing_Id, _
                                                                        CShort(.LeftX), CShort(.LeftY), CShort(.RightX), CShort(.RightY))

                End With

            End If

            If m_iFadeScaleDesigner_FadeOut_Editing_Id = 0 Then
                m_iFadeScaleDesigner_FadeOut_Editing_Id = .Effects.CurveDesigner.Create(Me.Handle, 0, 0, 0, 0)

                If m_iFadeScaleDesigner_FadeOut_Editing_Id = 0 Then
                    Throw New Exception("An error occurred while trying to create  a fadeout curve designer 'RefreshCurveEditorEditing' - .Create returned 0. Error: " & CStr(.LastError))
                End If

            End If

            If Not MySettings.CustomFadeOutCurve Is Nothing Then

                With MySettings.CustomFadeOutCurve
                    AuSoundEditor_Editing.Effects.CurveDesigner.SetPoints(m_iFadeScaleDesigner_FadeOut_Editing_Id, _
                                                                      CShort(.LeftX), CShort(.LeftY), CShort(.RightX), CShort(.RightY))
                End With

            End If

        End With

    End Sub

    ''' <summary>
    ''' Queues a finished recording for conversion and starts processing it if no conversion is
    ''' running.
    ''' </summary>
    Private Sub ConvertWAVIntoOutputTypes(ByVal Child As Objects.AudioInfo.RecordedItem, ByVal Args As Objects.AudioInfo.StopRecordingArgs)

        Try

            'Need to refresh the curve editor incase the use has changed the curve
            '...before we start processing add last recorded item to the que

            RefreshCurveEditorRecording()

            ' The item is queued before the start attempt. If a conversion is already running,
            ' this item waits until the completion handler calls ProcessNextRecordingInQue again.
            ProcessingQue.AddToQue(Child, Args)
            ' Runs on the caller's thread. The conversion itself happens on the worker that this
            ' call may start.
            ProcessNextRecordingInQue()

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Starts a worker thread for the next queued item, but only when the queue reports that no
    ''' item is processing. A Nothing item means the queue is empty and nothing starts.
    ''' </summary>
    Private Sub ProcessNextRecordingInQue()

        Try

            With ProcessingQue

                If Not .IsQueProcessing Then
                    Dim Record As Objects.Core.RecordedJobQueItem = .GetNextItem()

                    If Not Record Is Nothing Then
                        ' The item is marked as started before the thread launches, so the queue
                        ' state reflects it at once.
                        Record.Started()
                        Dim ThreadObj As New Thread(AddressOf ConvertWAVIntoOutputTypes_Threaded)

                        With ThreadObj

                            ' A foreground thread keeps the process alive until the current
                            ' conversion and its file cleanup finish, even if the UI closes.
                            .IsBackground = False
                            .Priority = Threading.ThreadPriority.BelowNormal
                            .Name = "ConvertWAVIntoOutputTypes_Threaded"
                            ' The record is wrapped in an Object array, which the worker unpacks
                            ' by indexing its parameter.
                            .Start(New Object() {Record})

                        End With

                    End If

                End If

            End With

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Load, the optional cuts, volume automation and each export are
    ''' awaited in sequence through BlockforAsyncEventStatus. Every exit path, whether success,
    ''' early Exit Try or exception, reaches Finally, which deletes the temporary WAV and calls the
    ''' completion handler so the queue keeps moving.
    ''' </summary>
    Private Sub ConvertWAVIntoOutputTypes_Threaded(ByVal o As Object)

        'This threaded function handles all the convertion of the WAV file to
        'MP3, OGG and WMA. The basic functionality goes as follows:
        '   -> Load the wav, check its valid length
        '   -> Delete silences, apply fade effects
        '   -> Export to the MP3, OGG and WMA in different qualities

        Dim WasSuccessful As Boolean = False
        ' Late-bound indexing of the Object parameter relies on ProcessNextRecordingInQue always
        ' passing a one-element Object array.
        Dim Record As Objects.Core.RecordedJobQueItem = CType(o(0), Objects.Core.RecordedJobQueItem)
        ' Stays Nothing until the first status message is created, which is why the Catch block
        ' checks it before use.
        Dim UserUpdate As UpdateUserItem = Nothing

        LogToFile("")
        LogToFile("ConvertWAVIntoOutputTypes_Threaded Started")

        Try

            With Record.RecordedItem

                UserUpdate = PublicUpdMessage("Loading Recorded Media ... ", UpdateUserItem.eUpdateUserType.Normal, UpdateUserItem.eAction.NoAction)

                ' When this check returns False, the recording is skipped with a warning. Exit Try
                ' still runs Finally, so the WAV is deleted and the queue advances with success
                ' False.
                If Manager.Process("IsValid", 1) = False Then
                    UserUpdate.Body = "Error: Your recording was ignored. Trial has expired"
                    UserUpdate.UpdateUserType = UpdateUserItem.eUpdateUserType.Warning

                    PublicUpdMessage_RefreshChild(UserUpdate)

                    LogToFile("   Recording was ignored - Trial has expired ")

                    Exit Try
                End If

                ' Started() must be called before LoadSound. If it were not, the status could
                ' already be None and the block below would return before loading finished.
                AsyncEventStatus(AsyncEditorEventItem.eEventType.AuEditor_SoundLoading).Started()

                LogToFile("   Creating Sync: AuEditor_SoundLoading")
                LogToFile("   Loading: " & .Path)

                ' The editor methods used here return a non-zero (True) value on failure, so a
                ' True result throws.
                If AuSoundEditor_Recording.LoadSound(.Path) Then
                    Throw New Exception("An error has occured when trying to open the recorded output (ConvertWAVIntoOutputTypes_Threaded / LoadSound) - " & GetLastAUEditorError(Nothing))
                End If

                BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AuEditor_SoundLoading)

                LogToFile("   Loading Finished")
                LogToFile("")

                ' Duration is in milliseconds, as the under-length check shows. A zero or negative
                ' value means nothing usable was loaded.
                If AuSoundEditor_Recording.GetSoundDuration() <= 0 Then
                    Throw New Exception("An error has occured when trying to load the recorded output (ConvertWAVIntoOutputTypes_Threaded / LoadSound) - The sound duration is ZERO - " & GetLastAUEditorError(Nothing))
                End If

                '''' DELETE SECTION
                If MySettings.SilenceDetectionActive_Ending AndAlso CInt(m_iSilenceDetectionDurationEnding) > 0 Then
                    ' The end cut runs before the start cut, so the position
                    ' m_iSilenceDetectionDurationEnding is measured on the untrimmed sound.
                    AsyncEventStatus(AsyncEditorEventItem.eEventType.AuEditor_SoundCutting).Started()

                    ' Deletes from that position to one second past the current duration. For
                    ' example, with a value of 60000 and a 65000 ms sound, the range is 60000 to
                    ' 66000.
                    If AuSoundEditor_Recording.DeleteRange(CInt(m_iSilenceDetectionDurationEnding), AuSoundEditor_Recording.GetSoundDuration() + 1000) Then
                        Throw New Exception("An error has occured when trying Delete Silence (" & CInt(m_iSilenceDetectionDurationEnding) & ") (ConvertWAVIntoOutputTypes_Threaded / DeleteRange) - " & GetLastAUEditorError(Nothing))
                    End If

                    BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AuEditor_SoundCutting)
                End If

                If MySettings.SilenceDetectionActive_Starting AndAlso CInt(m_iSilenceDetectionDuration) > 0 Then
                    AsyncEventStatus(AsyncEditorEventItem.eEventType.AuEditor_SoundCutting).Started()

                    ' Removes the first m_iSilenceDetectionDuration milliseconds. Because the end
                    ' cut has already run, the tail position is not shifted by this cut.
                    If AuSoundEditor_Recording.DeleteRange(0, CInt(m_iSilenceDetectionDuration)) Then
                        Throw New Exception("An error has occured when trying Delete Silence (" & CInt(m_iSilenceDetectionDuration) & ") (ConvertWAVIntoOutputTypes_Threaded / DeleteRange) - " & GetLastAUEditorError(Nothing))
                    End If

                    BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AuEditor_SoundCutting)
                End If

                ' The length is taken after both cuts, so it matches the trimmed audio that will
                ' be exported.
                .Length = AuSoundEditor_Recording.GetFormattedSoundDuration(True, False)

                ''''' IGNORE UNDER LENGTH
                If MySettings.IgnoreRecordingsUnderXSecs > -1 AndAlso AuSoundEditor_Recording.GetSoundDuration() < (MySettings.IgnoreRecordingsUnderXSecs * 1000) Then

                    ' A setting of -1 turns this check off. With a setting of 5, the threshold is
                    ' 5000 ms, so a 4200 ms recording is reported as ignored, not as an error.
                    UserUpdate.Body = "Completed: Recording was ignored as media was too short"
                    UserUpdate.UpdateUserType = UpdateUserItem.eUpdateUserType.Warning

                    PublicUpdMessage_RefreshChild(UserUpdate)

                    LogToFile("   Recording was ignored - Duration: " & AuSoundEditor_Recording.GetSoundDuration() & " / Ignore under length: " & MySettings.IgnoreRecordingsUnderXSecs)

                    Exit Try
                End If

                '''''''''' FADING IN 
                AuSoundEditor_Recording.Effects.VolumeAutomationReset()

                ' The fade curve settings are stored as integers and cast straight to the editor's
                ' curve enum. The volume automation reset just above clears any fades from a
                ' previous recording before new ones are added.
                Dim FadeInCurveType As AudioSoundEditor.enumVolumeCurves = CType(MySettings.FadeInCurveType, AudioSoundEditor.enumVolumeCurves)
                Dim FadeOutCurveType As AudioSoundEditor.enumVolumeCurves = CType(MySettings.FadeOutCurveType, AudioSoundEditor.enumVolumeCurves)

                Dim FadeInOutPercentage As Integer = 100
                Dim FadeEffectsApplied As Boolean = False

                ' Fade-in depends only on FadeInEnabled. The stop arguments are checked for
                ' fade-out alone.
                If FadeInEnabled Then

                    UserUpdate.Body = "Applying fade In..."
                    PublicUpdMessage_RefreshChild(UserUpdate)
                    LogToFile("   Fade-In is being applied")

                    ' A True result from the helper means a fade was added. Both fades are added
                    ' to the automation first and then applied in a single pass below.
                    If ConvertWAV_ApplyFadeIn(AuSoundEditor_Recording, FadeInCurveType, FadeInOutPercentage, m_iFadeScaleDesigner_FadeIn_Recording_Id) Then FadeEffectsApplied = True
                End If

                ' Fade-out is applied only when the stop arguments resolved FadeOut to True.
                If FadeOutEnabled AndAlso Record.StopArguements.FadeOut = StopRecordingArgs.eDefaultOrBoolean.[True] Then
                    LogToFile("   Fade-Out is being applied")
                    UserUpdate.Body = "Applying fade out ..."
                    PublicUpdMessage_RefreshChild(UserUpdate)

                    ' Uses the fade-out designer id that RefreshCurveEditorRecording created for
                    ' this editor.
                    If ConvertWAV_ApplyFadeOut(AuSoundEditor_Recording, FadeOutCurveType, FadeInOutPercentage, m_iFadeScaleDesigner_FadeOut_Recording_Id) Then FadeEffectsApplied = True
                End If

                ' Volume automation is applied only when at least one fade was added, which avoids
                ' an extra asynchronous pass over the audio.
                If FadeEffectsApplied Then
                    LogToFile("")
                    LogToFile("   Applying volume automation")

                    UserUpdate.Body = "Applying volume automation ..."
                    PublicUpdMessage_RefreshChild(UserUpdate)
                    ' The SoundCutting event is reused to track the automation pass, so it is both
                    ' started and awaited under that type.
                    AsyncEventStatus(AsyncEditorEventItem.eEventType.AuEditor_SoundCutting).Started()

                    If AuSoundEditor_Recording.Effects.VolumeAutomationApply(0, -1, AudioSoundEditor.enumChannels.CHANNEL_BOTH) Then
                        Throw New Exception("An error has occured when trying fade the recording (ConvertWAVIntoOutputTypes_Threaded / VolumeAutomationApply) - " & GetLastAUEditorError(Nothing))
                    End If

                    LogToFile("   Blocking for AuEditor_SoundEdit")
                    BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AuEditor_SoundCutting)
                    LogToFile("   Volume Automation Completed!")
                    LogToFile("")
                End If

                LogToFile("   Exporting Outputs")

                UserUpdate.Body = "Exporting Media to disk ..."
                PublicUpdMessage_RefreshChild(UserUpdate)

                ' Exports to new files, never overwriting the source item. The returned collection
                ' is not needed on this path.
                ConvertWAV_ExportEditorAsOutput(Record.RecordedItem, AuSoundEditor_Recording, False)

                LogToFile("   Sound Output complete")

                UserUpdate.Body = "Completed - " & Record.RecordedItem.SaveAsFilename
                UserUpdate.UpdateUserType = UpdateUserItem.eUpdateUserType.Success

                PublicUpdMessage_RefreshChild(UserUpdate)

                ' This is set only after every export has completed, and it decides whether the
                ' completion handler records this item as the last recorded one.
                WasSuccessful = True

            End With

        Catch ex As Exception
            ' The user sees a generic warning, and the details go through RaiseQuickError.
            If UserUpdate IsNot Nothing Then
                UserUpdate.Body = "An error occured while processing this file"
                UserUpdate.UpdateUserType = UpdateUserItem.eUpdateUserType.Warning
                PublicUpdMessage_RefreshChild(UserUpdate)
            End If

            RaiseQuickError(ex)

        Finally

            Try
                'Delete the temporary recording
                Dim fInfo As New System.IO.FileInfo(Record.RecordedItem.Path)

                ' The temporary WAV is kept when running in the IDE. Any failure to delete it is
                ' logged and swallowed, so the completion call below still runs.
                If fInfo.Exists AndAlso Not IsInIDE Then fInfo.Delete()
            Catch ex As Exception
                LogToFile("   Deleting the recording from temp failed - " & ex.Message)
            End Try

            ' This is the only path that removes the item from the queue and starts the next one,
            ' which is why it sits in Finally.
            ConvertWAVIntoOutputTypes_Completed(WasSuccessful, Record)

        End Try

        LogToFile("ConvertWAVIntoOutputTypes_Threaded Finished")

    End Sub

    ''' <summary>
    ''' Waits for an asynchronous editor operation to end by polling its status once a second until
    ''' it returns to None. The caller must have called Started() on the same type beforehand.
    ''' </summary>
    Private Sub BlockforAsyncEventStatus(ByVal type As AsyncEditorEventItem.eEventType)
        Console.WriteLine("BlockforAsyncEventStatus - Started: " & type.ToString())

        Do Until AsyncEventStatus(type).Status = AsyncEditorEventItem.eEventStatus.None

            ' A non-empty LastError ends the wait at once with an exception, even though the
            ' status has not reached None.
            If AsyncEventStatus(type).LastError <> String.Empty Then
                Throw New Exception("An error has occured while blocking (BlockforAsyncEventStatus) - " & AsyncEventStatus(type).LastError)
            End If

            ' A one-second poll means the caller can resume up to about a second after the
            ' operation actually ends.
            Thread.Sleep(1000)

        Loop

        Console.WriteLine("BlockforAsyncEventStatus - Ended: " & type.ToString())
    End Sub

    ''' <summary>
    ''' The delegate matches the handler's signature so the handler can re-invoke itself on the UI
    ''' thread.
    ''' </summary>
    Private Delegate Sub del_ConvertWAVIntoOutputTypes_Completed(ByVal success As Boolean, ByVal LastRecordedItem As Objects.Core.RecordedJobQueItem)
    ''' <summary>
    ''' Runs at the end of every worker. It hops to the UI thread, records a successful item as the
    ''' shared LastRecordedItem, removes the job from the queue and starts the next queued item.
    ''' </summary>
    Private Sub ConvertWAVIntoOutputTypes_Completed(ByVal success As Boolean, ByVal LastRecordedItem As Objects.Core.RecordedJobQueItem)

        Try

            ' When called from the worker, the handler re-enters itself through Invoke, and Exit
            ' Try skips the remaining code on the worker thread, which would otherwise run it a
            ' second time.
            If MDIForm.InvokeRequired Then
                Dim d As New del_ConvertWAVIntoOutputTypes_Completed(AddressOf ConvertWAVIntoOutputTypes_Completed)
                MDIForm.Invoke(d, New Object() {success, LastRecordedItem})
                Exit Try
            End If

            If success Then
                ' This assignment happens only on success and only when both the job and its
                ' recorded item exist.
                If Not LastRecordedItem Is Nothing AndAlso Not LastRecordedItem.RecordedItem Is Nothing Then QUASAVIO.Objects.SharedElements.Objects.LastRecordedItem = LastRecordedItem.RecordedItem
            End If

            ' The job is removed before the next start, so GetNextItem does not return the same
            ' item again.
            ProcessingQue.Remove(LastRecordedItem)

            'Start the next process
            ProcessNextRecordingInQue()

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Exports the editor's current sound once for each active output type and returns the items
    ''' created. With OverwriteItem False, each output goes to its configured folder as a cloned
    ''' item inserted into RecentlyRecorded. With OverwriteItem True, only the output whose
    ''' extension matches the item is written, into the item's own folder, and the item itself is
    ''' updated.
    ''' </summary>
    Private Function ConvertWAV_ExportEditorAsOutput(ByVal Item As Objects.AudioInfo.RecordedItem, ByVal Editor As AudioSoundEditor.AudioSoundEditor, ByVal OverwriteItem As Boolean) As Objects.AudioInfo.RecordedColl

        Dim Coll As New Objects.AudioInfo.RecordedColl

        LogToFile("ConvertWAV_ExportEditorAsOutput Started")

        Dim sFilename As String
        Dim sExportPath As String = String.Empty
        sFilename = String.Empty
        Dim LastCreatedChildOutput As Objects.AudioInfo.RecordedItem = Nothing

        ' When OverwriteItem is True, existing files are always replaced, whatever the user's
        ' overwrite setting says.
        Dim bOverwriteRecordOutput As Boolean = MySettings.OverwriteFilesOnRecord
        If OverwriteItem Then bOverwriteRecordOutput = True

        ' Counts the new outputs so that only the first one created gets selected in the grid.
        Dim iOutputs As Short = 0


        For Each oOutput As MySettingsTypes.OutputTypesItem In MySettings.OutputTypesColl
            LogToFile("   Output: " & oOutput.Description)

            With oOutput

                ' Extensions are compared in upper case with dots removed, so ".mp3" and "MP3"
                ' match.
                If .IsActive AndAlso (Not OverwriteItem OrElse Replace(UCase(.extention), ".", "") = Replace(UCase(Item.Extention), ".", "")) Then
                    '' EXPORT TYPE
                    sExportPath = .FolderPath

                    ' A trailing backslash is ensured before the album folder and file name are
                    ' appended.
                    If Strings.Right(sExportPath, 1) <> "\" Then sExportPath = sExportPath & "\"

                    'Insert the Album name if required
                    If Item.Album <> String.Empty AndAlso MySettings.CreateAlbumNameDirectory Then sExportPath = sExportPath & Item.Album & "\"

                    LogToFile("   Exporting to: " & sExportPath)
                    ' The configured folder is created even on the overwrite path, although that
                    ' path then writes to the item's own folder.
                    QUASAVIO.Objects.SharedElements.Methods.CreateDirectory(sExportPath)

                    'Initialize the filename from the itme
                    sFilename = Item.SaveAsFilename

                    'If we need to overwrite check that it does exists
                    'otherwise we need to add a sequence number
                    Dim i As Integer
                    Dim fInfo As System.IO.FileInfo

                    If OverwriteItem Then
                        ' The folder of the existing file is its full name minus its name. For
                        ' example, C:\Music\a.mp3 gives C:\Music\.
                        fInfo = New System.IO.FileInfo(Item.Path)
                        sExportPath = Strings.Left(fInfo.FullName, Len(fInfo.FullName) - Len(fInfo.Name))
                    End If

                    LogToFile("   Filename: " & Item.SaveAsFilename)

                    i = 0
                    fInfo = New System.IO.FileInfo(sExportPath & sFilename & .extention)

                    ' When overwriting is off, a numeric suffix is added until the name is free.
                    ' For example, if Song.mp3 and Song_1.mp3 already exist, the export goes to
                    ' Song_2.mp3.
                    If bOverwriteRecordOutput = False Then
                        Do While fInfo.Exists
                            i = i + 1
                            fInfo = New System.IO.FileInfo(sExportPath & sFilename & "_" & i & .extention)
                        Loop

                        ' From here on, sExportPath holds the full file path rather than the
                        ' folder.
                        sExportPath = fInfo.FullName
                    Else

                        'Overwrite
                        If fInfo.Exists Then

                            ' Only an IOException during the delete is turned into a friendlier
                            ' access message. Other exceptions pass through unchanged.
                            Try
                                fInfo.Delete()
                            Catch ioex As System.IO.IOException
                                Throw New Exception("Tried to overwrite the file but access to '" & fInfo.Name & "' is denied (ConvertWAV_ExportEditorAsOutput)")
                            End Try

                        End If

                        sExportPath = fInfo.FullName
                    End If

                    LogToFile("   Final Path: " & sExportPath)

                    ' Blocks until the export finishes and the file is confirmed on disk, so the
                    ' size read next is final.
                    ConvertWAV_ExportEditorToFile(Item, sExportPath, Editor, oOutput)

                    'We have successfully exported the file
                    'Need to update the recording output
                    fInfo = New System.IO.FileInfo(sExportPath)

                    ' The existing item is updated in place, including a fresh length and
                    ' timestamp.
                    If OverwriteItem Then
                        With Item
                            .FileSize = FormatBytesToString(fInfo.Length)
                            .MakeLive(fInfo.FullName)
                            .Length = Editor.GetFormattedSoundDuration(True, False)
                            .Recorded = Now()
                        End With

                        Coll.Add(Item)
                    Else
                        ' Every output gets its own clone, so the shared source item is never
                        ' pointed at a particular output file.
                        LastCreatedChildOutput = CType(Item.Clone(), Objects.AudioInfo.RecordedItem)

                        With LastCreatedChildOutput
                            .FileSize = FormatBytesToString(fInfo.Length)
                            .MakeLive(fInfo.FullName)
                        End With

                        RecentlyRecorded.Insert(LastCreatedChildOutput)
                        Coll.Add(LastCreatedChildOutput)

                        iOutputs += 1S

                        ' The first output created is activated in the grid, and later outputs
                        ' leave that selection alone.
                        If iOutputs = 1S Then
                            SelectedRowInRecordedGrid(LastCreatedChildOutput, Nothing)
                        End If

                    End If

                    LogToFile("   Finished Output")
                    LogToFile("")
                Else
                    LogToFile("   Set as InActive")
                End If

                LogToFile("")
            End With

        Next

        LogToFile("   RecentlyRecorded.Update")
        ' Runs once after all outputs have been inserted, not after each insert.
        RecentlyRecorded.Update()

        LogToFile("ConvertWAV_ExportEditorAsOutput Finished")

        Return Coll
    End Function


    ''' <summary>
    ''' The delegate's signature matches SelectedRowInRecordedGrid so the method can marshal itself
    ''' to the UI thread.
    ''' </summary>
    Private Delegate Sub del_SelectedRowInRecordedGrid(ByVal Child As Objects.AudioInfo.RecordedItem, ByVal Row As UltraGridRow)
    ''' <summary>
    ''' Activates the grid row bound to the given item, marshalling to the UI thread first when
    ''' called from a worker.
    ''' </summary>
    Private Sub SelectedRowInRecordedGrid(ByVal Child As Objects.AudioInfo.RecordedItem, ByVal Row As UltraGridRow)

        Try

            If MDIForm.InvokeRequired Then
                Dim d As New del_SelectedRowInRecordedGrid(AddressOf SelectedRowInRecordedGrid)
                MDIForm.Invoke(d, New Object() {Child, Row})
                Exit Try
            End If

            ' The row is found by reference on the UI thread, after marshalling.
            If Row Is Nothing Then
                ' Rows are matched by reference against their bound ListObject, so the exact
                ' instance passed in must already be in the bound collection.
                For Each rw As UltraGridRow In Me.Grid_RecentlyRecorded.Rows
                    If rw.ListObject Is Child Then
                        Row = rw
                        Exit For
                    End If
                Next
            End If

            Row.Activate()

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Configures the encoder for one output type, starts an asynchronous export of the editor's
    ''' sound to sExportPath and waits for it to finish. It then checks that the file exists, so a
    ''' silent encoder failure still surfaces as an exception.
    ''' </summary>
    Private Sub ConvertWAV_ExportEditorToFile(ByVal Item As Objects.AudioInfo.RecordedItem, ByVal sExportPath As String, ByVal Editor As AudioSoundEditor.AudioSoundEditor, ByVal oOutput As MySettingsTypes.OutputTypesItem)
        ' Both values are passed unchanged to ExportToFile for every export.
        Dim iStartAtdB As Integer = 0 'dB ammount
        Dim iDefinedSize As Integer = -1 'in bytes

        LogToFile("   Settings EncodeFormats")
        ' The output item writes its settings into the editor's shared EncodeFormats, so these
        ' settings must be set immediately before each export.
        oOutput.SetEncodeFormats(Editor.EncodeFormats)

        ' Only the output with ID 2 gets the item's MP3 tag options as its custom string.
        If oOutput.ID = 2 Then
            'Mp3 Tags
            Editor.EncodeFormats.MP3.CustomString = Item.GetMP3TagOptions()
            LogToFile("   MP3 CustomString: " & Item.GetMP3TagOptions())
        End If

        ' The recording editor reports through the SoundExporting event, and any other editor
        ' through AuRecEncoder_Encoding. The start and the wait must use the same type.
        If Editor Is AuSoundEditor_Recording Then
            AsyncEventStatus(AsyncEditorEventItem.eEventType.AuEditor_SoundExporting).Started()
        Else
            AsyncEventStatus(AsyncEditorEventItem.eEventType.AuRecEncoder_Encoding).Started()
        End If

        LogToFile("   Exporting (" & Format(Now(), "HH:mm:ss") & ")")

        ' The Nothing argument is passed as is, and a True return means the export failed.
        If Editor.ExportToFile(oOutput.Frequency, oOutput.Channel, _
                                   Nothing, _
                                   iStartAtdB, _
                                   iDefinedSize, _
                                   sExportPath) _
        Then
            Throw New Exception("Exporting the sound failed - (ConvertWAV_ExportEditorAsOutput)" & GetLastAUEditorError(Editor))
        End If

        ' This mirrors the choice above, so the wait follows the same event that was started.
        If Editor Is AuSoundEditor_Recording Then
            BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AuEditor_SoundExporting)
        Else
            BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AuRecEncoder_Encoding)
        End If

        LogToFile("   Unblocked AuEditor_SoundExporting (" & Format(Now(), "HH:mm:ss") & ")")

        'Make sure the exported file does exists - catch any problems here!
        Dim fInfo As New System.IO.FileInfo(sExportPath)

        ' Catches exports that report completion but leave no file behind.
        If fInfo.Exists = False Then
            Throw New Exception("The file was exported successfully but does not exist (ConvertWAV_ExportEditorAsOutput)")
        End If

    End Sub

#End Region

End Class
