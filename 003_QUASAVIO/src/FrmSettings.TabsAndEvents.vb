' Runs the settings form: loading, saving on close, lazy per-tab population and the handlers that
' copy user edits into settings. On load the shared settings are cloned into m_oCurrentSettings,
' which the bindings and every handler here read and write. Each tab is filled the first time it
' is selected, through TabControl_Main_SelectedTabChanged, and m_bIsLoading holds that back until
' Load finishes. Cmd_Close_Click checks the active output folders, corrects the fade overlap and
' copies in the values the main window owns before it makes the working copy the shared settings.
' The recording device, channel and format combos work differently: they change the main window's
' selection at once, whether or not the form is later saved.
Imports System.ComponentModel
Imports System.IO
Imports QUASAVIO.Objects
Imports QUASAVIO.Objects.UserControls
Imports QUASAVIO.Objects.SharedElements
Imports QUASAVIO.Objects.SharedElements.Methods
Imports QUASAVIO.Objects.ComboCollection
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Partial Public Class FrmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every handler below edits m_oCurrentSettings, the clone bound here.
    ''' SharedElements.Objects.MySettings is replaced by it only in Cmd_Close_Click, so a form
    ''' closed any other way leaves the shared settings object in place.
    ''' </summary>
    Private Sub FrmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            m_oCurrentSettings = DirectCast(SharedElements.Objects.MySettings.Clone(), Objects.MySettings.SavedSettings)
            BindingSource_Settings.DataSource = m_oCurrentSettings

            'Init audio engine settings
            AuSoundEditor.InitEditor()

            'Display version info
            Lbl_VersionInfo.Text = CurrentVersion

            ' IsRegistration is read only here, so it must be set before the form loads. If
            ' m_bIsLoading is still set at this point, the SelectedTabChanged raised by this line
            ' returns early, and the Finally block fills the tab instead.
            If IsRegistration = True Then TabControl_Main.SelectedTab = Tab_AboutUs.Tab

            ' Save Changes closes the form itself once the folders are checked, so a refused save leaves it open
            Cmd_Close.DialogResult = Windows.Forms.DialogResult.None
        Catch ex As System.Exception
            RaiseQuickError(ex)
        Finally
            ' This runs in Finally so the flag is cleared even when loading fails. Without it, no
            ' tab would ever refresh.
            m_bIsLoading = False

            'Call event so all tabs properties are displayed
            Me.TabControl_Main_SelectedTabChanged(Me.TabControl_Main, New Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs(Me.TabControl_Main.SelectedTab, Nothing))
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every close, including the Me.Close in Cmd_Close_Click and a close that does not
    ''' save. It saves the grid layout and releases the sound editor that owns both fade curve
    ''' designers.
    ''' </summary>
    Private Sub FrmSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            'Save output types grid layout
            Grid_OutputTypes.SaveLayoutToDisk()

            'Dispose of editor
            AuSoundEditor.Dispose()
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the settings only when all checks pass. Because Load set the button's DialogResult to
    ''' None, an early Exit Sub keeps the form open.
    ''' </summary>
    Private Sub Cmd_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Close.Click
        Try
            'Find any active output types with a blank or missing folder path
            For Each oItem As MySettings.OutputTypesItem In m_oCurrentSettings.OutputTypesColl
                ' Only active output types are checked. An inactive row with a bad path does not
                ' block saving.
                If oItem.IsActive = True Then
                    ' VB's Trim returns an empty string for Nothing, so a missing path counts as
                    ' blank. OrElse then skips the DirectoryInfo check for it. Only the first bad
                    ' row is reported.
                    If Trim(oItem.FolderPath) = String.Empty OrElse Not (New DirectoryInfo(oItem.FolderPath)).Exists Then
                        UserControls.Msgbox.Core.ShowDialog("Warning: The folder path specified for output type '" & oItem.Description & "' does not exist!" & vbNewLine & vbNewLine & _
                                                 "You must select a valid path before closing this screen", UserControls.Msgbox.Core.eButtons.OKOnly, UserControls.Msgbox.Core.eImages.Warning, "Folder does not exist")
                        Exit Sub
                    End If
                End If
            Next

            'Fix fade percentage if overlapped
            If m_oCurrentSettings.FadeInPerc >= 100 - m_oCurrentSettings.FadeOutPerc Then
                ' Moves the fade-out back so the two fades never meet. Example: FadeInPerc 60 and
                ' FadeOutPerc 45 gives 60 >= 55, so FadeOutPerc becomes 100 - 61 = 39, and 60 + 39
                ' = 99.
                m_oCurrentSettings.FadeOutPerc = 100 - (m_oCurrentSettings.FadeInPerc + 1)
            End If

            'Keep the recording device, channel and format, and the Custom and last gain, the main window set meanwhile
            m_oCurrentSettings.SelectedSoundCardDeviceID = SharedElements.Objects.MySettings.SelectedSoundCardDeviceID
            m_oCurrentSettings.SelectedSoundCardChannelID = SharedElements.Objects.MySettings.SelectedSoundCardChannelID
            m_oCurrentSettings.SelectedSoundCardFormatID = SharedElements.Objects.MySettings.SelectedSoundCardFormatID
            m_oCurrentSettings.PresetGain_Volume_6 = SharedElements.Objects.MySettings.PresetGain_Volume_6
            m_oCurrentSettings.LastGainPerc_Linear = SharedElements.Objects.MySettings.LastGainPerc_Linear

            'Save settings
            SharedElements.Objects.MySettings = m_oCurrentSettings
            SharedElements.Objects.MySettings.Update()

            ' This raises FrmSettings_FormClosing, which saves the grid layout and disposes of the
            ' editor.
            Me.Close()
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#Region " Button size with the user is resizing a form "

    ''' <summary>
    ''' Applies one size to all five preset buttons. The property has no getter, so callers must
    ''' track the size themselves.
    ''' </summary>
    Public WriteOnly Property PresetButtonsize() As System.Drawing.Size
        Set(ByVal Value As System.Drawing.Size)
            Cmd_Preset_1.Size = Value
            Cmd_Preset_2.Size = Value
            Cmd_Preset_3.Size = Value
            Cmd_Preset_4.Size = Value
            Cmd_Preset_5.Size = Value
        End Set
    End Property

