Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmColumnOptions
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Txt_Description = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label1 = New System.Windows.Forms.Label
        Me.PropertyGrid = New System.Windows.Forms.PropertyGrid
        Me.Label2 = New System.Windows.Forms.Label
        Me.Txt_Format = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        CType(Me.Txt_Description, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_Format, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Txt_Description
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Me.Txt_Description.Appearance = Appearance1
        Me.Txt_Description.BackColor = System.Drawing.Color.White
        Me.Txt_Description.Location = New System.Drawing.Point(81, 7)
        Me.Txt_Description.Name = "Txt_Description"
        Me.Txt_Description.Size = New System.Drawing.Size(239, 21)
        Me.Txt_Description.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Description:"
        '
        'PropertyGrid
        '
        Me.PropertyGrid.Location = New System.Drawing.Point(4, 62)
        Me.PropertyGrid.Name = "PropertyGrid"
        Me.PropertyGrid.Size = New System.Drawing.Size(383, 392)
        Me.PropertyGrid.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Format:"
        '
        'Txt_Format
        '
        Appearance2.BackColor = System.Drawing.Color.White
        Me.Txt_Format.Appearance = Appearance2
        Me.Txt_Format.BackColor = System.Drawing.Color.White
        Me.Txt_Format.Location = New System.Drawing.Point(81, 34)
        Me.Txt_Format.Name = "Txt_Format"
        Me.Txt_Format.Size = New System.Drawing.Size(105, 21)
        Me.Txt_Format.TabIndex = 1
        '
        'FrmColumnOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(391, 458)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txt_Format)
        Me.Controls.Add(Me.PropertyGrid)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Txt_Description)
        Me.Name = "FrmColumnOptions"
        Me.Text = "FrmColumnOptions"
        CType(Me.Txt_Description, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_Format, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Txt_Description As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PropertyGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Format As Infragistics.Win.UltraWinEditors.UltraTextEditor
End Class
End Namespace
