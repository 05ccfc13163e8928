Module ModMain

    ''' <summary>The date of the licence agreement in Settings\EULA.txt; a newer one is shown again.</summary>
    Private ReadOnly m_dEULAModifiedDate As Date = #12/15/2026#

    Friend Delegate Sub del_UpdateLoadProgress(ByVal Message As String, ByVal Stage As eUpdateLoadStage)
    Friend Enum eUpdateLoadStage
        Loading
        Completed
        [Error]
    End Enum

    'Ids of the curve designers used to fade recordings and edited sounds (0 = not created)
    Friend m_iFadeScaleDesigner_FadeIn_Recording_Id As Integer = 0
    Friend m_iFadeScaleDesigner_FadeOut_Recording_Id As Integer = 0
    Friend m_iFadeScaleDesigner_FadeIn_Editing_Id As Integer = 0
    Friend m_iFadeScaleDesigner_FadeOut_Editing_Id As Integer = 0

    'The sound card's devices, channels and formats, shared by the main window and the settings
    Friend m_oDevices As Objects.ComboCollection.ComboItemColl
    Friend m_oPlaybackDevices As Objects.ComboCollection.ComboItemColl
    Friend m_oChannels As Objects.ComboCollection.ComboItemColl
    Friend m_oFormats As Objects.ComboCollection.ComboItemColl

    ''' <summary>The version the launcher installed just before this start (/NewVer).</summary>
    Friend m_sNewVersion As String = String.Empty
    Private m_sCurrentVersion As String = String.Empty

    Public Sub Main()
        ClearLogFile()
        LogToFile("QUASAVIO Started")

        MySettings = Objects.Miscellaneous.XMLToClassConfig.LoadClass(GetType(Objects.MySettings.SavedSettings))
        If MySettings.EULAModifiedDate <> m_dEULAModifiedDate Then
            Dim oFrmEULA As New FrmEULA(IO.File.ReadAllText(ApplicationDirectory(eAppPathType.SettingsFolder) & "EULA.txt"))
            If oFrmEULA.ShowDialog() <> DialogResult.OK Then
                LogToFile("EULA refused")
                Exit Sub
            End If
            MySettings.EULAModifiedDate = m_dEULAModifiedDate
            MySettings.Update()
        End If

        Dim aArgs As New List(Of String)(My.Application.CommandLineArgs)
        Dim iNewVer As Integer = aArgs.IndexOf("/NewVer")
        If iNewVer >= 0 AndAlso iNewVer < aArgs.Count - 1 Then m_sNewVersion = aArgs(iNewVer + 1)

        Dim oFrmMain As New FrmMain
        MDIForm = oFrmMain
        ' BeginInit reports its progress through Invoke on this form, so its window must exist.
        Dim hFrmMain As IntPtr = oFrmMain.Handle
        Try
            oFrmMain.BeginInit(AddressOf UpdateLoadProgress)
        Catch ex As Exception
            RaiseQuickError(ex)
            UpdateLoadProgress("ERROR: " & ex.Message, eUpdateLoadStage.Error)
            Exit Sub
        End Try
        Application.Run(oFrmMain)
    End Sub

    Private Sub UpdateLoadProgress(ByVal Message As String, ByVal Stage As eUpdateLoadStage)
        LogToFile(Message)
        If Stage = eUpdateLoadStage.Error Then MsgBox(Message, MsgBoxStyle.Critical, "QUASAVIO")
    End Sub

    ''' <summary>The installed version, from Settings\version.htf as the launcher keeps it.</summary>
    Friend ReadOnly Property CurrentVersion() As String
        Get
            If m_sCurrentVersion = String.Empty Then
                Dim oXMLDoc As New Xml.XmlDocument
                oXMLDoc.Load(ApplicationDirectory(eAppPathType.SettingsFolder) & "version.htf")
                m_sCurrentVersion = GetXMLNodeByPath(oXMLDoc.ChildNodes, "Version/VersionInfo").InnerText
            End If
            Return m_sCurrentVersion
        End Get
    End Property

End Module