#End Region

#Region " Is this the first time the user been registered "

    ''' <summary>
    ''' Backed by m_bIsRegisteration. It only affects which tab is selected when the form loads.
    ''' </summary>
    Public Property IsRegistration() As Boolean
        Set(ByVal IsRegisteration As Boolean)
            m_bIsRegisteration = IsRegisteration
        End Set
        Get
            Return m_bIsRegisteration
        End Get
    End Property

#End Region

#Region " Set active tab "

    ''' <summary>
    ''' Chooses the refresh routine by the name of the selected page; any other tab does nothing.
    ''' Combos, grids and curve designers are built only on the first visit, but the option buttons
    ''' are re-checked from the settings on every visit.
    ''' </summary>
    Private Sub TabControl_Main_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles TabControl_Main.SelectedTabChanged
        Try
            If m_bIsLoading = True Then Exit Sub

            Select Case e.Tab.TabPage.Name
                Case Tab_Recording.Name : RefreshRecordingTab()
                Case Tab_Fading.Name : RefreshFadingTab()
                Case Tab_MP3Encoding.Name : RefreshMp3EncodingTab()
                Case Tab_GainAdjustment.Name : RefreshGainAdjustment()
                Case Tab_Devices.Name : RefreshDeviceTab()
                Case Tab_AboutUs.Name : RefreshAboutUs(False)
            End Select
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region " Refresh 'Recording' tab "

    ''' <summary>
    ''' Each control is filled only while it has no data source, so selecting the tab again does not
    ''' rebuild the lists.
    ''' </summary>
    Private Sub RefreshRecordingTab()
        Try
            'Load 'Action to perform on recorded files when deleted' action
            If Cbo_RecordedItemsDelete_Action.DataSource Is Nothing Then
                Dim oColl As ComboItemColl = Nothing
                oColl = ComboItemColl.GetBlankColl
                oColl.Add(New ComboItem(MySettings.SavedSettings.eRecordItemsDeletedAction.PromptForAnswer, "Prompt"))
                oColl.Add(New ComboItem(MySettings.SavedSettings.eRecordItemsDeletedAction.DeleteFile, "Delete file from disk"))
                oColl.Add(New ComboItem(MySettings.SavedSettings.eRecordItemsDeletedAction.RemoveFromList, "Remove item from list only"))
                Cbo_RecordedItemsDelete_Action.DataSource = oColl
                ' Re-reads the bound setting into the combo now that its list exists, so the
                ' stored value is shown as the matching item.
                Cbo_RecordedItemsDelete_Action.DataBindings("Value").ReadValue()
            End If

            'Populate 'Genre' combo
            If Cbo_MoreInfo_Genre.DataSource Is Nothing Then
                ' The genre list comes from the enum itself, so new enum members appear without
                ' any change here.
                Cbo_MoreInfo_Genre.DataSource = GetCollectionFromEnum(GetType(AudioInfo.ApplyMP3Tagging.Genres))
                Cbo_MoreInfo_Genre.DataBindings("Value").ReadValue()
            End If

            'Populate output types grid
            If Grid_OutputTypes.DataSource Is Nothing Then
                ' The grid edits the items of m_oCurrentSettings.OutputTypesColl directly.
                ' Cmd_Close_Click later checks those same items for IsActive and FolderPath.
                Grid_OutputTypes.DataSource = m_oCurrentSettings.OutputTypesColl
            End If

            'Populate 'Ignore under X seconds' combo
            If Cbo_IgnoreUnderXsecs.DataSource Is Nothing Then
                Dim oColl As ComboItemColl = Nothing
                oColl = ComboItemColl.GetBlankColl
                ' The stored values are seconds, with -1 meaning the option is off.
                oColl.Add(New ComboItem(-1, "disabled"))
                oColl.Add(New ComboItem(2, "2 seconds"))
                oColl.Add(New ComboItem(5, "5 seconds"))
                oColl.Add(New ComboItem(10, "10 seconds"))
                oColl.Add(New ComboItem(15, "15 seconds"))
                oColl.Add(New ComboItem(20, "20 seconds"))
                oColl.Add(New ComboItem(30, "30 seconds"))
                oColl.Add(New ComboItem(45, "45 seconds"))
                oColl.Add(New ComboItem(60, "60 seconds"))
                Cbo_IgnoreUnderXsecs.DataSource = oColl
                Cbo_IgnoreUnderXsecs.DataBindings("Value").ReadValue()
            End If
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region " Refresh 'Devices' tab "

    ''' <summary>
    ''' Pushes the chosen recording device straight to the main window and does not touch
    ''' m_oCurrentSettings. Cmd_Close_Click later copies the shared device ID into the settings it
    ''' saves.
    ''' </summary>
    Private Sub Cbo_Devices_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo_Devices.ValueChanged
        Dim oMainForm As FrmMain = Nothing
        Try
            With Cbo_Devices
                oMainForm = DirectCast(SharedElements.Objects.MDIForm, FrmMain)
                ' SelectedIndex is -1 when nothing is selected, and then nothing is sent.
                If .SelectedIndex > -1 Then
                    ' Only a real difference is sent. Selecting the main window's current device,
                    ' as FillDeviceCombo does, causes no update.
                    If .Items(.SelectedIndex).DataValue <> oMainForm.SelectedDeviceID Then
                        oMainForm.SelectedDeviceID = CInt(.Items(.SelectedIndex).DataValue)
                    End If
                End If
            End With
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the recording combos, this one applies the device to output 0 of AuDjStudio at once
    ''' and also writes it into m_oCurrentSettings. The stored choice is therefore kept only if the
    ''' form is saved.
    ''' </summary>
    Private Sub Cbo_PlaybackDevice_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo_PlaybackDevice.ValueChanged
        Dim oMainForm As FrmMain = Nothing
        Try
            With Cbo_PlaybackDevice
                oMainForm = DirectCast(SharedElements.Objects.MDIForm, FrmMain)
                If .SelectedIndex > -1 Then
                    If .Items(.SelectedIndex).DataValue <> m_oCurrentSettings.SelectedPlaybackDeviceID Then
                        'Update system
                        oMainForm.AuDjStudio.StreamOutputDeviceSet(0, CShort(.Items(.SelectedIndex).DataValue))

                        'Update config
                        m_oCurrentSettings.SelectedPlaybackDeviceID = CInt(.Value)
                    End If
                End If
            End With
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as Cbo_Devices: the channel goes to the main window at once, and only when it
    ''' differs.
    ''' </summary>
    Private Sub Cbo_DeviceChannels_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo_DeviceChannels.ValueChanged
        Dim oMainForm As FrmMain = Nothing
        Try
            With Cbo_DeviceChannels
                oMainForm = DirectCast(SharedElements.Objects.MDIForm, FrmMain)
                If .SelectedIndex > -1 Then
                    If .Items(.SelectedIndex).DataValue <> oMainForm.SelectedChannelID Then
                        oMainForm.SelectedChannelID = CInt(.Items(.SelectedIndex).DataValue)
                    End If
                End If
            End With
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern again, for the recording format.
    ''' </summary>
    Private Sub Cbo_DeviceFormats_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo_DeviceFormats.ValueChanged
        Dim oMainForm As FrmMain = Nothing
        Try
            With Cbo_DeviceFormats
                oMainForm = DirectCast(SharedElements.Objects.MDIForm, FrmMain)
                If .SelectedIndex > -1 Then
                    If .Items(.SelectedIndex).DataValue <> oMainForm.SelectedFormatID Then
                        oMainForm.SelectedFormatID = CInt(.Items(.SelectedIndex).DataValue)
                    End If
                End If
            End With
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region " Output Types Grid "

    Private Sub Grid_OutputTypes_AfterExitEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid_OutputTypes.AfterExitEditMode
    End Sub


    ''' <summary>
    ''' Decides per column whether a cell may be edited. IsActive and FolderPath edit normally, the
    ''' three audio-format columns edit through a list supplied by the row's own item, and every
    ''' other column is refused.
    ''' </summary>
    Private Sub Grid_OutputTypes_BeforeEnterEditMode(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Grid_OutputTypes.BeforeEnterEditMode
        Try
            'Get active cell
            Dim oCol As UltraGridColumn = Grid_OutputTypes.ActiveCell.Column
            Dim oItem As MySettings.OutputTypesItem = DirectCast(Grid_OutputTypes.ActiveCell.Row.ListObject, MySettings.OutputTypesItem)
            Dim oValList As ValueList = Nothing

            'Check which column we're editing
            Select Case UCase(oCol.Key)
                Case "ISACTIVE", "FOLDERPATH"
                    'Allow default processing
                Case "FREQUENCY" : oValList = oItem.GetFrequenciesValList
                Case "CHANNEL" : oValList = oItem.GetChannelsValList
                Case "BITSPERSAMPLE" : oValList = oItem.GetBitsPerSampleValList
                Case Else
                    'Prevent edit mode
                    e.Cancel = True
            End Select

            'Assign value list
            If oValList IsNot Nothing Then Grid_OutputTypes.ActiveCell.ValueList = oValList

        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the per-item list when editing ends. Display then falls back to the column list
    ''' built in InitializeLayout, which has text for every stored value.
    ''' </summary>
    Private Sub Grid_OutputTypes_BeforeExitEditMode(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeExitEditModeEventArgs) Handles Grid_OutputTypes.BeforeExitEditMode
        Try
            Select Case UCase(Grid_OutputTypes.ActiveCell.Column.Key)
                Case "FREQUENCY", "CHANNEL", "BITSPERSAMPLE"
                    'Stop from accepting change to non-available values
                    Grid_OutputTypes.ActiveCell.ValueList = Nothing
            End Select

        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' The PATH column is an unbound button column, so choosing a folder is done here rather than
    ''' by editing a cell.
    ''' </summary>
    Private Sub Grid_OutputTypes_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles Grid_OutputTypes.ClickCellButton
        Try
            Select Case UCase(e.Cell.Column.Key)
                Case "PATH"
                    Dim oItem As MySettings.OutputTypesItem = DirectCast(e.Cell.Row.ListObject, MySettings.OutputTypesItem)
                    Dim oFolder As FolderBrowserDialog = Nothing

                    'Launch 'Select folder' dialog
                    oFolder = New FolderBrowserDialog
                    With oFolder
                        .Description = "Please choose the folder to save the output type too"
                        .RootFolder = Environment.SpecialFolder.MyComputer
                        ' The dialog starts at the item's current folder. A Cancel leaves the item
                        ' unchanged.
                        .SelectedPath = oItem.FolderPath
                        .ShowNewFolderButton = True
                    End With

                    'If path is valid update item
                    If oFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
                        oItem.FolderPath = oFolder.SelectedPath
                        ' The item is changed directly rather than through the grid, so the row
                        ' must be redrawn for the new path to show.
                        e.Cell.Row.Refresh(RefreshRow.RefreshDisplay)
                    End If
            End Select
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the button column and the display lists for the format columns. This runs when the
    ''' grid's layout is set up for its data.
    ''' </summary>
    Private Sub Grid_OutputTypes_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles Grid_OutputTypes.InitializeLayout
        Try
            If Grid_OutputTypes.DisplayLayout.Bands.Count > 0 Then
                With Grid_OutputTypes.DisplayLayout.Bands(0)

                    'Column 'Path'
                    If .Columns.Exists("PATH") = True Then .Columns.Remove("PATH")
                    With .Columns.Add("PATH")
                        .Width = 24
                        .Header.Caption = ""
                        ' Places the button column among the bound columns; the button text itself
                        ' is set per row in InitializeRow.
                        .Header.VisiblePosition = 4
                        .Header.Appearance.TextHAlign = HAlign.Right
                        .Style = UltraWinGrid.ColumnStyle.Button
                        .ButtonDisplayStyle = ButtonDisplayStyle.Always
                    End With

                    'Value list frequency
                    m_oValListFrequency = New ValueList
                    With m_oValListFrequency.ValueListItems
                        .Add(48000, "48000")
                        .Add(44100, "44100")
                        .Add(22050, "22050")
                        .Add(11025, "11025")
                    End With
                    .Columns("FREQUENCY").ValueList = m_oValListFrequency

                    'Value list channels
                    m_oValListChannels = New ValueList
                    With m_oValListChannels.ValueListItems
                        .Add(1, "Mono")
                        .Add(2, "Stereo")
                    End With
                    .Columns("CHANNEL").ValueList = m_oValListChannels

                    'Value list bits per sample
                    m_oValListBitsPerSample = New ValueList
                    With m_oValListBitsPerSample.ValueListItems
                        .Add(8, "8 Bits")
                        .Add(16, "16 Bits")
                        .Add(24, "24 Bits")
                        .Add(32, "32 Bits")
                        ' The stored value 33 is shown as "32 Bits Float", keeping it apart from
                        ' integer 32, and -1 is shown as "-".
                        .Add(33, "32 Bits Float")
                        .Add(-1, "-")
                    End With
                    .Columns("BitsPerSample").ValueList = m_oValListBitsPerSample

                End With
            End If
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for each row as it is bound or refreshed. It gives the PATH button its " ..." caption,
    ''' since the unbound column has no data of its own.
    ''' </summary>
    Private Sub Grid_OutputTypes_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles Grid_OutputTypes.InitializeRow
        Try
            If Grid_OutputTypes.DisplayLayout.Bands.Count > 0 Then
                With Grid_OutputTypes.DisplayLayout.Bands(0)
                    If .Columns.Exists("PATH") = True Then e.Row.Cells("PATH").Value = " ..."
                End With
            End If
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region " Refresh Audio Fading settings "

    ''' <summary>
    ''' Creates the fade-in and fade-out curve designers on the first visit, then sets the option
    ''' buttons from the stored curve types. An ID of 0 means a designer is not created yet, and
    ''' Create also returns 0 on failure.
    ''' </summary>
    Private Sub RefreshFadingTab()
        Try
            Dim oCurveSettings As AudioSoundEditor.CURVE_DESIGNER_SETTINGS = Nothing
            Dim oCurveDesigner As AudioSoundEditor.CurveDesignerMan = Nothing

            oCurveSettings = New AudioSoundEditor.CURVE_DESIGNER_SETTINGS
            oCurveDesigner = AuSoundEditor.Effects.CurveDesigner

            'FadeIn displayer
            If m_iSettingsCurveDesigner_FadeIn_Id = 0 Then
                'Create the curve designer
                m_iSettingsCurveDesigner_FadeIn_Id = oCurveDesigner.Create(Panel_FadeIn.Handle, Pic_FadeIn.Left, Pic_FadeIn.Top, Pic_FadeIn.Width, Pic_FadeIn.Height)

                If m_iSettingsCurveDesigner_FadeIn_Id = 0 Then
                    ' The ID stays 0 after a failed Create, so the next visit to the tab tries
                    ' again. The exception ends this call, and RaiseQuickError reports it.
                    Throw New System.Exception("The curve designer could not be created (RefreshFadingTab / CurveDesigner.Create). Err: " & AuSoundEditor.LastError)
                End If

                'Change the settings
                oCurveDesigner.GetGraphicalSettings(m_iSettingsCurveDesigner_FadeIn_Id, oCurveSettings)
                oCurveSettings.colorBackground = Me.BackColor
                oCurveDesigner.SetGraphicalSettings(m_iSettingsCurveDesigner_FadeIn_Id, oCurveSettings)

                'Set custom coordinates
                If m_oCurrentSettings.CustomFadeInCurve IsNot Nothing Then
                    With m_oCurrentSettings.CustomFadeInCurve
                        ' Custom points are applied only when a custom curve is stored, and before
                        ' the curve type is displayed.
                        AuSoundEditor.Effects.CurveDesigner.SetPoints(m_iSettingsCurveDesigner_FadeIn_Id, .LeftX, .LeftY, .RightX, .RightY)
                    End With
                End If

                'Display active
                oCurveDesigner.DisplayCurveType(m_iSettingsCurveDesigner_FadeIn_Id, m_oCurrentSettings.FadeInCurveType)
            End If

            'FadeOut displayer
            If m_iSettingsCurveDesigner_FadeOut_Id = 0 Then
                'Create the curve designer
                m_iSettingsCurveDesigner_FadeOut_Id = oCurveDesigner.Create(Panel_FadeOut.Handle, Pic_FadeOut.Left, Pic_FadeOut.Top, Pic_FadeOut.Width, Pic_FadeOut.Height)

                If m_iSettingsCurveDesigner_FadeOut_Id = 0 Then
                    Throw New System.Exception("The curve designer could not be created (RefreshFadingTab / CurveDesigner.Create). Err: " & AuSoundEditor.LastError)
                End If

                'Change the settings
                oCurveDesigner.GetGraphicalSettings(m_iSettingsCurveDesigner_FadeOut_Id, oCurveSettings)
                oCurveSettings.colorBackground = Me.BackColor
                ' The same settings object is read again from the fade-out designer. Only it gets
                ' bFadeIn set to False.
                oCurveSettings.bFadeIn = False
                oCurveDesigner.SetGraphicalSettings(m_iSettingsCurveDesigner_FadeOut_Id, oCurveSettings)

                'Set custom coordinates
                If m_oCurrentSettings.CustomFadeOutCurve IsNot Nothing Then
                    With m_oCurrentSettings.CustomFadeOutCurve
                        AuSoundEditor.Effects.CurveDesigner.SetPoints(m_iSettingsCurveDesigner_FadeOut_Id, .LeftX, .LeftY, .RightX, .RightY)
                    End With
                End If

                'Display active
                oCurveDesigner.DisplayCurveType(m_iSettingsCurveDesigner_FadeOut_Id, m_oCurrentSettings.FadeOutCurveType)
            End If

            'Select fade type
            Select Case m_oCurrentSettings.FadeInCurveType
                ' Checking an option raises Opt_Fade_CheckedChanged, which stores the same type
                ' and redraws the curve. A stored value outside 1 to 5 leaves all options as they
                ' were.
                Case 1 : Opt_FadeIn_Linear.Checked = True
                Case 2 : Opt_FadeIn_Exponential.Checked = True
                Case 3 : Opt_FadeIn_Cosine.Checked = True
                Case 4 : Opt_FadeIn_Smooth.Checked = True
                Case 5 : Opt_FadeIn_Custom.Checked = True
            End Select
            Select Case m_oCurrentSettings.FadeOutCurveType
                Case 1 : Opt_FadeOut_Linear.Checked = True
                Case 2 : Opt_FadeOut_Exponential.Checked = True
                Case 3 : Opt_FadeOut_Cosine.Checked = True
                Case 4 : Opt_FadeOut_Smooth.Checked = True
                Case 5 : Opt_FadeOut_Custom.Checked = True
            End Select

        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub


#End Region

#Region " Refresh 'MP3 Encoding', 'Gain Presets', 'Devices' and 'About Us' tabs "

    ''' <summary>
    ''' The two bitrate combos are filled once from their enums. Checking the mode option then
    ''' raises Opt_MP3Encoding_CheckedChanged, and that handler sets which combo is enabled.
    ''' </summary>
    Private Sub RefreshMp3EncodingTab()
        Try
            'Populate the bitrate combos
            If Cbo_Mp3Encoding_VBR_Bits.DataSource Is Nothing Then
                Cbo_Mp3Encoding_VBR_Bits.DataSource = GetCollectionFromEnum(GetType(MySettings.SavedSettings.eMP3_VBR_Bitrate))
                Cbo_Mp3Encoding_VBR_Bits.DataBindings("Value").ReadValue()
            End If
            If Cbo_Mp3Encoding_CBR_ABR_Bits.DataSource Is Nothing Then
                Cbo_Mp3Encoding_CBR_ABR_Bits.DataSource = GetCollectionFromEnum(GetType(MySettings.SavedSettings.eMP3_CBR_ABR_Bitrates))
                Cbo_Mp3Encoding_CBR_ABR_Bits.DataBindings("Value").ReadValue()
            End If

            'Select the encoding mode
            Select Case m_oCurrentSettings.MP3Encoding_Mode
                Case MySettings.SavedSettings.eMP3EncodingMode.CBR : Opt_MP3Encoding_CBR.Checked = True
                Case MySettings.SavedSettings.eMP3EncodingMode.VBR : Opt_MP3Encoding_VBR.Checked = True
                Case MySettings.SavedSettings.eMP3EncodingMode.ABR : Opt_MP3Encoding_ABR.Checked = True
            End Select
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the stored gain target. Checking the option raises Opt_Gain_CheckedChanged, which
    ''' writes back the same value.
    ''' </summary>
    Private Sub RefreshGainAdjustment()
        Try
            Select Case m_oCurrentSettings.GainAdjustmentTarget
                Case MySettings.SavedSettings.eGainAdjustmentTarget.HardwareFirst : Opt_Gain_HardwareFirst.Checked = True
                Case MySettings.SavedSettings.eGainAdjustmentTarget.HardwareOnly : Opt_Gain_HardwareOnly.Checked = True
                Case MySettings.SavedSettings.eGainAdjustmentTarget.SoftwareOnly : Opt_Gain_SoftwareOnly.Checked = True
            End Select
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub RefreshDeviceTab()
        Try
            ' Filled once from the lists the main window read from the sound card. Items are added
            ' before the current one is selected, so no ValueChanged reaches the main window.
            If Cbo_Devices.Items.Count = 0 Then
                Dim oMainForm As FrmMain = DirectCast(SharedElements.Objects.MDIForm, FrmMain)
                FillDeviceCombo(Cbo_Devices, m_oDevices, oMainForm.SelectedDeviceID)
                FillDeviceCombo(Cbo_DeviceChannels, m_oChannels, oMainForm.SelectedChannelID)
                FillDeviceCombo(Cbo_DeviceFormats, m_oFormats, oMainForm.SelectedFormatID)
                FillDeviceCombo(Cbo_PlaybackDevice, m_oPlaybackDevices, m_oCurrentSettings.SelectedPlaybackDeviceID)
            End If
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds each item's ID as the data value and Display as the text, then selects SelectedID. A
    ''' Nothing list adds and selects nothing. Because the ValueChanged handlers compare against the
    ''' current ID, this selection sends no change.
    ''' </summary>
    Private Sub FillDeviceCombo(ByVal Combo As Infragistics.Win.UltraWinEditors.UltraComboEditor, ByVal Coll As ComboItemColl, ByVal SelectedID As Integer)
        If Coll Is Nothing Then Exit Sub
        For Each oItem As ComboItem In Coll
            Combo.Items.Add(oItem.ID, oItem.Display)
        Next
        SelectIDInCombo(SelectedID, Combo)
    End Sub

    ''' <summary>
    ''' Shows the licence's serial, expiry and status once, or again when ForceRefresh is set.
    ''' </summary>
    Private Sub RefreshAboutUs(ByVal ForceRefresh As Boolean)
        Try
            ' The flag makes every later call return at once, which matters because
            ' Tab_AboutUs_Paint calls this on every repaint. Cmd_SerialRegister_Click passes True
            ' to show new licence details.
            If m_bAboutUsRefreshed AndAlso Not ForceRefresh Then Exit Sub
            ' The result is cast to LicenseInfo. Any other type throws InvalidCastException, which
            ' is then reported.
            Dim oLicenseInfo As LicenseInfo = DirectCast(Manager.Process("LicInfo", 1), LicenseInfo)
            Lbl_SerialNum.Text = oLicenseInfo.SerialNumber
            Lbl_SerialExpiry.Text = oLicenseInfo.ExpiryDate
            Lbl_SerialStatus.Text = oLicenseInfo.Status
            ' The flag is set only after all three labels are filled, so a failure is tried again
            ' on the next paint.
            m_bAboutUsRefreshed = True
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region " Option, trackbar, link and registration events "

    ''' <summary>
    ''' Stores and displays the fade curve type for whichever of the ten options was checked.
    ''' </summary>
    Private Sub Opt_Fade_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Opt_FadeIn_Linear.CheckedChanged, Opt_FadeIn_Exponential.CheckedChanged, Opt_FadeIn_Cosine.CheckedChanged, Opt_FadeIn_Smooth.CheckedChanged, Opt_FadeIn_Custom.CheckedChanged, _
                                                                                                  Opt_FadeOut_Linear.CheckedChanged, Opt_FadeOut_Exponential.CheckedChanged, Opt_FadeOut_Cosine.CheckedChanged, Opt_FadeOut_Smooth.CheckedChanged, Opt_FadeOut_Custom.CheckedChanged
        Try
            ' A change between options raises this for the option being unchecked too. That call
            ' is ignored.
            If Not DirectCast(sender, QUASAVIOOptionBox).Checked Then Exit Sub
            ' The curve types are stored as 1 to 5 in the order of the options, as RefreshFadingTab reads them.
            Dim iFadeIn As Integer = 0
            Dim iFadeOut As Integer = 0
            Select Case CType(sender, Control).Name
                Case Opt_FadeIn_Linear.Name : iFadeIn = 1
                Case Opt_FadeIn_Exponential.Name : iFadeIn = 2
                Case Opt_FadeIn_Cosine.Name : iFadeIn = 3
                Case Opt_FadeIn_Smooth.Name : iFadeIn = 4
                Case Opt_FadeIn_Custom.Name : iFadeIn = 5
                Case Opt_FadeOut_Linear.Name : iFadeOut = 1
                Case Opt_FadeOut_Exponential.Name : iFadeOut = 2
                Case Opt_FadeOut_Cosine.Name : iFadeOut = 3
                Case Opt_FadeOut_Smooth.Name : iFadeOut = 4
                Case Opt_FadeOut_Custom.Name : iFadeOut = 5
            End Select
            ' Only one of the two values can be set, so a value above 0 marks a fade-in option.
            ' Example: checking Opt_FadeOut_Cosine leaves iFadeIn at 0 and sets FadeOutCurveType
            ' to 3.
            If iFadeIn > 0 Then
                m_oCurrentSettings.FadeInCurveType = iFadeIn
                ' The curve is redrawn only when its designer exists. Before that, only the
                ' setting changes, and RefreshFadingTab displays it when the designer is created.
                If m_iSettingsCurveDesigner_FadeIn_Id <> 0 Then AuSoundEditor.Effects.CurveDesigner.DisplayCurveType(m_iSettingsCurveDesigner_FadeIn_Id, iFadeIn)
            Else
                m_oCurrentSettings.FadeOutCurveType = iFadeOut
                If m_iSettingsCurveDesigner_FadeOut_Id <> 0 Then AuSoundEditor.Effects.CurveDesigner.DisplayCurveType(m_iSettingsCurveDesigner_FadeOut_Id, iFadeOut)
            End If
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the chosen gain target into the working settings, once per newly checked option.
    ''' </summary>
    Private Sub Opt_Gain_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Opt_Gain_HardwareFirst.CheckedChanged, Opt_Gain_HardwareOnly.CheckedChanged, Opt_Gain_SoftwareOnly.CheckedChanged
        Try
            If Not DirectCast(sender, QUASAVIOOptionBox).Checked Then Exit Sub
            Select Case CType(sender, Control).Name
                Case Opt_Gain_HardwareFirst.Name : m_oCurrentSettings.GainAdjustmentTarget = MySettings.SavedSettings.eGainAdjustmentTarget.HardwareFirst
                Case Opt_Gain_HardwareOnly.Name : m_oCurrentSettings.GainAdjustmentTarget = MySettings.SavedSettings.eGainAdjustmentTarget.HardwareOnly
                Case Opt_Gain_SoftwareOnly.Name : m_oCurrentSettings.GainAdjustmentTarget = MySettings.SavedSettings.eGainAdjustmentTarget.SoftwareOnly
            End Select
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the MP3 encoding mode and enables the bitrate combo that matches it.
    ''' </summary>
    Private Sub Opt_MP3Encoding_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Opt_MP3Encoding_CBR.CheckedChanged, Opt_MP3Encoding_VBR.CheckedChanged, Opt_MP3Encoding_ABR.CheckedChanged
        Try
            If Not DirectCast(sender, QUASAVIOOptionBox).Checked Then Exit Sub
            Select Case CType(sender, Control).Name
                Case Opt_MP3Encoding_CBR.Name : m_oCurrentSettings.MP3Encoding_Mode = MySettings.SavedSettings.eMP3EncodingMode.CBR
                Case Opt_MP3Encoding_VBR.Name : m_oCurrentSettings.MP3Encoding_Mode = MySettings.SavedSettings.eMP3EncodingMode.VBR
                Case Opt_MP3Encoding_ABR.Name : m_oCurrentSettings.MP3Encoding_Mode = MySettings.SavedSettings.eMP3EncodingMode.ABR
            End Select
            ' VBR takes a preset, CBR and ABR a bitrate.
            Cbo_Mp3Encoding_VBR_Bits.Enabled = (sender Is Opt_MP3Encoding_VBR)
            Cbo_Mp3Encoding_CBR_ABR_Bits.Enabled = (sender IsNot Opt_MP3Encoding_VBR)
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows each preset trackbar's value in its own label. All five trackbars share this handler
    ''' and are told apart by the sender's name.
    ''' </summary>
    Private Sub Track_Preset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Track_Preset1.ValueChanged, Track_Preset2.ValueChanged, Track_Preset3.ValueChanged, Track_Preset4.ValueChanged, Track_Preset5.ValueChanged
        Try
            Dim sValue As String = CStr(DirectCast(sender, Infragistics.Win.UltraWinEditors.UltraTrackBar).Value)
            Select Case CType(sender, Control).Name
                Case Track_Preset1.Name : Lbl_Preset1_Val.Text = sValue
                Case Track_Preset2.Name : Lbl_Preset2_Val.Text = sValue
                Case Track_Preset3.Name : Lbl_Preset3_Val.Text = sValue
                Case Track_Preset4.Name : Lbl_Preset4_Val.Text = sValue
                Case Track_Preset5.Name : Lbl_Preset5_Val.Text = sValue
            End Select
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Chk_FadeOut_ContinueRec_BeforeTooltipIsShown(ByVal sender As Object, ByRef Text As String) Handles Chk_FadeOut_ContinueRec.BeforeTooltipIsShown
        Try
            ' Text is ByRef, so the appended line is what the tooltip shows. Example: 1 gives "1
            ' second" and 3 gives "3 seconds".
            Text += vbCrLf & vbCrLf & "Fade Out is set to " & m_oCurrentSettings.FadeOutSeconds & " second" & IIf(m_oCurrentSettings.FadeOutSeconds = 1, "", "s")
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Paint can fire many times, but after the first success RefreshAboutUs returns at once.
    ''' </summary>
    Private Sub Tab_AboutUs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Tab_AboutUs.Paint
        RefreshAboutUs(False)
    End Sub

    Private Sub Link_OpenWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_OpenWeb.LinkClicked
        Try
            ' Process.Start hands the link label's text to the shell, which opens it with the
            ' default handler.
            Process.Start(Link_OpenWeb.Text)
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Link_PurchaseApp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_PurchaseApp.LinkClicked
        Try
            ' Opens the address returned by GetQUASAVIORecorderURL the same way.
            Process.Start(GetQUASAVIORecorderURL)
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Cmd_SerialRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_SerialRegister.Click
        Try
            ' The serial is trimmed before registering. On success the About Us labels are forced
            ' to reload, and on refusal only the status label changes.
            If Manager.Register(Trim(Txt_SerialNewSerial.Text)) Then
                RefreshAboutUs(True)
            Else
                Lbl_SerialStatus.Text = "The serial number was refused"
            End If
        Catch ex As System.Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

End Class
