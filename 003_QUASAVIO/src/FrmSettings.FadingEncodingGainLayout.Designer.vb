Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeFadingEncodingGainLayout()
        Dim Appearance24 As New Infragistics.Win.Appearance
        Dim Appearance15 As New Infragistics.Win.Appearance
        Dim Appearance19 As New Infragistics.Win.Appearance
        Dim Appearance20 As New Infragistics.Win.Appearance
        '
        'UltraCheckEditor1
        '
        Me.UltraCheckEditor1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource_Settings, "AllowFadeOut", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor1.Location = New System.Drawing.Point(379, 12)
        Me.UltraCheckEditor1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraCheckEditor1.Name = "UltraCheckEditor1"
        Me.UltraCheckEditor1.Size = New System.Drawing.Size(208, 20)
        Me.UltraCheckEditor1.TabIndex = 14
        Me.UltraCheckEditor1.Text = "Fading Out is enabled at Startup"
        Me.UltraCheckEditor1.TooltipsAlwaysShow = False
        Me.UltraCheckEditor1.TooltipText = "The fading buttons on the main screen will default to this setting at startup"
        '
        'Chk_FadingIn_Enabled
        '
        Me.Chk_FadingIn_Enabled.BackColor = System.Drawing.Color.Transparent
        Me.Chk_FadingIn_Enabled.BackColorInternal = System.Drawing.Color.Transparent
        Me.Chk_FadingIn_Enabled.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource_Settings, "AllowFadeIn", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Chk_FadingIn_Enabled.Location = New System.Drawing.Point(29, 12)
        Me.Chk_FadingIn_Enabled.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Chk_FadingIn_Enabled.Name = "Chk_FadingIn_Enabled"
        Me.Chk_FadingIn_Enabled.Size = New System.Drawing.Size(194, 20)
        Me.Chk_FadingIn_Enabled.TabIndex = 13
        Me.Chk_FadingIn_Enabled.Text = "Fading In is enabled at Startup"
        Me.Chk_FadingIn_Enabled.TooltipsAlwaysShow = False
        Me.Chk_FadingIn_Enabled.TooltipText = "The fading buttons on the main screen will default to this setting at startup"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 96)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 14)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Type of Fade-In curve to apply:"
        Me.Label3.TooltipsAlwaysShow = False
        Me.Label3.TooltipText = Nothing
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(27, 43)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(127, 14)
        Me.Label21.TabIndex = 49
        Me.Label21.Text = "Fade In over              seconds"
        Me.Label21.TooltipsAlwaysShow = False
        Me.Label21.TooltipText = Nothing
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(377, 43)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(132, 14)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "Fade out over              seconds"
        Me.Label22.TooltipsAlwaysShow = False
        Me.Label22.TooltipText = Nothing
        '
        'Cbo_Mp3Encoding_CBR_ABR_Bits
        '
        Appearance24.BackColor = System.Drawing.Color.White
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.Appearance = Appearance24
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.BackColor = System.Drawing.Color.White
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "MP3Encoding_CBR_ABR_Bitrate", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.DisplayMember = "Display"
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.LimitToList = True
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.Location = New System.Drawing.Point(80, 224)
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.Name = "Cbo_Mp3Encoding_CBR_ABR_Bits"
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.Size = New System.Drawing.Size(232, 21)
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.TabIndex = 24
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.TooltipsAlwaysShow = False
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.TooltipText = Nothing
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits.ValueMember = "ID"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(30, 228)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 14)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Bitrate:"
        Me.Label7.TooltipsAlwaysShow = False
        Me.Label7.TooltipText = Nothing
        '
        'Cbo_Mp3Encoding_VBR_Bits
        '
        Appearance15.BackColor = System.Drawing.Color.White
        Me.Cbo_Mp3Encoding_VBR_Bits.Appearance = Appearance15
        Me.Cbo_Mp3Encoding_VBR_Bits.BackColor = System.Drawing.Color.White
        Me.Cbo_Mp3Encoding_VBR_Bits.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "MP3Encoding_VBR_Bitrate", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Cbo_Mp3Encoding_VBR_Bits.DisplayMember = "Display"
        Me.Cbo_Mp3Encoding_VBR_Bits.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Cbo_Mp3Encoding_VBR_Bits.LimitToList = True
        Me.Cbo_Mp3Encoding_VBR_Bits.Location = New System.Drawing.Point(80, 90)
        Me.Cbo_Mp3Encoding_VBR_Bits.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cbo_Mp3Encoding_VBR_Bits.Name = "Cbo_Mp3Encoding_VBR_Bits"
        Me.Cbo_Mp3Encoding_VBR_Bits.Size = New System.Drawing.Size(232, 21)
        Me.Cbo_Mp3Encoding_VBR_Bits.TabIndex = 22
        Me.Cbo_Mp3Encoding_VBR_Bits.TooltipsAlwaysShow = False
        Me.Cbo_Mp3Encoding_VBR_Bits.TooltipText = Nothing
        Me.Cbo_Mp3Encoding_VBR_Bits.ValueMember = "ID"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 198)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(232, 14)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "If using CBR or ABR, please choose your bitrate below:"
        Me.Label6.TooltipsAlwaysShow = False
        Me.Label6.TooltipText = Nothing
        '
        'Opt_MP3Encoding_ABR
        '
        Me.Opt_MP3Encoding_ABR.BackColor = System.Drawing.Color.Transparent
        Me.Opt_MP3Encoding_ABR.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_MP3Encoding_ABR.GroupName = "Group_MP3Encoding"
        Me.Opt_MP3Encoding_ABR.Location = New System.Drawing.Point(80, 150)
        Me.Opt_MP3Encoding_ABR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_MP3Encoding_ABR.Name = "Opt_MP3Encoding_ABR"
        Me.Opt_MP3Encoding_ABR.Size = New System.Drawing.Size(232, 20)
        Me.Opt_MP3Encoding_ABR.TabIndex = 20
        Me.Opt_MP3Encoding_ABR.Text = "Average bitrate (ABR)"
        Me.Opt_MP3Encoding_ABR.TooltipsAlwaysShow = False
        Me.Opt_MP3Encoding_ABR.TooltipText = Nothing
        '
        'Opt_MP3Encoding_CBR
        '
        Me.Opt_MP3Encoding_CBR.BackColor = System.Drawing.Color.Transparent
        Me.Opt_MP3Encoding_CBR.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_MP3Encoding_CBR.GroupName = "Group_MP3Encoding"
        Me.Opt_MP3Encoding_CBR.Location = New System.Drawing.Point(80, 123)
        Me.Opt_MP3Encoding_CBR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_MP3Encoding_CBR.Name = "Opt_MP3Encoding_CBR"
        Me.Opt_MP3Encoding_CBR.Size = New System.Drawing.Size(232, 20)
        Me.Opt_MP3Encoding_CBR.TabIndex = 19
        Me.Opt_MP3Encoding_CBR.Text = "Constant bitrate (CBR)"
        Me.Opt_MP3Encoding_CBR.TooltipsAlwaysShow = False
        Me.Opt_MP3Encoding_CBR.TooltipText = Nothing
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 28)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(243, 14)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Choose the encoding mode to use when creating the MP3"
        Me.Label5.TooltipsAlwaysShow = False
        Me.Label5.TooltipText = Nothing
        '
        'Opt_MP3Encoding_VBR
        '
        Me.Opt_MP3Encoding_VBR.BackColor = System.Drawing.Color.Transparent
        Me.Opt_MP3Encoding_VBR.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_MP3Encoding_VBR.GroupName = "Group_MP3Encoding"
        Me.Opt_MP3Encoding_VBR.Location = New System.Drawing.Point(80, 63)
        Me.Opt_MP3Encoding_VBR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_MP3Encoding_VBR.Name = "Opt_MP3Encoding_VBR"
        Me.Opt_MP3Encoding_VBR.Size = New System.Drawing.Size(232, 20)
        Me.Opt_MP3Encoding_VBR.TabIndex = 17
        Me.Opt_MP3Encoding_VBR.Text = "Variable bitrate (VBR)"
        Me.Opt_MP3Encoding_VBR.TooltipsAlwaysShow = False
        Me.Opt_MP3Encoding_VBR.TooltipText = Nothing
        '
        'Cmd_Preset_5
        '
        Me.Cmd_Preset_5.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Formatted_5", True))
        Me.Cmd_Preset_5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_Preset_5.IsSelected = False
        Me.Cmd_Preset_5.Location = New System.Drawing.Point(17, 27)
        Me.Cmd_Preset_5.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmd_Preset_5.Name = "Cmd_Preset_5"
        Me.Cmd_Preset_5.SelectedBackgroundImage = Nothing
        Me.Cmd_Preset_5.SelectedImage = Nothing
        Me.Cmd_Preset_5.ShowFocusRect = False
        Me.Cmd_Preset_5.Size = New System.Drawing.Size(112, 21)
        Me.Cmd_Preset_5.TabIndex = 52
        Me.Cmd_Preset_5.Text = "Preset 1"
        Me.Cmd_Preset_5.TooltipsAlwaysShow = True
        Me.Cmd_Preset_5.TooltipText = "Allows you to quickly Preset your Hardware/Software Gain values."
        Me.Cmd_Preset_5.WrapText = False
        '
        'Lbl_Preset5_Val
        '
        Me.Lbl_Preset5_Val.AutoSize = True
        Me.Lbl_Preset5_Val.Location = New System.Drawing.Point(352, 45)
        Me.Lbl_Preset5_Val.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Preset5_Val.Name = "Lbl_Preset5_Val"
        Me.Lbl_Preset5_Val.Size = New System.Drawing.Size(9, 14)
        Me.Lbl_Preset5_Val.TabIndex = 44
        Me.Lbl_Preset5_Val.Text = "0"
        Me.Lbl_Preset5_Val.TooltipsAlwaysShow = False
        Me.Lbl_Preset5_Val.TooltipText = Nothing
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(165, 43)
        Me.Label33.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(57, 14)
        Me.Label33.TabIndex = 39
        Me.Label33.Text = "Add Volume:"
        Me.Label33.TooltipsAlwaysShow = False
        Me.Label33.TooltipText = Nothing
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(180, 14)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(39, 14)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "Caption:"
        Me.Label34.TooltipsAlwaysShow = False
        Me.Label34.TooltipText = Nothing
        '
        'Cmd_Preset_4
        '
        Me.Cmd_Preset_4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Formatted_4", True))
        Me.Cmd_Preset_4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_Preset_4.IsSelected = False
        Me.Cmd_Preset_4.Location = New System.Drawing.Point(17, 27)
        Me.Cmd_Preset_4.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmd_Preset_4.Name = "Cmd_Preset_4"
        Me.Cmd_Preset_4.SelectedBackgroundImage = Nothing
        Me.Cmd_Preset_4.SelectedImage = Nothing
        Me.Cmd_Preset_4.ShowFocusRect = False
        Me.Cmd_Preset_4.Size = New System.Drawing.Size(112, 21)
        Me.Cmd_Preset_4.TabIndex = 52
        Me.Cmd_Preset_4.Text = "Preset 1"
        Me.Cmd_Preset_4.TooltipsAlwaysShow = True
        Me.Cmd_Preset_4.TooltipText = "Allows you to quickly Preset your Hardware/Software Gain values."
        Me.Cmd_Preset_4.WrapText = False
        '
        'Lbl_Preset4_Val
        '
        Me.Lbl_Preset4_Val.AutoSize = True
        Me.Lbl_Preset4_Val.Location = New System.Drawing.Point(352, 43)
        Me.Lbl_Preset4_Val.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Preset4_Val.Name = "Lbl_Preset4_Val"
        Me.Lbl_Preset4_Val.Size = New System.Drawing.Size(9, 14)
        Me.Lbl_Preset4_Val.TabIndex = 44
        Me.Lbl_Preset4_Val.Text = "0"
        Me.Lbl_Preset4_Val.TooltipsAlwaysShow = False
        Me.Lbl_Preset4_Val.TooltipText = Nothing
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(165, 40)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(57, 14)
        Me.Label36.TabIndex = 39
        Me.Label36.Text = "Add Volume:"
        Me.Label36.TooltipsAlwaysShow = False
        Me.Label36.TooltipText = Nothing
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(180, 12)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(39, 14)
        Me.Label37.TabIndex = 17
        Me.Label37.Text = "Caption:"
        Me.Label37.TooltipsAlwaysShow = False
        Me.Label37.TooltipText = Nothing
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkGray
        Me.Label17.Location = New System.Drawing.Point(440, 313)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(447, 19)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Hardware recording volume is never adjusted. Only software gain is changed throug" & _
            "h these settings"
        Me.Label17.TooltipsAlwaysShow = False
        Me.Label17.TooltipText = Nothing
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkGray
        Me.Label16.Location = New System.Drawing.Point(440, 278)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(447, 14)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Software Gain is ignored and never adjusted. Only hardware recording volume is ch" & _
            "anged"
        Me.Label16.TooltipsAlwaysShow = False
        Me.Label16.TooltipText = Nothing
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkGray
        Me.Label15.Location = New System.Drawing.Point(440, 230)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(447, 24)
        Me.Label15.TabIndex = 45
        Me.Label15.Text = "This setting will attempt to adjust your hardware volume first, if your soundcard" & _
            " does not support this then software gain will be adjusted"
        Me.Label15.TooltipsAlwaysShow = False
        Me.Label15.TooltipText = Nothing
        '
        'Opt_Gain_HardwareFirst
        '
        Me.Opt_Gain_HardwareFirst.BackColor = System.Drawing.Color.Transparent
        Me.Opt_Gain_HardwareFirst.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_Gain_HardwareFirst.GroupName = "Group_Gainadj"
        Me.Opt_Gain_HardwareFirst.Location = New System.Drawing.Point(423, 211)
        Me.Opt_Gain_HardwareFirst.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_Gain_HardwareFirst.Name = "Opt_Gain_HardwareFirst"
        Me.Opt_Gain_HardwareFirst.Size = New System.Drawing.Size(234, 17)
        Me.Opt_Gain_HardwareFirst.TabIndex = 44
        Me.Opt_Gain_HardwareFirst.Text = "Adjust Hardware Volume First"
        Me.Opt_Gain_HardwareFirst.TooltipsAlwaysShow = False
        Me.Opt_Gain_HardwareFirst.TooltipText = Nothing
        '
        'Opt_Gain_SoftwareOnly
        '
        Me.Opt_Gain_SoftwareOnly.BackColor = System.Drawing.Color.Transparent
        Me.Opt_Gain_SoftwareOnly.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_Gain_SoftwareOnly.GroupName = "Group_Gainadj"
        Me.Opt_Gain_SoftwareOnly.Location = New System.Drawing.Point(423, 297)
        Me.Opt_Gain_SoftwareOnly.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_Gain_SoftwareOnly.Name = "Opt_Gain_SoftwareOnly"
        Me.Opt_Gain_SoftwareOnly.Size = New System.Drawing.Size(167, 14)
        Me.Opt_Gain_SoftwareOnly.TabIndex = 43
        Me.Opt_Gain_SoftwareOnly.Text = "Adjust Software Gain Only"
        Me.Opt_Gain_SoftwareOnly.TooltipsAlwaysShow = False
        Me.Opt_Gain_SoftwareOnly.TooltipText = Nothing
        '
        'Opt_Gain_HardwareOnly
        '
        Me.Opt_Gain_HardwareOnly.BackColor = System.Drawing.Color.Transparent
        Me.Opt_Gain_HardwareOnly.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_Gain_HardwareOnly.GroupName = "Group_Gainadj"
        Me.Opt_Gain_HardwareOnly.Location = New System.Drawing.Point(423, 260)
        Me.Opt_Gain_HardwareOnly.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_Gain_HardwareOnly.Name = "Opt_Gain_HardwareOnly"
        Me.Opt_Gain_HardwareOnly.Size = New System.Drawing.Size(234, 14)
        Me.Opt_Gain_HardwareOnly.TabIndex = 42
        Me.Opt_Gain_HardwareOnly.Text = "Adjust Hardware Volume Only"
        Me.Opt_Gain_HardwareOnly.TooltipsAlwaysShow = False
        Me.Opt_Gain_HardwareOnly.TooltipText = Nothing
        '
        'Cmd_Preset_3
        '
        Me.Cmd_Preset_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Formatted_3", True))
        Me.Cmd_Preset_3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_Preset_3.IsSelected = False
        Me.Cmd_Preset_3.Location = New System.Drawing.Point(17, 27)
        Me.Cmd_Preset_3.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmd_Preset_3.Name = "Cmd_Preset_3"
        Me.Cmd_Preset_3.SelectedBackgroundImage = Nothing
        Me.Cmd_Preset_3.SelectedImage = Nothing
        Me.Cmd_Preset_3.ShowFocusRect = False
        Me.Cmd_Preset_3.Size = New System.Drawing.Size(112, 21)
        Me.Cmd_Preset_3.TabIndex = 52
        Me.Cmd_Preset_3.Text = "Preset 1"
        Me.Cmd_Preset_3.TooltipsAlwaysShow = True
        Me.Cmd_Preset_3.TooltipText = "Allows you to quickly Preset your Hardware/Software Gain values."
        Me.Cmd_Preset_3.WrapText = False
        '
        'Lbl_Preset3_Val
        '
        Me.Lbl_Preset3_Val.AutoSize = True
        Me.Lbl_Preset3_Val.Location = New System.Drawing.Point(352, 44)
        Me.Lbl_Preset3_Val.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Preset3_Val.Name = "Lbl_Preset3_Val"
        Me.Lbl_Preset3_Val.Size = New System.Drawing.Size(9, 14)
        Me.Lbl_Preset3_Val.TabIndex = 44
        Me.Lbl_Preset3_Val.Text = "0"
        Me.Lbl_Preset3_Val.TooltipsAlwaysShow = False
        Me.Lbl_Preset3_Val.TooltipText = Nothing
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(165, 42)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 14)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Add Volume:"
        Me.Label14.TooltipsAlwaysShow = False
        Me.Label14.TooltipText = Nothing
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(180, 13)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 14)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Caption:"
        Me.Label13.TooltipsAlwaysShow = False
        Me.Label13.TooltipText = Nothing
        '
        'Cmd_Preset_2
        '
        Me.Cmd_Preset_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Formatted_2", True))
        Me.Cmd_Preset_2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_Preset_2.IsSelected = False
        Me.Cmd_Preset_2.Location = New System.Drawing.Point(17, 27)
        Me.Cmd_Preset_2.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmd_Preset_2.Name = "Cmd_Preset_2"
        Me.Cmd_Preset_2.SelectedBackgroundImage = Nothing
        Me.Cmd_Preset_2.SelectedImage = Nothing
        Me.Cmd_Preset_2.ShowFocusRect = False
        Me.Cmd_Preset_2.Size = New System.Drawing.Size(112, 21)
        Me.Cmd_Preset_2.TabIndex = 52
        Me.Cmd_Preset_2.Text = "Preset 1"
        Me.Cmd_Preset_2.TooltipsAlwaysShow = True
        Me.Cmd_Preset_2.TooltipText = "Allows you to quickly Preset your Hardware/Software Gain values."
        Me.Cmd_Preset_2.WrapText = False
        '
        'Lbl_Preset2_Val
        '
        Me.Lbl_Preset2_Val.AutoSize = True
        Me.Lbl_Preset2_Val.Location = New System.Drawing.Point(352, 43)
        Me.Lbl_Preset2_Val.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Preset2_Val.Name = "Lbl_Preset2_Val"
        Me.Lbl_Preset2_Val.Size = New System.Drawing.Size(9, 14)
        Me.Lbl_Preset2_Val.TabIndex = 44
        Me.Lbl_Preset2_Val.Text = "0"
        Me.Lbl_Preset2_Val.TooltipsAlwaysShow = False
        Me.Lbl_Preset2_Val.TooltipText = Nothing
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(165, 40)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 14)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Add Volume:"
        Me.Label12.TooltipsAlwaysShow = False
        Me.Label12.TooltipText = Nothing
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(180, 12)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 14)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Caption:"
        Me.Label11.TooltipsAlwaysShow = False
        Me.Label11.TooltipText = Nothing
        '
        'Cmd_Preset_1
        '
        Me.Cmd_Preset_1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Formatted_1", True))
        Me.Cmd_Preset_1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_Preset_1.IsSelected = False
        Me.Cmd_Preset_1.Location = New System.Drawing.Point(17, 27)
        Me.Cmd_Preset_1.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmd_Preset_1.Name = "Cmd_Preset_1"
        Me.Cmd_Preset_1.SelectedBackgroundImage = Nothing
        Me.Cmd_Preset_1.SelectedImage = Nothing
        Me.Cmd_Preset_1.ShowFocusRect = False
        Me.Cmd_Preset_1.Size = New System.Drawing.Size(112, 21)
        Me.Cmd_Preset_1.TabIndex = 51
        Me.Cmd_Preset_1.Text = "Preset 1"
        Me.Cmd_Preset_1.TooltipsAlwaysShow = True
        Me.Cmd_Preset_1.TooltipText = "Allows you to quickly Preset your Hardware/Software Gain values."
        Me.Cmd_Preset_1.WrapText = False
        '
        'Lbl_Preset1_Val
        '
        Me.Lbl_Preset1_Val.AutoSize = True
        Me.Lbl_Preset1_Val.Location = New System.Drawing.Point(352, 43)
        Me.Lbl_Preset1_Val.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Preset1_Val.Name = "Lbl_Preset1_Val"
        Me.Lbl_Preset1_Val.Size = New System.Drawing.Size(9, 14)
        Me.Lbl_Preset1_Val.TabIndex = 43
        Me.Lbl_Preset1_Val.Text = "0"
        Me.Lbl_Preset1_Val.TooltipsAlwaysShow = False
        Me.Lbl_Preset1_Val.TooltipText = Nothing
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(180, 13)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 14)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Caption:"
        Me.Label9.TooltipsAlwaysShow = False
        Me.Label9.TooltipText = Nothing
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(164, 40)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 14)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Add Volume:"
        Me.Label10.TooltipsAlwaysShow = False
        Me.Label10.TooltipText = Nothing
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 21)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(503, 14)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "The following buttons are located on the main screen and can be used to quickly a" & _
            "djust the software gain to preset levels."
        Me.Label8.TooltipsAlwaysShow = False
        Me.Label8.TooltipText = Nothing
        '
        'QuasavioLabel10
        '
        Me.QuasavioLabel10.AutoSize = True
        Me.QuasavioLabel10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel10.Location = New System.Drawing.Point(92, 153)
        Me.QuasavioLabel10.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel10.Name = "QuasavioLabel10"
        Me.QuasavioLabel10.Size = New System.Drawing.Size(44, 15)
        Me.QuasavioLabel10.TabIndex = 54
        Me.QuasavioLabel10.Text = "seconds"
        Me.QuasavioLabel10.TooltipsAlwaysShow = False
        Me.QuasavioLabel10.TooltipText = Nothing
        '
        'QuasavioLabel11
        '
        Me.QuasavioLabel11.AutoSize = True
        Me.QuasavioLabel11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel11.Location = New System.Drawing.Point(92, 185)
        Me.QuasavioLabel11.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel11.Name = "QuasavioLabel11"
        Me.QuasavioLabel11.Size = New System.Drawing.Size(44, 15)
        Me.QuasavioLabel11.TabIndex = 53
        Me.QuasavioLabel11.Text = "seconds"
        Me.QuasavioLabel11.TooltipsAlwaysShow = False
        Me.QuasavioLabel11.TooltipText = Nothing
        '
        'QuasavioNumericTextbox5
        '
        Appearance19.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox5.Appearance = Appearance19
        Me.QuasavioNumericTextbox5.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox5.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "PreviewEndSeconds", True))
        Me.QuasavioNumericTextbox5.Location = New System.Drawing.Point(66, 180)
        Me.QuasavioNumericTextbox5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioNumericTextbox5.MaskInput = "nnn"
        Me.QuasavioNumericTextbox5.MaxValue = 999
        Me.QuasavioNumericTextbox5.MinValue = 0
        Me.QuasavioNumericTextbox5.Name = "QuasavioNumericTextbox5"
        Me.QuasavioNumericTextbox5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.QuasavioNumericTextbox5.Size = New System.Drawing.Size(23, 21)
        Me.QuasavioNumericTextbox5.TabIndex = 52
        Me.QuasavioNumericTextbox5.TooltipsAlwaysShow = False
        Me.QuasavioNumericTextbox5.TooltipText = Nothing
        '
        'QuasavioNumericTextbox6
        '
        Appearance20.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox6.Appearance = Appearance20
        Me.QuasavioNumericTextbox6.BackColor = System.Drawing.Color.White
        Me.QuasavioNumericTextbox6.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "PreviewStartSeconds", True))
        Me.QuasavioNumericTextbox6.Location = New System.Drawing.Point(66, 149)
        Me.QuasavioNumericTextbox6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioNumericTextbox6.MaskInput = "nnn"
        Me.QuasavioNumericTextbox6.MaxValue = 999
        Me.QuasavioNumericTextbox6.MinValue = 0
        Me.QuasavioNumericTextbox6.Name = "QuasavioNumericTextbox6"
        Me.QuasavioNumericTextbox6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.QuasavioNumericTextbox6.Size = New System.Drawing.Size(23, 21)
        Me.QuasavioNumericTextbox6.TabIndex = 51
        Me.QuasavioNumericTextbox6.TooltipsAlwaysShow = False
        Me.QuasavioNumericTextbox6.TooltipText = Nothing
        '
        'QuasavioLabel12
        '
        Me.QuasavioLabel12.AutoSize = True
        Me.QuasavioLabel12.Location = New System.Drawing.Point(34, 185)
        Me.QuasavioLabel12.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel12.Name = "QuasavioLabel12"
        Me.QuasavioLabel12.Size = New System.Drawing.Size(23, 14)
        Me.QuasavioLabel12.TabIndex = 50
        Me.QuasavioLabel12.Text = "End:"
        Me.QuasavioLabel12.TooltipsAlwaysShow = False
        Me.QuasavioLabel12.TooltipText = Nothing
        '
        'QuasavioLabel13
        '
        Me.QuasavioLabel13.AutoSize = True
        Me.QuasavioLabel13.Location = New System.Drawing.Point(34, 153)
        Me.QuasavioLabel13.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel13.Name = "QuasavioLabel13"
        Me.QuasavioLabel13.Size = New System.Drawing.Size(26, 14)
        Me.QuasavioLabel13.TabIndex = 49
        Me.QuasavioLabel13.Text = "Start:"
        Me.QuasavioLabel13.TooltipsAlwaysShow = False
        Me.QuasavioLabel13.TooltipText = Nothing
        '
        'QuasavioLabel9
        '
        Me.QuasavioLabel9.AutoSize = True
        Me.QuasavioLabel9.Location = New System.Drawing.Point(15, 125)
        Me.QuasavioLabel9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel9.Name = "QuasavioLabel9"
        Me.QuasavioLabel9.Size = New System.Drawing.Size(297, 14)
        Me.QuasavioLabel9.TabIndex = 48
        Me.QuasavioLabel9.Text = "When previewing a track, how much of the start and end are previewed"
        Me.QuasavioLabel9.TooltipsAlwaysShow = False
        Me.QuasavioLabel9.TooltipText = Nothing
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(117, 54)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(44, 15)
        Me.Label27.TabIndex = 45
        Me.Label27.Text = "seconds"
        Me.Label27.TooltipsAlwaysShow = False
        Me.Label27.TooltipText = Nothing
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(117, 85)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(44, 15)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "seconds"
        Me.Label26.TooltipsAlwaysShow = False

    End Sub
End Class
