' Builds fade-in and fade-out volume automation points on a sound editor, mirrors the recording
' editor's loading, editing and exporting events into shared async status entries, and runs the
' recently recorded grid. The fade functions read their lengths from the shared settings and throw
' on any editor error. They return True only when points were actually added. The grid code shares
' SharedElements.Objects.RecentlyRecorded with the import worker thread, which adds items and then
' calls Update. InitializeLayout adds the DELETE column, whose per-row image InitializeRow sets,
' and a row refresh with FireInitializeRow runs InitializeRow again after an item's
' missing-on-disk flag changes.
#Region "Imports"

Imports AudioDjStudio
Imports AudioSoundEditor
Imports QUASAVIO.Objects
Imports QUASAVIO.Objects.Core
Imports System.Threading
Imports QUASAVIO.Objects.AudioInfo


#End Region

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Action Events"

#Region "Convert"

    ''' <summary>
    ''' Returns False without touching the editor when FadeInSeconds is zero or negative, or when
    ''' the sound is shorter than the fade plus the leading silence. Otherwise it adds three volume
    ''' points and returns True. For example, with FadeInSeconds 3 and AddSilenceMs 500, the
    ''' duration must be at least 3500, and the points land at 0 (0%), 500 (0%, carrying the curve)
    ''' and 3500 (100%).
    ''' </summary>
    Private Function ConvertWAV_ApplyFadeIn(ByVal Editor As AudioSoundEditor.AudioSoundEditor, ByVal eFadeInCurveType As AudioSoundEditor.enumVolumeCurves, ByVal AddSilenceMs As Integer, ByVal FadeScaleDesignerID As Integer) As Boolean
        LogToFile("")
        LogToFile("ConvertWAV_ApplyFadeIn Started")
        Dim iMin As Single = 0
        Dim iFadeInVal As Integer
        With Editor
            LogToFile("   FadeIn Seconds selected")
            iFadeInVal = SharedElements.Objects.MySettings.FadeInSeconds
            If iFadeInVal > 0 Then
                LogToFile("   FadeInVal = " & iFadeInVal)
                ' The leading silence is counted in the length check, so the fade's end point
                ' never lies past the end of the sound.
                If .GetSoundDuration() < (iFadeInVal * 1000) + AddSilenceMs Then
                    LogToFile("   Fade In Ignored - Song is too short")
                Else
                    ' The scales are set before any point is added, so every later position and
                    ' level is read in these units and as a percentage.
                    If .Effects.VolumeAutomationSetScales(enumVolumeAutomationPosUnits.Secs, enumVolumeScales.Perc) <> enumErrorCodes.ERROR_NONE Then
                        Throw New Exception("An error has occured when trying fade the recording (ConvertWAV_ApplyFadeIn / VolumeAutomationSetScales - Secs)")
                    End If
                    ' A 0% anchor at position zero keeps the added silence muted before the fade
                    ' starts.
                    If .Effects.VolumeAutomationPointAddNew(0, 0, enumVolumeCurves.NONE, FadeScaleDesignerID) <> enumErrorCodes.ERROR_NONE Then
                        Throw New Exception("An error has occured when trying fade the recording (ConvertWAV_ApplyFadeIn / FadeInSecs / VolumeAutomationPointAddNew / 0) - " & GetLastAUEditorError(Editor))
                    End If
                    ' This is the only fade-in point that carries the caller's curve type, so the
                    ' curve shapes the rise from the end of the silence to the full-volume point.
                    If .Effects.VolumeAutomationPointAddNew(AddSilenceMs, iMin, eFadeInCurveType, FadeScaleDesignerID) <> enumErrorCodes.ERROR_NONE Then
                        Throw New Exception("An error has occured when trying fade the recording (ConvertWAV_ApplyFadeIn / FadeInSecs / VolumeAutomationPointAddNew / 1) - " & GetLastAUEditorError(Editor))
                    End If
                    ' The fade ends at full volume, offset by the same silence length as the start
                    ' of the rise.
                    If .Effects.VolumeAutomationPointAddNew((iFadeInVal * 1000) + AddSilenceMs, 100, enumVolumeCurves.NONE, FadeScaleDesignerID) <> enumErrorCodes.ERROR_NONE Then
                        Throw New Exception("An error has occured when trying fade the recording (ConvertWAV_ApplyFadeIn / FadeInSecs / VolumeAutomationPointAddNew / " & iFadeInVal & ") - " & GetLastAUEditorError(Editor))
                    End If
                    LogToFile("   FadeIn Seconds Finished")
                    Return True
                End If
            Else
                LogToFile("   iFadeInVal is not a valid (" & iFadeInVal & ") Ending Fade")
            End If
        End With
        LogToFile("ConvertWAV_ApplyFadeIn Finished")
        ' Reached only on the two skip paths, so False tells the caller that no automation was
        ' applied.
        Return False
    End Function

    ''' <summary>
    ''' Mirrors the fade-in, except that the length check ignores AddSilenceMs. It adds a 100% point
    ''' with the curve at the fade start, a 0% point AddSilenceMs before the end and a 0% point at
    ''' the end. For example, duration 60000, FadeOutSeconds 5 and AddSilenceMs 1000 give points at
    ''' 55000, 59000 and 60000.
    ''' </summary>
    Private Function ConvertWAV_ApplyFadeOut(ByVal Editor As AudioSoundEditor.AudioSoundEditor, ByVal eFadeOutCurveType As AudioSoundEditor.enumVolumeCurves, ByVal AddSilenceMs As Integer, ByVal FadeScaleDesignerID As Integer) As Boolean
        LogToFile("")
        LogToFile("ConvertWAV_ApplyFadeOut Started")
        Dim iMin As Single = 0
        Dim iFadeOutVal As Integer
        With Editor
            LogToFile("   FadeOut Seconds selected")
            iFadeOutVal = SharedElements.Objects.MySettings.FadeOutSeconds
            If iFadeOutVal > 0 Then
                LogToFile("   FadeOutVal = " & iFadeOutVal)
                ' The trailing silence is not counted here, so with a large AddSilenceMs the 0%
                ' point can fall before the fade start.
                If .GetSoundDuration() < (iFadeOutVal * 1000) Then
                    LogToFile("   Fade Out Ignored - Song is too short")
                Else
                    ' The fade-out start position reuses iFadeOutVal. For example, a 60000 duration
                    ' with FadeOutSeconds 5 gives a start of 55000.
                    iFadeOutVal = .GetSoundDuration - (iFadeOutVal * 1000)
                    If .Effects.VolumeAutomationSetScales(enumVolumeAutomationPosUnits.Secs, enumVolumeScales.Perc) <> enumErrorCodes.ERROR_NONE Then
                        Throw New Exception("An error has occured when trying fade the recording (ConvertWAV_ApplyFadeOut / VolumeAutomationSetScales - Secs)")
                    End If
                    ' The fade-out curve sits on the starting point, so it shapes the drop from
                    ' 100% towards the following 0% point.
                    If .Effects.VolumeAutomationPointAddNew(iFadeOutVal, 100, eFadeOutCurveType, FadeScaleDesignerID) <> enumErrorCodes.ERROR_NONE Then
                        Throw New Exception("An error has occured when trying fade the recording (ConvertWAV_ApplyFadeOut / FadeOut / VolumeAutomationPointAddNew / " & SharedElements.Objects.MySettings.FadeOutPerc & ") - " & GetLastAUEditorError(Editor))
                    End If
                    ' The level reaches zero before the trailing silence, so the last AddSilenceMs
                    ' stays silent.
                    If .Effects.VolumeAutomationPointAddNew(.GetSoundDuration - AddSilenceMs, iMin, enumVolumeCurves.NONE, FadeScaleDesignerID) <> enumErrorCodes.ERROR_NONE Then
                        Throw New Exception("An error has occured when trying fade the recording (ConvertWAV_ApplyFadeOut / FadeOut / VolumeAutomationPointAddNew / 99) - " & GetLastAUEditorError(Editor))
                    End If
                    ' The closing point holds the level at zero right up to the end of the sound.
                    If .Effects.VolumeAutomationPointAddNew(.GetSoundDuration, 00, enumVolumeCurves.NONE, FadeScaleDesignerID) <> enumErrorCodes.ERROR_NONE Then
                        Throw New Exception("An error has occured when trying fade the recording (ConvertWAV_ApplyFadeOut / FadeOut / VolumeAutomationPointAddNew / 100) - " & GetLastAUEditorError(Editor))
                    End If
                    LogToFile("   FadeOut Seconds Finished")
                    Return True
                End If
            Else
                LogToFile("   iFadeOutVal is not a valid (" & iFadeOutVal & ") Ending Fade")
            End If
        End With
        LogToFile("ConvertWAV_ApplyFadeOut Finished")
        Return False
    End Function

#End Region

#Region "AuSoundEditor"

    ''' <summary>
    ''' Stopped is called before any error is recorded, so the status entry leaves its running state
    ''' whether the edit succeeded or failed.
    ''' </summary>
    Private Sub AuSoundEditor_SoundEditDone(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundEditDoneEventArgs) Handles AuSoundEditor_Recording.SoundEditDone
        SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.SoundEditing).Stopped()
        If Not e.bResult Then
            ' LastError is set only on failure. It is built from the sending editor's last error
            ' with a period appended.
            SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.SoundEditing).LastError = GetLastAUEditorError(CType(sender, AudioSoundEditor.AudioSoundEditor)) & "."
        End If
        Console.WriteLine("Sound Edit Done!")
    End Sub

    Private Sub AuSoundEditor_SoundEditPerc(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundEditPercEventArgs) Handles AuSoundEditor_Recording.SoundEditPerc
        ' Progress is copied as reported, so readers of the shared status see the editor's own
        ' percentage.
        SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.SoundEditing).Percentage = e.nPercentage
    End Sub

    Private Sub AuSoundEditor_SoundEditStarted(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundEditStartedEventArgs) Handles AuSoundEditor_Recording.SoundEditStarted
        SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.SoundEditing).Started()
        Console.WriteLine("Sound Edit Started!")
    End Sub

    ''' <summary>
    ''' Unlike the edit and load handlers, success here is read from an error code compared with
    ''' ERROR_NONE, not from a Boolean flag.
    ''' </summary>
    Private Sub AuSoundEditor_SoundExportDone(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundExportDoneEventArgs) Handles AuSoundEditor_Recording.SoundExportDone
        SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.Exporting).Stopped()
        If e.nResult <> enumErrorCodes.ERROR_NONE Then
            SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.Exporting).LastError = GetLastAUEditorError(CType(sender, AudioSoundEditor.AudioSoundEditor)) & "."
        End If
        Console.WriteLine("Sound Exporting Done!")
    End Sub

    Private Sub AuSoundEditor_SoundExportPerc(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundExportPercEventArgs) Handles AuSoundEditor_Recording.SoundExportPerc
        SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.Exporting).Percentage = e.nPercentage
    End Sub

    ''' <summary>
    ''' Each async phase uses its own event type key, so loading, editing and exporting progress
    ''' never overwrite each other.
    ''' </summary>
    Private Sub AuSoundEditor_SoundExportStarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuSoundEditor_Recording.SoundExportStarted
        SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.Exporting).Started()
        Console.WriteLine("Sound Exporting Started!")
    End Sub

    ''' <summary>
    ''' Same pattern as the edit handler: the Loading entry is stopped first, then the editor's last
    ''' error is recorded only when bResult is False.
    ''' </summary>
    Private Sub AuSoundEditor_SoundLoadingDone(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundLoadingDoneEventArgs) Handles AuSoundEditor_Recording.SoundLoadingDone
        SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.Loading).Stopped()
        If Not e.bResult Then
            SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.Loading).LastError = GetLastAUEditorError(CType(sender, AudioSoundEditor.AudioSoundEditor)) & "."
        End If
        Console.WriteLine("Sound Loading Done!")
    End Sub

    Private Sub AuSoundEditor_SoundLoadingPerc(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundLoadingPercEventArgs) Handles AuSoundEditor_Recording.SoundLoadingPerc
        SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.Loading).Percentage = e.nPercentage
    End Sub

    Private Sub AuSoundEditor_SoundLoadingStarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuSoundEditor_Recording.SoundLoadingStarted
        SharedElements.Objects.AsyncEventStatus(AsyncEditorEventItem.eEventType.Loading).Started()
        Console.WriteLine("Sound Loading Started!")
    End Sub

#End Region

#End Region

#Region "Pic Events"

    ''' <summary>
    ''' Clicking the debug picture re-runs the skin routine. Any exception goes to the quick error
    ''' reporter and is not raised further.
    ''' </summary>
    Private Sub Pic_Debug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic_Debug.Click
        Try
            ApplySkinOnLoad()
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region "Form/Grid events"

    Private Sub Grid_RecentlyRecorded_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid_RecentlyRecorded.AfterRowActivate
        Try
            ' ActiveRow can be Nothing after the list is cleared or the selection changes, so the
            ' load is guarded.
            If Grid_RecentlyRecorded.ActiveRow IsNot Nothing Then
                LoadItemAndMakeVisible(Grid_RecentlyRecorded.ActiveRow, False)
            End If
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Grid_RecentlyRecorded_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles Grid_RecentlyRecorded.DoubleClickRow
        Try
            ' Both SelectedTab and ActiveTab are set so the details tab is shown and focused
            ' together.
            TabControl_Main.SelectedTab = Tab_FileDetails.Tab
            TabControl_Main.ActiveTab = Tab_FileDetails.Tab
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The list is cleared and Update is called, the details tab is hidden because no item is left
    ''' to show, and the sound at index 0 of the player is closed.
    ''' </summary>
    Private Sub Cmd_ClearRecentlyRecorded_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_ClearRecentlyRecorded.Click
        Try
            SharedElements.Objects.RecentlyRecorded.Clear()
            SharedElements.Objects.RecentlyRecorded.Update()
            Tab_FileDetails.Tab.Visible = False
            AuDjStudio.CloseSound(0)
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Despite the name of the method it calls, the scan runs on the calling thread. No thread is
    ''' created here.
    ''' </summary>
    Private Sub RecentlyRecorded_FindDeletedTracks()
        Try
            RecentlyRecorded_FindDeletedTracks_Threaded()
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub RecentlyRecorded_FindDeletedTracks_Threaded()
        Try
            LogToFile("")
            LogToFile("RemoveRecentlyRecordedMissingTracks_Threaded started")
            ' The loop runs from the last row to the first. Each row has its own empty catch, so
            ' one bad row is skipped without stopping the scan.
            For Grid_Index As Integer = Grid_RecentlyRecorded.Rows.Count - 1 To 0 Step -1
                Try
                    RecentlyRecorded_CheckForDeletedOnDisk(Grid_RecentlyRecorded.Rows.Item(Grid_Index))
                Catch
                End Try
            Next
            LogToFile("RemoveRecentlyRecordedMissingTracks_Threaded Finished")
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub RecentlyRecorded_CheckForDeletedOnDisk(ByVal Row As Infragistics.Win.UltraWinGrid.UltraGridRow)
        Try
            Dim iItem As AudioInfo.RecordedItem = Row.ListObject
            Dim iFile As New System.IO.FileInfo(iItem.Path)
            ' Acts only when the stored flag disagrees with the disk. For example, a flag of False
            ' with the file gone compares False with True, so the row is marked missing. A file
            ' that reappears clears the flag the same way.
            If iItem.IsDeletedOnDisk <> Not iFile.Exists Then
                LogToFile(" Check For Deleted On Disk - Exists:" & iFile.Exists & " - " & iItem.Path)
                RecentlyRecorded_SetTrackAsMissing(Row, Not iFile.Exists)
            End If
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The flag is written straight onto the bound item, so the grid and the shared list see the
    ''' same value.
    ''' </summary>
    Private Sub RecentlyRecorded_SetTrackAsMissing(ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow, ByVal IsDeleted As Boolean)
        Try
            Dim iItem As AudioInfo.RecordedItem = row.ListObject
            iItem.IsDeletedOnDisk = IsDeleted
            ' Refreshing with FireInitializeRow re-runs Grid_RecentlyRecorded_InitializeRow, which
            ' swaps the DELETE cell image to match the new flag.
            row.Refresh(Infragistics.Win.UltraWinGrid.RefreshRow.FireInitializeRow)
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub


    Private Sub Grid_RecentlyRecorded_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Grid_RecentlyRecorded.DragDrop
        Try
            ' Only the FileDrop format is handled. Other dragged data is ignored, which matches
            ' the Copy effect DragEnter sets only for FileDrop.
            If e.Data.GetDataPresent("FileDrop", True) = True Then
                Dim filePaths() As String = CType(e.Data.GetData("FileDrop", True), String())
                ' Importing runs on a background, below-normal-priority thread, so slow file
                ' checks do not block the UI, and the thread does not keep the process alive at
                ' exit.
                Dim T As New Thread(AddressOf InsertDroppedFiles_Threaded)
                With T
                    .IsBackground = True
                    .Priority = ThreadPriority.BelowNormal
                    .Name = "InsertDroppedFiles_Threaded"
                    ' The path array is wrapped in an Object array because the worker reads its
                    ' argument as o(0).
                    .Start(New Object() {filePaths})
                End With
            End If
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Grid_RecentlyRecorded_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Grid_RecentlyRecorded.DragEnter
        Try
            LogToFile("")
            LogToFile("Grid_RecentlyRecorded_DragEnter Started")
            ' Every offered format is logged, which shows what a drag source supplied when a drop
            ' is refused.
            For Each format As String In e.Data.GetFormats()
                LogToFile(" Format: " & format)
            Next
            If e.Data.GetDataPresent("FileDrop", True) = True Then
                ' The effect is set only when file paths are present. Otherwise it keeps its
                ' incoming value, and the grid does not accept the drop.
                e.Effect = DragDropEffects.Copy
                LogToFile(" Effect: Copy")
            Else
                LogToFile(" Effect: No Effect")
            End If
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Cmd_ImportFilesIntoPlaylist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_ImportFilesIntoPlaylist.Click
        Try
            Dim iBrowseForFileDlg As New System.Windows.Forms.OpenFileDialog
            With iBrowseForFileDlg
                .AddExtension = True
                .CheckFileExists = True
                .CheckPathExists = True
                ' All extensions sit in one filter entry, so the dialog shows every listed audio
                ' type at once. The worker still filters each file with RecordedItem.IsAudio.
                .Filter = ("All music files | " & (("*.MP1; *.MP2; *.MP3; *.MP4" & "; *.AIFF; *.AAC" & "; *.M4A; *.AC3" & "; *.FLAC; *.WavPack; *.ALAC" & "; *.WAV; *.OGG; *.WMA; *.ASF; *.WMV; *.W64" & "; *.AU; *.PAF; *.SVX; *.NIST; *.VOC; *.IRCAM; *.PVF; *.CAF")))
                .Multiselect = True
                .Title = "Please choose the music you wish to import"
            End With
            If (iBrowseForFileDlg.ShowDialog = DialogResult.OK) Then
                Dim T As New Thread(AddressOf InsertDroppedFiles_Threaded)
                With T
                    .IsBackground = True
                    .Priority = ThreadPriority.BelowNormal
                    .Name = "InsertDroppedFiles_Threaded"
                    ' The selected names are passed in the same Object array shape as a drop, so
                    ' both routes share one worker.
                    .Start(New Object() {iBrowseForFileDlg.FileNames})
                End With
            End If
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each path is skipped when the file is gone, when its full path is already in the list or
    ''' when its extension is not audio. Surviving files become live RecordedItems with a formatted
    ''' size and an artist taken from the file name.
    ''' </summary>
    Private Sub InsertDroppedFiles_Threaded(ByVal o As Object)
        Try
            Dim filePaths() As String = o(0)
            For Each filePath As String In filePaths
                Dim FileInfo As New System.IO.FileInfo(filePath)
                If (FileInfo.Exists) Then
                    ' The duplicate check uses FullName, so a relative and an absolute path to the
                    ' same file count as one entry.
                    If SharedElements.Objects.RecentlyRecorded.Exists(FileInfo.FullName) = False Then
                        If RecordedItem.IsAudio(FileInfo.Extension) Then
                            Dim iNewItem As RecordedItem = RecordedItem.GetNewRecordedItem(filePath)
                            With iNewItem
                                .FileSize = SharedElements.Methods.FormatBytesToString(FileInfo.Length)
                                ' The extension is cut from the name by length. For example,
                                ' "song.mp3" has length 8 and ".mp3" has length 4, which leaves
                                ' "song".
                                .Artist = Strings.Left(FileInfo.Name, Len(FileInfo.Name) - Len(FileInfo.Extension))
                                .MakeLive()
                            End With
                            SharedElements.Objects.RecentlyRecorded.Add(iNewItem)
                        End If
                    End If
                End If
            Next
            ' Update is called once after the loop, not per file, so a batch import refreshes the
            ' list a single time.
            SharedElements.Objects.RecentlyRecorded.Update()
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Grid_RecentlyRecorded_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles Grid_RecentlyRecorded.InitializeLayout
        Try
            With Grid_RecentlyRecorded.DisplayLayout
                If .Bands.Count > 0 Then

                    ' An existing DELETE column is removed before it is added again, so repeated
                    ' layout initialisation never creates a second column with the same key.
                    If .Bands(0).Columns.Exists("DELETE") Then
                        .Bands(0).Columns.Remove("DELETE")
                    End If

                    Dim NewColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = .Bands(0).Columns.Add("DELETE")
                    With NewColumn
                        .Width = 18
                        .Header.Caption = ""
                        ' With visible position 0, width 18 and no caption, the column sits at the
                        ' far left as a narrow icon-only column.
                        .Header.VisiblePosition = 0
                        .Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
                        .Header.Appearance.ImageVAlign = Infragistics.Win.VAlign.Top
                    End With

                    ' These columns are centred only when the bound data supplies them. A missing
                    ' key is skipped, not treated as an error.
                    If .Bands(0).Columns.Exists("ClipCount") Then
                        .Bands(0).Columns("ClipCount").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                        .Bands(0).Columns("ClipCount").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                    End If
                    If .Bands(0).Columns.Exists("RecordingLevelGain") Then
                        .Bands(0).Columns("RecordingLevelGain").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                        .Bands(0).Columns("RecordingLevelGain").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                    End If
                End If
            End With
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Grid_RecentlyRecorded_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles Grid_RecentlyRecorded.InitializeRow
        Try
            With Grid_RecentlyRecorded.DisplayLayout
                If .Bands.Count > 0 Then
                    Dim iItem As RecordedItem = e.Row.ListObject
                    ' Missing files show the not-found picture and present files show the delete
                    ' picture. Both share the DELETE cell that the mouse click handler watches.
                    If .Bands(0).Columns.Exists("DELETE") Then
                        If iItem.IsDeletedOnDisk Then
                            e.Row.Cells("DELETE").Appearance.Image = Pic_FileDoesNotExist.Image
                        Else
                            e.Row.Cells("DELETE").Appearance.Image = Pic_Delete.Image
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Grid_RecentlyRecorded_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid_RecentlyRecorded.KeyDown
        Try
            ' The Delete key acts only on the active row, and only when one exists.
            If (e.KeyCode = System.Windows.Forms.Keys.Delete) AndAlso (Grid_RecentlyRecorded.ActiveRow IsNot Nothing) Then
                DeleteSelectedRow(Grid_RecentlyRecorded.ActiveRow)
            End If
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Grid_RecentlyRecorded_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Grid_RecentlyRecorded.MouseClick
        Try
            Dim iGrid As QUASAVIO.Objects.UserControls.QUASAVIOGrid = CType(sender, QUASAVIO.Objects.UserControls.QUASAVIOGrid)
            ' The click point is mapped to the grid's UI element under the mouse, and that
            ' element's cell context tells which column was hit.
            Dim mElement As Infragistics.Win.UIElement = iGrid.DisplayLayout.UIElement.ElementFromPoint(New System.Drawing.Point(e.X, e.Y))
            If Not mElement Is Nothing Then
                Dim Cell As Infragistics.Win.UltraWinGrid.UltraGridCell = CType(mElement.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell)), Infragistics.Win.UltraWinGrid.UltraGridCell)
                If Not Cell Is Nothing Then
                    ' UCase makes the key match case-insensitive, and only the DELETE column
                    ' triggers deletion. Clicks elsewhere do nothing here.
                    Select Case UCase(Cell.Column.Key)
                        Case "DELETE"
                            DeleteSelectedRow(Cell.Row)
                    End Select
                End If
            End If
            iGrid = Nothing
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

#End Region

End Class
