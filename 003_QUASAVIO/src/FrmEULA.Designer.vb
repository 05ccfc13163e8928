<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEULA
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEULA))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Txt_EULA = New QUASAVIO.Objects.UserControls.QUASAVIOTextbox
        Me.Cmd_Cancel = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Accept = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Txt_EULA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Cmd_Cancel)
        Me.Panel1.Controls.Add(Me.Cmd_Accept)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 300)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(354, 32)
        Me.Panel1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Txt_EULA)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(354, 300)
        Me.Panel2.TabIndex = 3
        '
        'Txt_EULA
        '
        Me.Txt_EULA.AlwaysInEditMode = True
        Appearance18.BackColor = System.Drawing.Color.White
        Me.Txt_EULA.Appearance = Appearance18
        Me.Txt_EULA.BackColor = System.Drawing.Color.White
        Me.Txt_EULA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txt_EULA.Location = New System.Drawing.Point(5, 5)
        Me.Txt_EULA.Multiline = True
        Me.Txt_EULA.Name = "Txt_EULA"
        Me.Txt_EULA.ReadOnly = True
        Me.Txt_EULA.Scrollbars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt_EULA.SelectAllOnFocus = False
        Me.Txt_EULA.Size = New System.Drawing.Size(344, 290)
        Me.Txt_EULA.TabIndex = 1
        Me.Txt_EULA.Text = "EULA"
        '
        'Cmd_Cancel
        '
        Me.Cmd_Cancel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Cmd_Cancel.IsSelected = False
        Me.Cmd_Cancel.Location = New System.Drawing.Point(180, 2)
        Me.Cmd_Cancel.Name = "Cmd_Cancel"
        Me.Cmd_Cancel.SelectedBackgroundImage = Nothing
        Me.Cmd_Cancel.SelectedImage = Nothing
        Me.Cmd_Cancel.ShowFocusRect = False
        Me.Cmd_Cancel.Size = New System.Drawing.Size(87, 28)
        Me.Cmd_Cancel.TabIndex = 1
        Me.Cmd_Cancel.Text = "Cancel"
        Me.Cmd_Cancel.TooltipsAlwaysShow = False
        Me.Cmd_Cancel.TooltipText = Nothing
        '
        'Cmd_Accept
        '
        Me.Cmd_Accept.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Cmd_Accept.Enabled = False
        Me.Cmd_Accept.IsSelected = False
        Me.Cmd_Accept.Location = New System.Drawing.Point(87, 2)
        Me.Cmd_Accept.Name = "Cmd_Accept"
        Me.Cmd_Accept.SelectedBackgroundImage = Nothing
        Me.Cmd_Accept.SelectedImage = Nothing
        Me.Cmd_Accept.ShowFocusRect = False
        Me.Cmd_Accept.Size = New System.Drawing.Size(87, 28)
        Me.Cmd_Accept.StyleSetName = "Green"
        Me.Cmd_Accept.TabIndex = 0
        Me.Cmd_Accept.Text = "I Agree"
        Me.Cmd_Accept.TooltipsAlwaysShow = False
        Me.Cmd_Accept.TooltipText = Nothing
        '
        'FrmEULA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 332)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(370, 370)
        Me.Name = "FrmEULA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please accept the EULA agreement"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Txt_EULA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Txt_EULA As QUASAVIO.Objects.UserControls.QUASAVIOTextbox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Cmd_Cancel As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_Accept As QUASAVIO.Objects.UserControls.QUASAVIOButton
End Class
