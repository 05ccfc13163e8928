Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeTabsLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettings))
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance152 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioLabel4)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioLabel3)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioNumericTextbox2)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioLabel2)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioNumericTextbox1)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioLabel1)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioCheckEditor1)
        Me.Tab_SilenceDetection.Location = New System.Drawing.Point(-10000, -10000)
        Me.Tab_SilenceDetection.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Tab_SilenceDetection.Name = "Tab_SilenceDetection"
        Me.Tab_SilenceDetection.Size = New System.Drawing.Size(928, 368)
        '
        'Tab_AboutUs
        '
        Me.Tab_AboutUs.Controls.Add(Me.UltraGroupBox7)
        Me.Tab_AboutUs.Controls.Add(Me.UltraGroupBox6)
        Me.Tab_AboutUs.Controls.Add(Me.PictureBox3)
        Me.Tab_AboutUs.Location = New System.Drawing.Point(1, 23)
        Me.Tab_AboutUs.Name = "Tab_AboutUs"
        Me.Tab_AboutUs.Size = New System.Drawing.Size(928, 368)
        '
        'UltraGroupBox7
        '
        Me.UltraGroupBox7.Controls.Add(Me.QuasavioLabel18)
        Me.UltraGroupBox7.Controls.Add(Me.QuasavioLabel17)
        Me.UltraGroupBox7.Controls.Add(Me.QuasavioLabel15)
        Me.UltraGroupBox7.Controls.Add(Me.QuasavioLabel16)
        Me.UltraGroupBox7.Controls.Add(Me.Link_OpenWeb)
        Me.UltraGroupBox7.Controls.Add(Me.QuasavioLabel20)
        Me.UltraGroupBox7.Controls.Add(Me.QuasavioLabel21)
        Me.UltraGroupBox7.Controls.Add(Me.PictureBox4)
        Me.UltraGroupBox7.Controls.Add(Me.Lbl_VersionInfo)
        Me.UltraGroupBox7.Controls.Add(Me.QuasavioLabel19)
        Me.UltraGroupBox7.Location = New System.Drawing.Point(118, 103)
        Me.UltraGroupBox7.Name = "UltraGroupBox7"
        Me.UltraGroupBox7.Size = New System.Drawing.Size(365, 209)
        Me.UltraGroupBox7.TabIndex = 43
        Me.UltraGroupBox7.Text = "Application Info"
        '
        'Link_OpenWeb
        '
        Me.Link_OpenWeb.AutoSize = True
        Me.Link_OpenWeb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Link_OpenWeb.Location = New System.Drawing.Point(13, 144)
        Me.Link_OpenWeb.Name = "Link_OpenWeb"
        Me.Link_OpenWeb.Size = New System.Drawing.Size(134, 16)
        Me.Link_OpenWeb.TabIndex = 27
        Me.Link_OpenWeb.TabStop = True
        Me.Link_OpenWeb.Text = "http://www.QUASAVIO.example"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(303, 16)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(51, 49)
        Me.PictureBox4.TabIndex = 29
        Me.PictureBox4.TabStop = False
        '
        'UltraGroupBox6
        '
        Me.UltraGroupBox6.Controls.Add(Me.QuasavioLabel22)
        Me.UltraGroupBox6.Controls.Add(Me.Link_PurchaseApp)
        Me.UltraGroupBox6.Controls.Add(Me.QuasavioLabel23)
        Me.UltraGroupBox6.Controls.Add(Me.Cmd_SerialRegister)
        Me.UltraGroupBox6.Controls.Add(Me.QuasavioLabel24)
        Me.UltraGroupBox6.Controls.Add(Me.Txt_SerialNewSerial)
        Me.UltraGroupBox6.Controls.Add(Me.Lbl_SerialNum)
        Me.UltraGroupBox6.Controls.Add(Me.QuasavioLabel27)
        Me.UltraGroupBox6.Controls.Add(Me.Lbl_SerialExpiry)
        Me.UltraGroupBox6.Controls.Add(Me.Lbl_SerialStatus)
        Me.UltraGroupBox6.Controls.Add(Me.QuasavioLabel25)
        Me.UltraGroupBox6.Location = New System.Drawing.Point(489, 103)
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        Me.UltraGroupBox6.Size = New System.Drawing.Size(322, 209)
        Me.UltraGroupBox6.TabIndex = 42
        Me.UltraGroupBox6.Text = "Serial Number / Registration"
        '
        'Link_PurchaseApp
        '
        Me.Link_PurchaseApp.AutoSize = True
        Me.Link_PurchaseApp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Link_PurchaseApp.Location = New System.Drawing.Point(18, 170)
        Me.Link_PurchaseApp.Name = "Link_PurchaseApp"
        Me.Link_PurchaseApp.Size = New System.Drawing.Size(229, 16)
        Me.Link_PurchaseApp.TabIndex = 41
        Me.Link_PurchaseApp.TabStop = True
        Me.Link_PurchaseApp.Text = "Click here to purchase this application"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(25, 8)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(203, 88)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'TabControl_Main
        '
        Me.TabControl_Main.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.TabControl_Main.Controls.Add(Me.Tab_Recording)
        Me.TabControl_Main.Controls.Add(Me.Tab_Fading)
        Me.TabControl_Main.Controls.Add(Me.Tab_MP3Encoding)
        Me.TabControl_Main.Controls.Add(Me.Tab_GainAdjustment)
        Me.TabControl_Main.Controls.Add(Me.UltraTabPageControl1)
        Me.TabControl_Main.Controls.Add(Me.Tab_Devices)
        Me.TabControl_Main.Controls.Add(Me.Tab_SilenceDetection)
        Me.TabControl_Main.Controls.Add(Me.Tab_AboutUs)
        Me.TabControl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Main.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_Main.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabControl_Main.Name = "TabControl_Main"
        Me.TabControl_Main.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.TabControl_Main.Size = New System.Drawing.Size(932, 394)
        Me.TabControl_Main.StyleSetName = "White"
        Me.TabControl_Main.TabIndex = 0
        UltraTab4.TabPage = Me.Tab_Devices
        UltraTab4.Text = "Devices"
        UltraTab1.TabPage = Me.Tab_Recording
        UltraTab1.Text = "Recording"
        UltraTab2.TabPage = Me.Tab_Fading
        UltraTab2.Text = "Fade In / Out"
        UltraTab3.TabPage = Me.Tab_MP3Encoding
        UltraTab3.Text = "MP3 Encoding"
        UltraTab5.TabPage = Me.Tab_GainAdjustment
        UltraTab5.Text = "Gain Presets"
        UltraTab8.TabPage = Me.UltraTabPageControl1
        UltraTab8.Text = "Media Player"
        UltraTab6.TabPage = Me.Tab_SilenceDetection
        UltraTab6.Text = "Silence Detection"
        UltraTab7.TabPage = Me.Tab_AboutUs
        UltraTab7.Text = "About Us / Register"
        Me.TabControl_Main.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab4, UltraTab1, UltraTab2, UltraTab3, UltraTab5, UltraTab8, UltraTab6, UltraTab7})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(928, 368)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Cmd_Close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 394)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(932, 33)
        Me.Panel1.TabIndex = 1
        '
        'Cmd_Close
        '
        Me.Cmd_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cmd_Close.Location = New System.Drawing.Point(814, 3)
        Me.Cmd_Close.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Close.Name = "Cmd_Close"
        Me.Cmd_Close.Size = New System.Drawing.Size(116, 27)
        Me.Cmd_Close.TabIndex = 0
        Me.Cmd_Close.Text = "Save Changes"
        '
        'QuasavioCheckEditor4
        '
        Appearance8.FontData.BoldAsString = "False"
        Me.QuasavioCheckEditor4.Appearance = Appearance8
        Me.QuasavioCheckEditor4.BackColor = System.Drawing.Color.Transparent
        Me.QuasavioCheckEditor4.BackColorInternal = System.Drawing.Color.Transparent
        Me.QuasavioCheckEditor4.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource_Settings, "ShowHelpTooltips", True))
        Me.QuasavioCheckEditor4.Location = New System.Drawing.Point(21, 331)
        Me.QuasavioCheckEditor4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioCheckEditor4.Name = "QuasavioCheckEditor4"
        Me.QuasavioCheckEditor4.Size = New System.Drawing.Size(264, 20)
        Me.QuasavioCheckEditor4.TabIndex = 29
        Me.QuasavioCheckEditor4.Text = "Show Help Tooltips"
        Me.QuasavioCheckEditor4.TooltipsAlwaysShow = False
        Me.QuasavioCheckEditor4.TooltipText = "When true, tooltips like this one will be shown throughout the browser"
        '
        'BindingSource_Settings
        '
        Me.BindingSource_Settings.DataSource = GetType(QUASAVIO.Objects.MySettings.SavedSettings)
        '
        'Cbo_IgnoreUnderXsecs
        '
        Appearance42.BackColor = System.Drawing.Color.White
        Me.Cbo_IgnoreUnderXsecs.Appearance = Appearance42
        Me.Cbo_IgnoreUnderXsecs.BackColor = System.Drawing.Color.White
        Me.Cbo_IgnoreUnderXsecs.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "IgnoreRecordingsUnderXSecs", True))
        Me.Cbo_IgnoreUnderXsecs.DisplayMember = "Display"
        Me.Cbo_IgnoreUnderXsecs.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.Cbo_IgnoreUnderXsecs.LimitToList = True
        Me.Cbo_IgnoreUnderXsecs.Location = New System.Drawing.Point(21, 91)
        Me.Cbo_IgnoreUnderXsecs.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cbo_IgnoreUnderXsecs.Name = "Cbo_IgnoreUnderXsecs"
        Me.Cbo_IgnoreUnderXsecs.Size = New System.Drawing.Size(202, 21)
        Me.Cbo_IgnoreUnderXsecs.TabIndex = 23
        Me.Cbo_IgnoreUnderXsecs.TooltipsAlwaysShow = False
        Me.Cbo_IgnoreUnderXsecs.TooltipText = "If a recording does not last X seconds then it will not be saved to disk."
        Me.Cbo_IgnoreUnderXsecs.ValueMember = "ID"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(18, 73)
        Me.Label28.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(169, 14)
        Me.Label28.TabIndex = 22
        Me.Label28.Text = "Don't save recordings under X seconds:"
        Me.Label28.TooltipsAlwaysShow = False
        Me.Label28.TooltipText = Nothing
        '
        'Cbo_RecordedItemsDelete_Action
        '
        Appearance2.BackColor = System.Drawing.Color.White
        Me.Cbo_RecordedItemsDelete_Action.Appearance = Appearance2
        Me.Cbo_RecordedItemsDelete_Action.BackColor = System.Drawing.Color.White
        Me.Cbo_RecordedItemsDelete_Action.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "RecordItemsDeleteAction", True))
        Me.Cbo_RecordedItemsDelete_Action.DisplayMember = "Display"
        Me.Cbo_RecordedItemsDelete_Action.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.Cbo_RecordedItemsDelete_Action.LimitToList = True
        Me.Cbo_RecordedItemsDelete_Action.Location = New System.Drawing.Point(321, 39)
        Me.Cbo_RecordedItemsDelete_Action.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cbo_RecordedItemsDelete_Action.Name = "Cbo_RecordedItemsDelete_Action"
        Me.Cbo_RecordedItemsDelete_Action.Size = New System.Drawing.Size(212, 21)
        Me.Cbo_RecordedItemsDelete_Action.TabIndex = 51
        Me.Cbo_RecordedItemsDelete_Action.TooltipsAlwaysShow = False
        Me.Cbo_RecordedItemsDelete_Action.TooltipText = "If a recording does not last X seconds then it will not be saved to disk."
        Me.Cbo_RecordedItemsDelete_Action.ValueMember = "ID"
        '
        'UltraCheckEditor3
        '
        Appearance152.FontData.BoldAsString = "False"
        Me.UltraCheckEditor3.Appearance = Appearance152
        Me.UltraCheckEditor3.BackColor = System.Drawing.Color.Transparent
        Me.UltraCheckEditor3.BackColorInternal = System.Drawing.Color.Transparent
        Me.UltraCheckEditor3.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource_Settings, "OverwriteFilesOnRecord", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor3.Location = New System.Drawing.Point(286, 305)
        Me.UltraCheckEditor3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraCheckEditor3.Name = "UltraCheckEditor3"
        Me.UltraCheckEditor3.Size = New System.Drawing.Size(199, 20)
        Me.UltraCheckEditor3.TabIndex = 21
        Me.UltraCheckEditor3.Text = "Overwrite files if they exist"
        Me.UltraCheckEditor3.TooltipsAlwaysShow = False
        Me.UltraCheckEditor3.TooltipText = "Files will be overwritten if the name you specify already exists.#When switched " & _
            "off filenames will be suffixed with a number if the file already exists."
        '
        'QuasavioLabel14
        '
        Me.QuasavioLabel14.AutoSize = True
        Me.QuasavioLabel14.Location = New System.Drawing.Point(301, 21)
        Me.QuasavioLabel14.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel14.Name = "QuasavioLabel14"
        Me.QuasavioLabel14.Size = New System.Drawing.Size(230, 14)
        Me.QuasavioLabel14.TabIndex = 50
        Me.QuasavioLabel14.Text = "Action to take when deleting a record item from the list:"
        Me.QuasavioLabel14.TooltipsAlwaysShow = False
        Me.QuasavioLabel14.TooltipText = Nothing
        '
        'UltraCheckEditor2
        '
        Appearance23.FontData.BoldAsString = "False"
        Me.UltraCheckEditor2.Appearance = Appearance23
        Me.UltraCheckEditor2.BackColor = System.Drawing.Color.Transparent
        Me.UltraCheckEditor2.BackColorInternal = System.Drawing.Color.Transparent
        Me.UltraCheckEditor2.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource_Settings, "CreateAlbumNameDirectory", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor2.Location = New System.Drawing.Point(21, 305)
        Me.UltraCheckEditor2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraCheckEditor2.Name = "UltraCheckEditor2"
        Me.UltraCheckEditor2.Size = New System.Drawing.Size(231, 20)
        Me.UltraCheckEditor2.TabIndex = 14
        Me.UltraCheckEditor2.Text = "Create a subdirectory by Album name"
        Me.UltraCheckEditor2.TooltipsAlwaysShow = False
        Me.UltraCheckEditor2.TooltipText = "All recordings will be saved to a sub-folder named after the recording Album you " & _
            "specify."
        '
        'Grid_OutputTypes
        '
        Appearance48.BackColor = System.Drawing.SystemColors.Window
        Appearance48.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Grid_OutputTypes.DisplayLayout.Appearance = Appearance48
        Me.Grid_OutputTypes.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.Grid_OutputTypes.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance51.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance51.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance51.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance51.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid_OutputTypes.DisplayLayout.GroupByBox.Appearance = Appearance51
        Appearance11.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid_OutputTypes.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance11
        Me.Grid_OutputTypes.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance24.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance24.BackColor2 = System.Drawing.SystemColors.Control
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance24.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid_OutputTypes.DisplayLayout.GroupByBox.PromptAppearance = Appearance24
        Me.Grid_OutputTypes.DisplayLayout.MaxColScrollRegions = 1
        Me.Grid_OutputTypes.DisplayLayout.MaxRowScrollRegions = 1
        Appearance75.BackColor = System.Drawing.SystemColors.Window
        Appearance75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Grid_OutputTypes.DisplayLayout.Override.ActiveCellAppearance = Appearance75
        Appearance31.BackColor = System.Drawing.SystemColors.Highlight
        Appearance31.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Grid_OutputTypes.DisplayLayout.Override.ActiveRowAppearance = Appearance31
        Me.Grid_OutputTypes.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.Grid_OutputTypes.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.Grid_OutputTypes.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance68.BackColor = System.Drawing.SystemColors.Window
        Me.Grid_OutputTypes.DisplayLayout.Override.CardAreaAppearance = Appearance68
        Appearance43.BorderColor = System.Drawing.Color.Silver
        Appearance43.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Grid_OutputTypes.DisplayLayout.Override.CellAppearance = Appearance43
        Me.Grid_OutputTypes.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.Grid_OutputTypes.DisplayLayout.Override.CellPadding = 0
        Appearance38.BackColor = System.Drawing.SystemColors.Control
        Appearance38.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance38.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance38.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid_OutputTypes.DisplayLayout.Override.GroupByRowAppearance = Appearance38
        Appearance53.TextHAlignAsString = "Left"
        Me.Grid_OutputTypes.DisplayLayout.Override.HeaderAppearance = Appearance53
        Me.Grid_OutputTypes.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.Grid_OutputTypes.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance33.BackColor = System.Drawing.SystemColors.Window
        Appearance33.BorderColor = System.Drawing.Color.Silver
        Me.Grid_OutputTypes.DisplayLayout.Override.RowAppearance = Appearance33
        Me.Grid_OutputTypes.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance9.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Grid_OutputTypes.DisplayLayout.Override.TemplateAddRowAppearance = Appearance9
        Me.Grid_OutputTypes.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Grid_OutputTypes.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Grid_OutputTypes.Location = New System.Drawing.Point(21, 143)
        Me.Grid_OutputTypes.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Grid_OutputTypes.Name = "Grid_OutputTypes"
        Me.Grid_OutputTypes.Size = New System.Drawing.Size(826, 155)
        Me.Grid_OutputTypes.TabIndex = 12
        Me.Grid_OutputTypes.Text = "QuasavioGrid1"
        Me.Grid_OutputTypes.TooltipsAlwaysShow = False
        Me.Grid_OutputTypes.TooltipText = Nothing
        Me.Grid_OutputTypes.UpdateMode = Infragistics.Win.UltraWinGrid.UpdateMode.OnCellChangeOrLostFocus
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 125)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 14)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Output the following recording types:"
        Me.Label2.TooltipsAlwaysShow = False
        Me.Label2.TooltipText = Nothing
        '
        'Cbo_MoreInfo_Genre
        '
        Appearance3.BackColor = System.Drawing.Color.White
        Me.Cbo_MoreInfo_Genre.Appearance = Appearance3
        Me.Cbo_MoreInfo_Genre.BackColor = System.Drawing.Color.White
        Me.Cbo_MoreInfo_Genre.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "DefaultGenreID", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Cbo_MoreInfo_Genre.DisplayMember = "Display"
        Me.Cbo_MoreInfo_Genre.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.Cbo_MoreInfo_Genre.LimitToList = True
        Me.Cbo_MoreInfo_Genre.Location = New System.Drawing.Point(21, 39)
        Me.Cbo_MoreInfo_Genre.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cbo_MoreInfo_Genre.Name = "Cbo_MoreInfo_Genre"
        Me.Cbo_MoreInfo_Genre.Size = New System.Drawing.Size(202, 21)
        Me.Cbo_MoreInfo_Genre.TabIndex = 10
        Me.Cbo_MoreInfo_Genre.TooltipsAlwaysShow = False
        Me.Cbo_MoreInfo_Genre.TooltipText = "This is the default Genre that your recordings will default too. Used for MP3 tag" & _
            "ging."
        Me.Cbo_MoreInfo_Genre.ValueMember = "ID"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 14)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Default Genre for MP3 Tags:"
        Me.Label1.TooltipsAlwaysShow = False
        Me.Label1.TooltipText = Nothing
        '
        'Chk_FadeOut_ContinueRec
        '
        Appearance4.FontData.BoldAsString = "False"
        Me.Chk_FadeOut_ContinueRec.Appearance = Appearance4
        Me.Chk_FadeOut_ContinueRec.BackColor = System.Drawing.Color.Transparent
        Me.Chk_FadeOut_ContinueRec.BackColorInternal = System.Drawing.Color.Transparent
        Me.Chk_FadeOut_ContinueRec.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource_Settings, "FadeOut_RecordForFadeOutLengthOnStop", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Chk_FadeOut_ContinueRec.Location = New System.Drawing.Point(379, 279)
        Me.Chk_FadeOut_ContinueRec.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Chk_FadeOut_ContinueRec.Name = "Chk_FadeOut_ContinueRec"
        Me.Chk_FadeOut_ContinueRec.Size = New System.Drawing.Size(272, 35)
        Me.Chk_FadeOut_ContinueRec.TabIndex = 51
        Me.Chk_FadeOut_ContinueRec.Text = "Continue Recording for the length of the fadeout when 'Stop Recording' is pressed" & _
            ""
        Me.Chk_FadeOut_ContinueRec.TooltipsAlwaysShow = True
        Me.Chk_FadeOut_ContinueRec.TooltipText = resources.GetString("Chk_FadeOut_ContinueRec.TooltipText")
        '
        'Opt_FadeOut_Custom
        '
        Me.Opt_FadeOut_Custom.BackColor = System.Drawing.Color.Transparent
        Me.Opt_FadeOut_Custom.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_FadeOut_Custom.GroupName = "Group_FadeOut"
        Me.Opt_FadeOut_Custom.Location = New System.Drawing.Point(379, 233)
        Me.Opt_FadeOut_Custom.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_FadeOut_Custom.Name = "Opt_FadeOut_Custom"
        Me.Opt_FadeOut_Custom.Size = New System.Drawing.Size(82, 20)
        Me.Opt_FadeOut_Custom.TabIndex = 46
        Me.Opt_FadeOut_Custom.Text = "Custom"
        Me.Opt_FadeOut_Custom.TooltipsAlwaysShow = True
        Me.Opt_FadeOut_Custom.TooltipText = "Allows you to design your own fade-Out effect"
        '
        'Opt_FadeIn_Custom
        '
        Me.Opt_FadeIn_Custom.BackColor = System.Drawing.Color.Transparent
        Me.Opt_FadeIn_Custom.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_FadeIn_Custom.GroupName = "Group_FadeIn"
        Me.Opt_FadeIn_Custom.Location = New System.Drawing.Point(29, 233)
        Me.Opt_FadeIn_Custom.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_FadeIn_Custom.Name = "Opt_FadeIn_Custom"
        Me.Opt_FadeIn_Custom.Size = New System.Drawing.Size(82, 20)
        Me.Opt_FadeIn_Custom.TabIndex = 45
        Me.Opt_FadeIn_Custom.Text = "Custom"
        Me.Opt_FadeIn_Custom.TooltipsAlwaysShow = True
        Me.Opt_FadeIn_Custom.TooltipText = "Allows you to design your own fade-In effect"
        '
        'UltraNumericEditor4
        '
        Appearance5.BackColor = System.Drawing.Color.White
        Me.UltraNumericEditor4.Appearance = Appearance5
        Me.UltraNumericEditor4.BackColor = System.Drawing.Color.White
        Me.UltraNumericEditor4.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "FadeOutSeconds", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraNumericEditor4.Location = New System.Drawing.Point(459, 41)
        Me.UltraNumericEditor4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraNumericEditor4.MaskInput = "nnn"
        Me.UltraNumericEditor4.MaxValue = 999
        Me.UltraNumericEditor4.MinValue = 0
        Me.UltraNumericEditor4.Name = "UltraNumericEditor4"
        Me.UltraNumericEditor4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.UltraNumericEditor4.Size = New System.Drawing.Size(28, 21)
        Me.UltraNumericEditor4.TabIndex = 44
        Me.UltraNumericEditor4.TooltipsAlwaysShow = False
        Me.UltraNumericEditor4.TooltipText = "The fade-Out effect will be applied at the end of the recording for X amount of s" & _
            "econds"
        '
        'UltraNumericEditor3
        '
        Appearance6.BackColor = System.Drawing.Color.White
        Me.UltraNumericEditor3.Appearance = Appearance6
        Me.UltraNumericEditor3.BackColor = System.Drawing.Color.White
        Me.UltraNumericEditor3.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "FadeInSeconds", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraNumericEditor3.Location = New System.Drawing.Point(100, 41)
        Me.UltraNumericEditor3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraNumericEditor3.MaskInput = "nnn"
        Me.UltraNumericEditor3.MaxValue = 999
        Me.UltraNumericEditor3.MinValue = 0
        Me.UltraNumericEditor3.Name = "UltraNumericEditor3"
        Me.UltraNumericEditor3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.UltraNumericEditor3.Size = New System.Drawing.Size(28, 21)
        Me.UltraNumericEditor3.TabIndex = 41
        Me.UltraNumericEditor3.TooltipsAlwaysShow = False
        Me.UltraNumericEditor3.TooltipText = "The fade-In effect will be applied over the recording for X amount of seconds"
        '
        'Opt_FadeOut_Smooth
        '
        Me.Opt_FadeOut_Smooth.BackColor = System.Drawing.Color.Transparent
        Me.Opt_FadeOut_Smooth.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_FadeOut_Smooth.GroupName = "Group_FadeOut"
        Me.Opt_FadeOut_Smooth.Location = New System.Drawing.Point(379, 207)
        Me.Opt_FadeOut_Smooth.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_FadeOut_Smooth.Name = "Opt_FadeOut_Smooth"
        Me.Opt_FadeOut_Smooth.Size = New System.Drawing.Size(82, 20)
        Me.Opt_FadeOut_Smooth.TabIndex = 24
        Me.Opt_FadeOut_Smooth.Text = "Smooth"
        Me.Opt_FadeOut_Smooth.TooltipsAlwaysShow = False
        Me.Opt_FadeOut_Smooth.TooltipText = Nothing
        '
        'Opt_FadeOut_Cosine
        '
        Me.Opt_FadeOut_Cosine.BackColor = System.Drawing.Color.Transparent
        Me.Opt_FadeOut_Cosine.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_FadeOut_Cosine.GroupName = "Group_FadeOut"
        Me.Opt_FadeOut_Cosine.Location = New System.Drawing.Point(379, 180)
        Me.Opt_FadeOut_Cosine.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_FadeOut_Cosine.Name = "Opt_FadeOut_Cosine"
        Me.Opt_FadeOut_Cosine.Size = New System.Drawing.Size(82, 20)
        Me.Opt_FadeOut_Cosine.TabIndex = 23
        Me.Opt_FadeOut_Cosine.Text = "Cosine"
        Me.Opt_FadeOut_Cosine.TooltipsAlwaysShow = False
        Me.Opt_FadeOut_Cosine.TooltipText = Nothing
        '
        'Opt_FadeOut_Exponential
        '
        Me.Opt_FadeOut_Exponential.BackColor = System.Drawing.Color.Transparent
        Me.Opt_FadeOut_Exponential.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_FadeOut_Exponential.GroupName = "Group_FadeOut"
        Me.Opt_FadeOut_Exponential.Location = New System.Drawing.Point(379, 153)
        Me.Opt_FadeOut_Exponential.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_FadeOut_Exponential.Name = "Opt_FadeOut_Exponential"
        Me.Opt_FadeOut_Exponential.Size = New System.Drawing.Size(82, 20)
        Me.Opt_FadeOut_Exponential.TabIndex = 22
        Me.Opt_FadeOut_Exponential.Text = "Exponential"
        Me.Opt_FadeOut_Exponential.TooltipsAlwaysShow = False
        Me.Opt_FadeOut_Exponential.TooltipText = Nothing
        '
        'Opt_FadeOut_Linear
        '
        Me.Opt_FadeOut_Linear.BackColor = System.Drawing.Color.Transparent
        Me.Opt_FadeOut_Linear.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_FadeOut_Linear.GroupName = "Group_FadeOut"
        Me.Opt_FadeOut_Linear.Location = New System.Drawing.Point(379, 127)
        Me.Opt_FadeOut_Linear.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_FadeOut_Linear.Name = "Opt_FadeOut_Linear"
        Me.Opt_FadeOut_Linear.Size = New System.Drawing.Size(82, 20)
        Me.Opt_FadeOut_Linear.TabIndex = 21
        Me.Opt_FadeOut_Linear.Text = "Linear"
        Me.Opt_FadeOut_Linear.TooltipsAlwaysShow = False
        Me.Opt_FadeOut_Linear.TooltipText = Nothing
        '
        'Opt_FadeIn_Smooth
        '
        Me.Opt_FadeIn_Smooth.BackColor = System.Drawing.Color.Transparent
        Me.Opt_FadeIn_Smooth.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_FadeIn_Smooth.GroupName = "Group_FadeIn"
        Me.Opt_FadeIn_Smooth.Location = New System.Drawing.Point(29, 207)
        Me.Opt_FadeIn_Smooth.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_FadeIn_Smooth.Name = "Opt_FadeIn_Smooth"
        Me.Opt_FadeIn_Smooth.Size = New System.Drawing.Size(82, 20)
        Me.Opt_FadeIn_Smooth.TabIndex = 19
        Me.Opt_FadeIn_Smooth.Text = "Smooth"
        Me.Opt_FadeIn_Smooth.TooltipsAlwaysShow = False
        Me.Opt_FadeIn_Smooth.TooltipText = Nothing
        '
        'Opt_FadeIn_Cosine
        '
        Me.Opt_FadeIn_Cosine.BackColor = System.Drawing.Color.Transparent
        Me.Opt_FadeIn_Cosine.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_FadeIn_Cosine.GroupName = "Group_FadeIn"
        Me.Opt_FadeIn_Cosine.Location = New System.Drawing.Point(29, 180)
        Me.Opt_FadeIn_Cosine.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_FadeIn_Cosine.Name = "Opt_FadeIn_Cosine"
        Me.Opt_FadeIn_Cosine.Size = New System.Drawing.Size(82, 20)
        Me.Opt_FadeIn_Cosine.TabIndex = 18
        Me.Opt_FadeIn_Cosine.Text = "Cosine"
        Me.Opt_FadeIn_Cosine.TooltipsAlwaysShow = False
        Me.Opt_FadeIn_Cosine.TooltipText = Nothing
        '
        'Opt_FadeIn_Exponential
        '
        Me.Opt_FadeIn_Exponential.BackColor = System.Drawing.Color.Transparent
        Me.Opt_FadeIn_Exponential.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_FadeIn_Exponential.GroupName = "Group_FadeIn"
        Me.Opt_FadeIn_Exponential.Location = New System.Drawing.Point(29, 153)
        Me.Opt_FadeIn_Exponential.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_FadeIn_Exponential.Name = "Opt_FadeIn_Exponential"
        Me.Opt_FadeIn_Exponential.Size = New System.Drawing.Size(82, 20)
        Me.Opt_FadeIn_Exponential.TabIndex = 17
        Me.Opt_FadeIn_Exponential.Text = "Exponential"
        Me.Opt_FadeIn_Exponential.TooltipsAlwaysShow = False
        Me.Opt_FadeIn_Exponential.TooltipText = Nothing
        '
        'Opt_FadeIn_Linear
        '
        Me.Opt_FadeIn_Linear.BackColor = System.Drawing.Color.Transparent
        Me.Opt_FadeIn_Linear.BackColorInternal = System.Drawing.Color.Transparent
        Me.Opt_FadeIn_Linear.GroupName = "Group_FadeIn"
        Me.Opt_FadeIn_Linear.Location = New System.Drawing.Point(29, 127)
        Me.Opt_FadeIn_Linear.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Opt_FadeIn_Linear.Name = "Opt_FadeIn_Linear"
        Me.Opt_FadeIn_Linear.Size = New System.Drawing.Size(82, 20)
        Me.Opt_FadeIn_Linear.TabIndex = 16
        Me.Opt_FadeIn_Linear.Text = "Linear"
        Me.Opt_FadeIn_Linear.TooltipsAlwaysShow = False
        Me.Opt_FadeIn_Linear.TooltipText = Nothing
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(377, 96)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 14)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Type of Fade-Out curve to apply:"
        Me.Label4.TooltipsAlwaysShow = False
        Me.Label4.TooltipText = Nothing
        '
        'UltraCheckEditor1
        '
        Me.UltraCheckEditor1.BackColor = System.Drawing.Color.Transparent
        Me.UltraCheckEditor1.BackColorInternal = System.Drawing.Color.Transparent
    End Sub

End Class
