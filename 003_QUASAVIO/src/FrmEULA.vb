''' <summary>
''' Shows license text passed to the constructor and reports whether it was accepted. Accept sets
''' DialogResult to OK before closing, while Cancel only closes, so a caller using ShowDialog can
''' treat OK as acceptance.
''' </summary>
Public Class FrmEULA
#Region "VARIABLES"
    Private m_sEULA As String = String.Empty
#End Region
#Region "GETS AND SETS"

#End Region
    Sub New(ByVal EULA As String)

        InitializeComponent()

        ' The text is kept here because the text box is filled only when the form loads.
        m_sEULA = EULA

    End Sub
#Region "FORM FRM EVENTS"

    Private Sub FrmEULA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            Txt_EULA.Text = m_sEULA
            Cmd_Accept.Enabled = True

        Catch ex As System.Exception
            Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

#End Region
#Region "COMMAND BUTTON EVENTS"

    Private Sub Cmd_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Cancel.Click
        Me.Close()
    End Sub

    Private Sub Cmd_Accept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Accept.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

End Class
