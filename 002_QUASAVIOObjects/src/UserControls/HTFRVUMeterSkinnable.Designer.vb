Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HTFRVUMeterSkinnable
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Pic_SilenceDetection = New System.Windows.Forms.PictureBox()
        CType(Me.Pic_SilenceDetection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pic_SilenceDetection
        '
        Me.Pic_SilenceDetection.BackColor = System.Drawing.Color.Transparent
        Me.Pic_SilenceDetection.Location = New System.Drawing.Point(21, 19)
        Me.Pic_SilenceDetection.Name = "Pic_SilenceDetection"
        Me.Pic_SilenceDetection.Size = New System.Drawing.Size(16, 18)
        Me.Pic_SilenceDetection.TabIndex = 0
        Me.Pic_SilenceDetection.TabStop = False
        Me.Pic_SilenceDetection.Visible = False
        '
        'HTFRVUMeterSkinnable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Pic_SilenceDetection)
        Me.Name = "HTFRVUMeterSkinnable"
        Me.Size = New System.Drawing.Size(351, 390)
        CType(Me.Pic_SilenceDetection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pic_SilenceDetection As System.Windows.Forms.PictureBox

End Class
End Namespace
