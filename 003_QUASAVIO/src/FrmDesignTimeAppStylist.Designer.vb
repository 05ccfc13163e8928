<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDesignTimeAppStylist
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
        Me.components = New System.ComponentModel.Container
        Me.AppStylistRuntime1 = New Infragistics.Win.AppStyling.Runtime.AppStylistRuntime(Me.components)
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton
        Me.SuspendLayout()
        '
        'UltraButton1
        '
        Me.UltraButton1.Location = New System.Drawing.Point(12, 12)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(75, 23)
        Me.UltraButton1.TabIndex = 0
        Me.UltraButton1.Text = "TEST"
        '
        'FrmDesignTimeAppStylist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(207, 76)
        Me.Controls.Add(Me.UltraButton1)
        Me.Name = "FrmDesignTimeAppStylist"
        Me.Text = "FrmDesignTimeAppStylist"
        Me.ResumeLayout(False)
        Me.AppStylistRuntime1.ShowRuntimeApplicationStylingEditor(Me, "test")

    End Sub
    Friend WithEvents AppStylistRuntime1 As Infragistics.Win.AppStyling.Runtime.AppStylistRuntime
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
End Class
