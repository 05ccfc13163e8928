Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeDevicesSilenceAboutLayout()
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        '
        'Label26
        '
        Me.Label26.TooltipText = Nothing
        '
        'UltraNumericEditor2
        '
        appearance1.BackColor = System.Drawing.Color.White
        Me.UltraNumericEditor2.Appearance = appearance1
        Me.UltraNumericEditor2.BackColor = System.Drawing.Color.White
        Me.UltraNumericEditor2.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "Playback_LargeSkip", True))
        Me.UltraNumericEditor2.Location = New System.Drawing.Point(91, 81)
        Me.UltraNumericEditor2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraNumericEditor2.MaskInput = "nnn"
        Me.UltraNumericEditor2.MaxValue = 999
        Me.UltraNumericEditor2.MinValue = 0
        Me.UltraNumericEditor2.Name = "UltraNumericEditor2"
        Me.UltraNumericEditor2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.UltraNumericEditor2.Size = New System.Drawing.Size(23, 21)
        Me.UltraNumericEditor2.TabIndex = 43
        Me.UltraNumericEditor2.TooltipsAlwaysShow = False
        Me.UltraNumericEditor2.TooltipText = Nothing
        '
        'UltraNumericEditor1
        '
        appearance5.BackColor = System.Drawing.Color.White
        Me.UltraNumericEditor1.Appearance = appearance5
        Me.UltraNumericEditor1.BackColor = System.Drawing.Color.White
        Me.UltraNumericEditor1.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "Playback_SmallSkip", True))
        Me.UltraNumericEditor1.Location = New System.Drawing.Point(91, 50)
        Me.UltraNumericEditor1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraNumericEditor1.MaskInput = "nnn"
        Me.UltraNumericEditor1.MaxValue = 999
        Me.UltraNumericEditor1.MinValue = 0
        Me.UltraNumericEditor1.Name = "UltraNumericEditor1"
        Me.UltraNumericEditor1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.UltraNumericEditor1.Size = New System.Drawing.Size(23, 21)
        Me.UltraNumericEditor1.TabIndex = 42
        Me.UltraNumericEditor1.TooltipsAlwaysShow = False
        Me.UltraNumericEditor1.TooltipText = Nothing
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(34, 85)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(51, 14)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "Large Skip:"
        Me.Label25.TooltipsAlwaysShow = False
        Me.Label25.TooltipText = Nothing
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(34, 54)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 14)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "Small Skip:"
        Me.Label24.TooltipsAlwaysShow = False
        Me.Label24.TooltipText = Nothing
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(15, 23)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(378, 14)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "The following values determine how many seconds the player will skip forwards/bac" & _
            "kwards"
        Me.Label23.TooltipsAlwaysShow = False
        Me.Label23.TooltipText = Nothing
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(380, 18)
        Me.Label31.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(320, 15)
        Me.Label31.TabIndex = 27
        Me.Label31.Text = "The following device is used for playback of recordings:"
        Me.Label31.TooltipsAlwaysShow = False
        Me.Label31.TooltipText = Nothing
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(37, 18)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(350, 15)
        Me.Label30.TabIndex = 26
        Me.Label30.Text = "The following device/channel is used when recording media:"
        Me.Label30.TooltipsAlwaysShow = False
        Me.Label30.TooltipText = Nothing
        '
        'Cbo_PlaybackDevice
        '
        appearance2.BackColor = System.Drawing.Color.White
        Me.Cbo_PlaybackDevice.Appearance = appearance2
        Me.Cbo_PlaybackDevice.BackColor = System.Drawing.Color.White
        Me.Cbo_PlaybackDevice.DisplayMember = "Display"
        Me.Cbo_PlaybackDevice.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Cbo_PlaybackDevice.LimitToList = True
        Me.Cbo_PlaybackDevice.Location = New System.Drawing.Point(380, 66)
        Me.Cbo_PlaybackDevice.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cbo_PlaybackDevice.Name = "Cbo_PlaybackDevice"
        Me.Cbo_PlaybackDevice.Size = New System.Drawing.Size(232, 21)
        Me.Cbo_PlaybackDevice.TabIndex = 25
        Me.Cbo_PlaybackDevice.TooltipsAlwaysShow = False
        Me.Cbo_PlaybackDevice.TooltipText = Nothing
        Me.Cbo_PlaybackDevice.ValueMember = "ID"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(37, 47)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 14)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Recording Device:"
        Me.Label18.TooltipsAlwaysShow = False
        Me.Label18.TooltipText = Nothing
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(37, 91)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(86, 14)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "Recording Channel:"
        Me.Label19.TooltipsAlwaysShow = False
        Me.Label19.TooltipText = Nothing
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(378, 47)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 14)
        Me.Label29.TabIndex = 24
        Me.Label29.Text = "Playback Device:"
        Me.Label29.TooltipsAlwaysShow = False
        Me.Label29.TooltipText = Nothing
        '
        'Cbo_Devices
        '
        appearance4.BackColor = System.Drawing.Color.White
        Me.Cbo_Devices.Appearance = appearance4
        Me.Cbo_Devices.BackColor = System.Drawing.Color.White
        Me.Cbo_Devices.DisplayMember = "Display"
        Me.Cbo_Devices.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Cbo_Devices.LimitToList = True
        Me.Cbo_Devices.Location = New System.Drawing.Point(39, 66)
        Me.Cbo_Devices.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cbo_Devices.Name = "Cbo_Devices"
        Me.Cbo_Devices.Size = New System.Drawing.Size(232, 21)
        Me.Cbo_Devices.TabIndex = 15
        Me.Cbo_Devices.TooltipsAlwaysShow = False
        Me.Cbo_Devices.TooltipText = "This device will be used when recording"
        Me.Cbo_Devices.ValueMember = "ID"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(37, 134)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(81, 14)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Recording Format:"
        Me.Label20.TooltipsAlwaysShow = False
        Me.Label20.TooltipText = Nothing
        '
        'Cbo_DeviceChannels
        '
        appearance6.BackColor = System.Drawing.Color.White
        Me.Cbo_DeviceChannels.Appearance = appearance6
        Me.Cbo_DeviceChannels.BackColor = System.Drawing.Color.White
        Me.Cbo_DeviceChannels.DisplayMember = "Display"
        Me.Cbo_DeviceChannels.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Cbo_DeviceChannels.LimitToList = True
        Me.Cbo_DeviceChannels.Location = New System.Drawing.Point(39, 109)
        Me.Cbo_DeviceChannels.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cbo_DeviceChannels.Name = "Cbo_DeviceChannels"
        Me.Cbo_DeviceChannels.Size = New System.Drawing.Size(232, 21)
        Me.Cbo_DeviceChannels.TabIndex = 16
        Me.Cbo_DeviceChannels.TooltipsAlwaysShow = False
        Me.Cbo_DeviceChannels.TooltipText = "This is the device channel that is used to record from."
        Me.Cbo_DeviceChannels.ValueMember = "ID"
        '
        'Cbo_DeviceFormats
        '
        appearance7.BackColor = System.Drawing.Color.White
        Me.Cbo_DeviceFormats.Appearance = appearance7
        Me.Cbo_DeviceFormats.BackColor = System.Drawing.Color.White
        Me.Cbo_DeviceFormats.DisplayMember = "Display"
        Me.Cbo_DeviceFormats.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Cbo_DeviceFormats.LimitToList = True
        Me.Cbo_DeviceFormats.Location = New System.Drawing.Point(39, 152)
        Me.Cbo_DeviceFormats.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cbo_DeviceFormats.Name = "Cbo_DeviceFormats"
        Me.Cbo_DeviceFormats.Size = New System.Drawing.Size(232, 21)
        Me.Cbo_DeviceFormats.TabIndex = 17
        Me.Cbo_DeviceFormats.TooltipsAlwaysShow = False
        Me.Cbo_DeviceFormats.TooltipText = "These are all the formats that are supported by your soundcard. #This format will" & _
            " be used when recording so pick the highest one."
        Me.Cbo_DeviceFormats.ValueMember = "ID"
        '
        'QuasavioCheckEditor3
        '
        appearance18.FontData.BoldAsString = "False"
        Me.QuasavioCheckEditor3.Appearance = appearance18
        Me.QuasavioCheckEditor3.BackColor = System.Drawing.Color.Transparent
        Me.QuasavioCheckEditor3.BackColorInternal = System.Drawing.Color.Transparent
        Me.QuasavioCheckEditor3.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource_Settings, "SilenceDetectionUseFadeOut", True))
        Me.QuasavioCheckEditor3.Location = New System.Drawing.Point(25, 282)
        Me.QuasavioCheckEditor3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioCheckEditor3.Name = "QuasavioCheckEditor3"
        Me.QuasavioCheckEditor3.Size = New System.Drawing.Size(421, 20)
        Me.QuasavioCheckEditor3.TabIndex = 60
        Me.QuasavioCheckEditor3.Text = "Use a Fade Out when ending via Silence Detection."
        Me.QuasavioCheckEditor3.TooltipsAlwaysShow = False
        Me.QuasavioCheckEditor3.TooltipText = "When the track is ended due to silence being detected, this setting is used to d" & _
            "etermine if a fade out is applied."
        '
        'QuasavioCheckEditor2
        '
        appearance19.FontData.BoldAsString = "False"
        Me.QuasavioCheckEditor2.Appearance = appearance19
        Me.QuasavioCheckEditor2.BackColor = System.Drawing.Color.Transparent
        Me.QuasavioCheckEditor2.BackColorInternal = System.Drawing.Color.Transparent
        Me.QuasavioCheckEditor2.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource_Settings, "SilenceDetectionActive_Ending", True))
        Me.QuasavioCheckEditor2.Location = New System.Drawing.Point(25, 184)
        Me.QuasavioCheckEditor2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioCheckEditor2.Name = "QuasavioCheckEditor2"
        Me.QuasavioCheckEditor2.Size = New System.Drawing.Size(368, 20)
        Me.QuasavioCheckEditor2.TabIndex = 59
        Me.QuasavioCheckEditor2.Text = "End a Recording via Silence detection Enabled"
        Me.QuasavioCheckEditor2.TooltipsAlwaysShow = False
        Me.QuasavioCheckEditor2.TooltipText = "This will allow you to start recording as soon as the program detects noise past" & _
            " a certain level."
        '
        'QuasavioNumericTextbox4
        '
        appearance20.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox4.Appearance = appearance20
        Me.QuasavioNumericTextbox4.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox4.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "Silence_KeepMilliseconds_End", True))
        Me.QuasavioNumericTextbox4.Location = New System.Drawing.Point(58, 253)
        Me.QuasavioNumericTextbox4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioNumericTextbox4.MaskInput = "nnnn"
        Me.QuasavioNumericTextbox4.MaxValue = 9999
        Me.QuasavioNumericTextbox4.MinValue = 0
        Me.QuasavioNumericTextbox4.Name = "QuasavioNumericTextbox4"
        Me.QuasavioNumericTextbox4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.QuasavioNumericTextbox4.Size = New System.Drawing.Size(46, 21)
        Me.QuasavioNumericTextbox4.TabIndex = 57
        Me.QuasavioNumericTextbox4.TooltipsAlwaysShow = False
        Me.QuasavioNumericTextbox4.TooltipText = Nothing
        '
        'QuasavioLabel8
        '
        Me.QuasavioLabel8.AutoSize = True
        Me.QuasavioLabel8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel8.Location = New System.Drawing.Point(22, 257)
        Me.QuasavioLabel8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel8.Name = "QuasavioLabel8"
        Me.QuasavioLabel8.Size = New System.Drawing.Size(400, 15)
        Me.QuasavioLabel8.TabIndex = 58
        Me.QuasavioLabel8.Text = "Keep                     milliseconds of the recording after the silence was dete" & _
            "cted"
        Me.QuasavioLabel8.TooltipsAlwaysShow = False
        Me.QuasavioLabel8.TooltipText = "The amount of milliseconds that are kept before the sound was detected.##If sound " & _
            "was heard 5 seconds into recording and this was set to 500msecs,#the sound would " & _
            "start from 4.5 seconds instead of 5."
        '
        'QuasavioLabel6
        '
        appearance21.ForeColor = System.Drawing.Color.Gray
        Me.QuasavioLabel6.Appearance = appearance21
        Me.QuasavioLabel6.AutoSize = True
        Me.QuasavioLabel6.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel6.Location = New System.Drawing.Point(25, 232)
        Me.QuasavioLabel6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel6.Name = "QuasavioLabel6"
        Me.QuasavioLabel6.Size = New System.Drawing.Size(299, 12)
        Me.QuasavioLabel6.TabIndex = 56
        Me.QuasavioLabel6.Text = "Settings this to 0 will disable the silence detection for end of recordings."
        Me.QuasavioLabel6.TooltipsAlwaysShow = False
        Me.QuasavioLabel6.TooltipText = "The amount of milliseconds that are kept before the sound was detected.##If sound " & _
            "was heard 5 seconds into recording and this was set to 500msecs,#the sound would " & _
            "start from 4.5 seconds instead of 5."
        '
        'QuasavioLabel7
        '
        appearance8.ForeColor = System.Drawing.Color.Gray
        Me.QuasavioLabel7.Appearance = appearance8
        Me.QuasavioLabel7.AutoSize = True
        Me.QuasavioLabel7.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel7.Location = New System.Drawing.Point(25, 98)
        Me.QuasavioLabel7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel7.Name = "QuasavioLabel7"
        Me.QuasavioLabel7.Size = New System.Drawing.Size(285, 12)
        Me.QuasavioLabel7.TabIndex = 55
        Me.QuasavioLabel7.Text = "Settings this to 0 will cause any noise to trigger the silence detection"
        Me.QuasavioLabel7.TooltipsAlwaysShow = False
        Me.QuasavioLabel7.TooltipText = "The amount of milliseconds that are kept before the sound was detected.##If sound " & _
            "was heard 5 seconds into recording and this was set to 500msecs,#the sound would " & _
            "start from 4.5 seconds instead of 5."
        '
        'QuasavioNumericTextbox3
        '
        appearance17.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox3.Appearance = appearance17
        Me.QuasavioNumericTextbox3.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox3.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "SilenceDetectionMustExceedMarkerForXMilliSeconds_End", True))
        Me.QuasavioNumericTextbox3.Location = New System.Drawing.Point(77, 209)
        Me.QuasavioNumericTextbox3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioNumericTextbox3.MaskInput = "nnnn"
        Me.QuasavioNumericTextbox3.MaxValue = 9999
        Me.QuasavioNumericTextbox3.MinValue = 0
        Me.QuasavioNumericTextbox3.Name = "QuasavioNumericTextbox3"
        Me.QuasavioNumericTextbox3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.QuasavioNumericTextbox3.Size = New System.Drawing.Size(46, 21)
        Me.QuasavioNumericTextbox3.TabIndex = 52
        Me.QuasavioNumericTextbox3.TooltipsAlwaysShow = False
        Me.QuasavioNumericTextbox3.TooltipText = Nothing
        '
        'QuasavioLabel5
        '
        Me.QuasavioLabel5.AutoSize = True
        Me.QuasavioLabel5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel5.Location = New System.Drawing.Point(22, 213)
        Me.QuasavioLabel5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel5.Name = "QuasavioLabel5"
        Me.QuasavioLabel5.Size = New System.Drawing.Size(506, 15)
        Me.QuasavioLabel5.TabIndex = 53
        Me.QuasavioLabel5.Text = "Wait for                        milliseconds of continuous silence before cons" & _
            "idering a track to be finished."
        Me.QuasavioLabel5.TooltipsAlwaysShow = False
        Me.QuasavioLabel5.TooltipText = ""
        '
        'QuasavioLabel4
        '
        Me.QuasavioLabel4.AutoSize = True
        Me.QuasavioLabel4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel4.Location = New System.Drawing.Point(25, 165)
        Me.QuasavioLabel4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel4.Name = "QuasavioLabel4"
        Me.QuasavioLabel4.Size = New System.Drawing.Size(209, 16)
        Me.QuasavioLabel4.TabIndex = 51
        Me.QuasavioLabel4.Text = "Silence detection - Track Ending:"
        Me.QuasavioLabel4.TooltipsAlwaysShow = False
        Me.QuasavioLabel4.TooltipText = ""
        '
        'QuasavioLabel3
        '
        Me.QuasavioLabel3.AutoSize = True
        Me.QuasavioLabel3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel3.Location = New System.Drawing.Point(25, 32)
        Me.QuasavioLabel3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel3.Name = "QuasavioLabel3"
        Me.QuasavioLabel3.Size = New System.Drawing.Size(215, 16)
        Me.QuasavioLabel3.TabIndex = 50
        Me.QuasavioLabel3.Text = "Silence detection - Track starting:"
        Me.QuasavioLabel3.TooltipsAlwaysShow = False
        Me.QuasavioLabel3.TooltipText = ""
        '
        'QuasavioNumericTextbox2
        '
        appearance9.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox2.Appearance = appearance9
        Me.QuasavioNumericTextbox2.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox2.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "SilenceDetectionMustExceedMarkerForXMilliSeconds_Start", True))
        Me.QuasavioNumericTextbox2.Location = New System.Drawing.Point(77, 75)
        Me.QuasavioNumericTextbox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioNumericTextbox2.MaskInput = "nnnn"
        Me.QuasavioNumericTextbox2.MaxValue = 9999
        Me.QuasavioNumericTextbox2.MinValue = 0
        Me.QuasavioNumericTextbox2.Name = "QuasavioNumericTextbox2"
        Me.QuasavioNumericTextbox2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.QuasavioNumericTextbox2.Size = New System.Drawing.Size(46, 21)
        Me.QuasavioNumericTextbox2.TabIndex = 48
        Me.QuasavioNumericTextbox2.TooltipsAlwaysShow = False
        Me.QuasavioNumericTextbox2.TooltipText = Nothing
        '
        'QuasavioLabel2
        '
        Me.QuasavioLabel2.AutoSize = True
        Me.QuasavioLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel2.Location = New System.Drawing.Point(25, 78)
        Me.QuasavioLabel2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel2.Name = "QuasavioLabel2"
        Me.QuasavioLabel2.Size = New System.Drawing.Size(510, 15)
        Me.QuasavioLabel2.TabIndex = 49
        Me.QuasavioLabel2.Text = "Wait for                        milliseconds of continuous sound before consi" & _
            "dering a track to have started."
        Me.QuasavioLabel2.TooltipsAlwaysShow = False
        Me.QuasavioLabel2.TooltipText = "The amount of milliseconds that are kept before the sound was detected.##If sound " & _
            "was heard 5 seconds into recording and this was set to 500msecs,#the sound would " & _
            "start from 4.5 seconds instead of 5."
        '
        'QuasavioNumericTextbox1
        '
        appearance22.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox1.Appearance = appearance22
        Me.QuasavioNumericTextbox1.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox1.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "Silence_KeepMilliseconds_Start", True))
        Me.QuasavioNumericTextbox1.Location = New System.Drawing.Point(62, 122)
        Me.QuasavioNumericTextbox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioNumericTextbox1.MaskInput = "nnnn"
        Me.QuasavioNumericTextbox1.MaxValue = 9999
        Me.QuasavioNumericTextbox1.MinValue = 0
        Me.QuasavioNumericTextbox1.Name = "QuasavioNumericTextbox1"
        Me.QuasavioNumericTextbox1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.QuasavioNumericTextbox1.Size = New System.Drawing.Size(46, 21)
        Me.QuasavioNumericTextbox1.TabIndex = 46
        Me.QuasavioNumericTextbox1.TooltipsAlwaysShow = False
        Me.QuasavioNumericTextbox1.TooltipText = Nothing
        '
        'QuasavioLabel1
        '
        Me.QuasavioLabel1.AutoSize = True
        Me.QuasavioLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel1.Location = New System.Drawing.Point(25, 126)
        Me.QuasavioLabel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel1.Name = "QuasavioLabel1"
        Me.QuasavioLabel1.Size = New System.Drawing.Size(394, 15)
        Me.QuasavioLabel1.TabIndex = 47
        Me.QuasavioLabel1.Text = "Keep                     milliseconds of the recording before the sound w" & _
            "as heard."
        Me.QuasavioLabel1.TooltipsAlwaysShow = False
        Me.QuasavioLabel1.TooltipText = "The amount of milliseconds that are kept before the sound was detected.##If sound " & _
            "was heard 5 seconds into recording and this was set to 500msecs,#the sound would " & _
            "start from 4.5 seconds instead of 5."
        '
        'QuasavioCheckEditor1
        '
        appearance23.FontData.BoldAsString = "False"
        Me.QuasavioCheckEditor1.Appearance = appearance23
        Me.QuasavioCheckEditor1.BackColor = System.Drawing.Color.Transparent
        Me.QuasavioCheckEditor1.BackColorInternal = System.Drawing.Color.Transparent
        Me.QuasavioCheckEditor1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource_Settings, "SilenceDetectionActive_Starting", True))
        Me.QuasavioCheckEditor1.Location = New System.Drawing.Point(25, 49)
        Me.QuasavioCheckEditor1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioCheckEditor1.Name = "QuasavioCheckEditor1"
        Me.QuasavioCheckEditor1.Size = New System.Drawing.Size(297, 20)
        Me.QuasavioCheckEditor1.TabIndex = 15
        Me.QuasavioCheckEditor1.Text = "Start Recording via Silence detection Enabled"
        Me.QuasavioCheckEditor1.TooltipsAlwaysShow = False
        Me.QuasavioCheckEditor1.TooltipText = "This will allow you to start recording as soon as the program detects noise past" & _
            " a certain level."
        '
        'QuasavioLabel15
        '
        Me.QuasavioLabel15.AutoSize = True
        Me.QuasavioLabel15.Location = New System.Drawing.Point(14, 25)
        Me.QuasavioLabel15.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel15.Name = "QuasavioLabel15"
        Me.QuasavioLabel15.Size = New System.Drawing.Size(96, 14)
        Me.QuasavioLabel15.TabIndex = 20
        Me.QuasavioLabel15.Text = "Northwind Recorder"
        Me.QuasavioLabel15.TooltipsAlwaysShow = False
        Me.QuasavioLabel15.TooltipText = Nothing
        '
        'QuasavioLabel16
        '
        Me.QuasavioLabel16.AutoSize = True
        Me.QuasavioLabel16.Location = New System.Drawing.Point(14, 42)
        Me.QuasavioLabel16.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel16.Name = "QuasavioLabel16"
        Me.QuasavioLabel16.Size = New System.Drawing.Size(223, 14)
        Me.QuasavioLabel16.TabIndex = 21
        Me.QuasavioLabel16.Text = "© Copyright 1991 - 2012 Fabrikam Software - All rights reserved."
        Me.QuasavioLabel16.TooltipsAlwaysShow = False
        Me.QuasavioLabel16.TooltipText = Nothing
        '
        'QuasavioLabel20
        '
        Me.QuasavioLabel20.Location = New System.Drawing.Point(14, 79)
        Me.QuasavioLabel20.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel20.Name = "QuasavioLabel20"
        Me.QuasavioLabel20.Size = New System.Drawing.Size(321, 45)
        Me.QuasavioLabel20.TabIndex = 25
        Me.QuasavioLabel20.Text = "Northwind established in 1991 is a worldwide mail order & retail store supplyi" & _
            "ng the worlds best selection of Vinyl records, DJ gear, Guitars, Music Technolog" & _
            "y & PA equipment." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.QuasavioLabel20.TooltipsAlwaysShow = False
        Me.QuasavioLabel20.TooltipText = Nothing
        Me.QuasavioLabel20.UseMnemonic = False
        '
        'QuasavioLabel21
        '
        Me.QuasavioLabel21.AutoSize = True
        Me.QuasavioLabel21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel21.Location = New System.Drawing.Point(14, 128)
        Me.QuasavioLabel21.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel21.Name = "QuasavioLabel21"
        Me.QuasavioLabel21.Size = New System.Drawing.Size(51, 14)
        Me.QuasavioLabel21.TabIndex = 26
        Me.QuasavioLabel21.Text = "Website:"
        Me.QuasavioLabel21.TooltipsAlwaysShow = False
        Me.QuasavioLabel21.TooltipText = Nothing
        '
        'Lbl_VersionInfo
        '
        Me.Lbl_VersionInfo.AutoSize = True
        Me.Lbl_VersionInfo.Location = New System.Drawing.Point(140, 25)
        Me.Lbl_VersionInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_VersionInfo.Name = "Lbl_VersionInfo"
        Me.Lbl_VersionInfo.Size = New System.Drawing.Size(37, 14)
        Me.Lbl_VersionInfo.TabIndex = 28
        Me.Lbl_VersionInfo.Text = "v1.0.0.1"
        Me.Lbl_VersionInfo.TooltipsAlwaysShow = False
        Me.Lbl_VersionInfo.TooltipText = Nothing
        '
        'QuasavioLabel19
        '
        Me.QuasavioLabel19.AutoSize = True
        Me.QuasavioLabel19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel19.Location = New System.Drawing.Point(14, 66)
        Me.QuasavioLabel19.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel19.Name = "QuasavioLabel19"
        Me.QuasavioLabel19.Size = New System.Drawing.Size(58, 14)
        Me.QuasavioLabel19.TabIndex = 24
        Me.QuasavioLabel19.Text = "About Us:"
        Me.QuasavioLabel19.TooltipsAlwaysShow = False
        Me.QuasavioLabel19.TooltipText = Nothing
        '
        'QuasavioLabel22
        '
        Me.QuasavioLabel22.AutoSize = True
        Me.QuasavioLabel22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel22.Location = New System.Drawing.Point(21, 30)
        Me.QuasavioLabel22.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel22.Name = "QuasavioLabel22"
        Me.QuasavioLabel22.Size = New System.Drawing.Size(114, 14)
        Me.QuasavioLabel22.TabIndex = 30
        Me.QuasavioLabel22.Text = "Software Serial Info:"
        Me.QuasavioLabel22.TooltipsAlwaysShow = False
        Me.QuasavioLabel22.TooltipText = Nothing
        '
        'QuasavioLabel23
        '
        Me.QuasavioLabel23.AutoSize = True
        Me.QuasavioLabel23.Location = New System.Drawing.Point(21, 48)
        Me.QuasavioLabel23.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel23.Name = "QuasavioLabel23"
        Me.QuasavioLabel23.Size = New System.Drawing.Size(45, 14)
        Me.QuasavioLabel23.TabIndex = 31
        Me.QuasavioLabel23.Text = "Serial No:"
        Me.QuasavioLabel23.TooltipsAlwaysShow = False
        Me.QuasavioLabel23.TooltipText = Nothing
        '
        'Cmd_SerialRegister
        '
        Me.Cmd_SerialRegister.IsSelected = False
        Me.Cmd_SerialRegister.Location = New System.Drawing.Point(272, 138)
        Me.Cmd_SerialRegister.Name = "Cmd_SerialRegister"
        Me.Cmd_SerialRegister.SelectedBackgroundImage = Nothing
        Me.Cmd_SerialRegister.SelectedImage = Nothing
        Me.Cmd_SerialRegister.ShowFocusRect = False
        Me.Cmd_SerialRegister.Size = New System.Drawing.Size(32, 19)
        Me.Cmd_SerialRegister.TabIndex = 39
        Me.Cmd_SerialRegister.TabStop = False
        Me.Cmd_SerialRegister.Text = "Ok"
        Me.Cmd_SerialRegister.TooltipsAlwaysShow = False
        Me.Cmd_SerialRegister.TooltipText = Nothing
        '
        'QuasavioLabel24
        '
        Me.QuasavioLabel24.AutoSize = True
        Me.QuasavioLabel24.Location = New System.Drawing.Point(21, 67)
        Me.QuasavioLabel24.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel24.Name = "QuasavioLabel24"
        Me.QuasavioLabel24.Size = New System.Drawing.Size(38, 14)
        Me.QuasavioLabel24.TabIndex = 32
        Me.QuasavioLabel24.Text = "Expires:"
        Me.QuasavioLabel24.TooltipsAlwaysShow = False
        Me.QuasavioLabel24.TooltipText = Nothing
        '
        'Txt_SerialNewSerial
        '
        appearance3.BackColor = System.Drawing.Color.White
        Me.Txt_SerialNewSerial.Appearance = appearance3
        Me.Txt_SerialNewSerial.BackColor = System.Drawing.Color.White
        Me.Txt_SerialNewSerial.Location = New System.Drawing.Point(21, 138)
        Me.Txt_SerialNewSerial.Name = "Txt_SerialNewSerial"
        Me.Txt_SerialNewSerial.SelectAllOnFocus = False
        Me.Txt_SerialNewSerial.Size = New System.Drawing.Size(245, 21)
        Me.Txt_SerialNewSerial.TabIndex = 38
        '
        'Lbl_SerialNum
        '
        Me.Lbl_SerialNum.AutoSize = True
    End Sub
End Class
