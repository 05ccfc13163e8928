' Keeps a dialog open while the main program runs and closes it once no process of that program
' remains. Load starts a background thread that polls GetMainAppProcesses once a second until the
' list is empty or the form is disposed. The thread then hands the result to the UI thread through
' Invoke, where the callback closes the form and sets OK only on success. IsProcessRunning lets
' callers check before showing the form.
Option Explicit On
Option Strict On
Option Compare Binary

Public Class FrmAppRunning

    Private Sub FrmAppRunning_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WaitForProcessToClose()
    End Sub
    Private Sub WaitForProcessToClose()
        Dim processThread As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf WaitForProcessToClose_Threaded))
        With processThread
            ' A background thread cannot keep the application alive after the form closes.
            .IsBackground = True
            .Priority = System.Threading.ThreadPriority.BelowNormal
            .Name = "WaitForProcessToClose_Threaded"
            .Start()
        End With
    End Sub
    Private Delegate Sub del_WaitForProcessToClose_Callback(ByVal Success As Boolean)
    Private Sub WaitForProcessToClose_Threaded()
        Dim success As Boolean = False
        Try
            Dim aProcessList() As System.Diagnostics.Process
            aProcessList = GetMainAppProcesses()
            ' The IsDisposed check ends polling if the form was closed some other way.
            Do While aProcessList.Length <> 0 AndAlso Me.IsDisposed = False
                Threading.Thread.Sleep(1000)
                aProcessList = GetMainAppProcesses()
            Loop
            ' After an exception, success stays False, so the form closes without OK.
            success = aProcessList.Length = 0
        Catch ex As Exception
        Finally
            'free up the form here
            Dim oCallback As New del_WaitForProcessToClose_Callback(AddressOf WaitForProcessToClose_Callback)
            If Not Me.IsDisposed Then
                ' The form must be closed on its own thread, hence Invoke rather than a direct
                ' call.
                Me.Invoke(oCallback, success)
            End If
        End Try
    End Sub
    Private Sub WaitForProcessToClose_Callback(ByVal Success As Boolean)
        If Success Then Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Friend Shared Function IsProcessRunning() As Boolean
        Return GetMainAppProcesses().Length > 0
    End Function

    ' The main program's processes by name, as Windows lists them; under Mono the process is
    ' mono's, and its command line names the main program's exe.
    Private Shared Function GetMainAppProcesses() As System.Diagnostics.Process()
        Dim aProcessList() As System.Diagnostics.Process
        aProcessList = System.Diagnostics.Process.GetProcessesByName("MP3StudioV3")
        If aProcessList.Length <> 0 Then Return aProcessList
        Dim oMonoList As New List(Of System.Diagnostics.Process)
        For Each oProcess As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
            ' Arguments in /proc cmdline are NUL-separated, so Split yields each argument alone.
            Dim sCmdLineFile As String = "/proc/" & oProcess.Id & "/cmdline"
            Try
                If System.IO.File.Exists(sCmdLineFile) AndAlso Array.Exists(System.IO.File.ReadAllText(sCmdLineFile).Split(ChrW(0)), AddressOf IsMainAppPath) Then
                    oMonoList.Add(oProcess)
                End If
            Catch ex As System.IO.IOException
                ' The process has ended meanwhile.
            End Try
        Next
        Return oMonoList.ToArray
    End Function
    Private Shared Function IsMainAppPath(ByVal sArgument As String) As Boolean
        ' The comparison ignores case, so "/opt/mp3studiov3.EXE" matches too.
        Return String.Compare(System.IO.Path.GetFileName(sArgument), "MP3StudioV3.exe", True) = 0
    End Function

End Class
