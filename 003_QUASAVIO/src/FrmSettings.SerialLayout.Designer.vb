Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeSerialLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettings))
        Me.Lbl_SerialNum.Location = New System.Drawing.Point(106, 48)
        Me.Lbl_SerialNum.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_SerialNum.Name = "Lbl_SerialNum"
        Me.Lbl_SerialNum.Size = New System.Drawing.Size(35, 14)
        Me.Lbl_SerialNum.TabIndex = 33
        Me.Lbl_SerialNum.Text = "XXXXX"
        Me.Lbl_SerialNum.TooltipsAlwaysShow = False
        Me.Lbl_SerialNum.TooltipText = Nothing
        Me.QuasavioLabel27.AutoSize = True
        Me.QuasavioLabel27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel27.Location = New System.Drawing.Point(21, 121)
        Me.QuasavioLabel27.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel27.Name = "QuasavioLabel27"
        Me.QuasavioLabel27.Size = New System.Drawing.Size(96, 14)
        Me.QuasavioLabel27.TabIndex = 37
        Me.QuasavioLabel27.Text = "Use a new serial:"
        Me.QuasavioLabel27.TooltipsAlwaysShow = False
        Me.QuasavioLabel27.TooltipText = Nothing
        Me.Lbl_SerialExpiry.AutoSize = True
        Me.Lbl_SerialExpiry.Location = New System.Drawing.Point(106, 68)
        Me.Lbl_SerialExpiry.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_SerialExpiry.Name = "Lbl_SerialExpiry"
        Me.Lbl_SerialExpiry.Size = New System.Drawing.Size(51, 14)
        Me.Lbl_SerialExpiry.TabIndex = 34
        Me.Lbl_SerialExpiry.Text = "25/12/2011"
        Me.Lbl_SerialExpiry.TooltipsAlwaysShow = False
        Me.Lbl_SerialExpiry.TooltipText = Nothing
        Me.Lbl_SerialStatus.AutoSize = True
        Me.Lbl_SerialStatus.Location = New System.Drawing.Point(106, 87)
        Me.Lbl_SerialStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_SerialStatus.Name = "Lbl_SerialStatus"
        Me.Lbl_SerialStatus.Size = New System.Drawing.Size(45, 14)
        Me.Lbl_SerialStatus.TabIndex = 36
        Me.Lbl_SerialStatus.Text = "EXPIRED"
        Me.Lbl_SerialStatus.TooltipsAlwaysShow = False
        Me.Lbl_SerialStatus.TooltipText = Nothing
        Me.QuasavioLabel25.AutoSize = True
        Me.QuasavioLabel25.Location = New System.Drawing.Point(21, 87)
        Me.QuasavioLabel25.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel25.Name = "QuasavioLabel25"
        Me.QuasavioLabel25.Size = New System.Drawing.Size(33, 14)
        Me.QuasavioLabel25.TabIndex = 35
        Me.QuasavioLabel25.Text = "Status:"
        Me.QuasavioLabel25.TooltipsAlwaysShow = False
        Me.QuasavioLabel25.TooltipText = Nothing
        Me.QuasavioLabel17.AutoSize = True
        Me.QuasavioLabel17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuasavioLabel17.Location = New System.Drawing.Point(16, 167)
        Me.QuasavioLabel17.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel17.Name = "QuasavioLabel17"
        Me.QuasavioLabel17.Size = New System.Drawing.Size(68, 14)
        Me.QuasavioLabel17.TabIndex = 30
        Me.QuasavioLabel17.Text = "Contact Us:"
        Me.QuasavioLabel17.TooltipsAlwaysShow = False
        Me.QuasavioLabel17.TooltipText = Nothing
        Me.QuasavioLabel18.AutoSize = True
        Me.QuasavioLabel18.Location = New System.Drawing.Point(16, 183)
        Me.QuasavioLabel18.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel18.Name = "QuasavioLabel18"
        Me.QuasavioLabel18.Size = New System.Drawing.Size(82, 14)
        Me.QuasavioLabel18.TabIndex = 31
        Me.QuasavioLabel18.Text = "software@vendor.example"
        Me.QuasavioLabel18.TooltipsAlwaysShow = False
        Me.QuasavioLabel18.TooltipText = Nothing
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cmd_Close
        Me.ClientSize = New System.Drawing.Size(932, 427)
        Me.Controls.Add(Me.TabControl_Main)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Your Settings"
        Me.Tab_Devices.ResumeLayout(False)
        Me.Tab_Devices.PerformLayout()
        Me.Tab_Recording.ResumeLayout(False)
        Me.Tab_Recording.PerformLayout()
        CType(Me.Pic_Delete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Fading.ResumeLayout(False)
        Me.Tab_Fading.PerformLayout()
        Me.Panel_FadeOut.ResumeLayout(False)
        CType(Me.Pic_FadeOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_FadeIn.ResumeLayout(False)
        CType(Me.Pic_FadeIn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_MP3Encoding.ResumeLayout(False)
        Me.Tab_MP3Encoding.PerformLayout()
        Me.Tab_GainAdjustment.ResumeLayout(False)
        Me.Tab_GainAdjustment.PerformLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.Track_Preset5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        CType(Me.Track_Preset4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        CType(Me.Track_Preset3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_Preset_Caption_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.Track_Preset2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_Preset_Caption_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.Track_Preset1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_Preset_Caption_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_SilenceDetection.ResumeLayout(False)
        Me.Tab_SilenceDetection.PerformLayout()
        Me.Tab_AboutUs.ResumeLayout(False)
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        Me.UltraGroupBox7.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        Me.UltraGroupBox6.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl_Main.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.BindingSource_Settings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbo_IgnoreUnderXsecs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbo_RecordedItemsDelete_Action, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_OutputTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbo_MoreInfo_Genre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraNumericEditor4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraNumericEditor3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbo_Mp3Encoding_CBR_ABR_Bits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbo_Mp3Encoding_VBR_Bits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuasavioNumericTextbox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuasavioNumericTextbox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraNumericEditor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraNumericEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbo_PlaybackDevice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbo_Devices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbo_DeviceChannels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbo_DeviceFormats, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuasavioNumericTextbox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuasavioNumericTextbox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuasavioNumericTextbox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuasavioNumericTextbox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_SerialNewSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
