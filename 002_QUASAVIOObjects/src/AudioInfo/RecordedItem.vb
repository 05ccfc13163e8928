' Models one recorded audio item: its tag details, its file on disk and a temporary or live state,
' and derives a file name and MP3 encoder tag options from those details. Instances come only from
' the shared GetNewRecordedItem factory, which starts each item as temporary with the current time
' and the default genre from settings. Editing Title, Artist or Mix marks the object dirty and
' raises change notices for SaveAsFilename. RenameIsNeeded, RenameFile and
' IsPathDifferentToFilename all compare against SaveAsFilename, and RenameFile moves the file by
' copying it and then deleting the old one. MakeLive and MakeTemporary switch the IsTemporary
' flag, and MakeLive can also set the path.
Namespace AudioInfo
<Serializable()> Public Class RecordedItem
    Inherits QUASAVIO.Objects.Core.BusinessBase

    Private m_sTitle, m_sArtist, m_sAlbum As String
    Private m_iGenreID As Integer
    Private m_sGenre As String
    Private m_sLabel As String
    Private m_sMix As String
    Private m_dtTimeRecorded As Date
    Private m_sPath As String
    ''' <summary>
    ''' Length, file size and track number are kept as display strings, not numbers; the getters
    ''' below fill empty values with "-".
    ''' </summary>
    Private m_sLength As String
    Private m_sFileSize As String
    Private m_sTrackNumber As String
    Private m_bIsTemporary As Boolean = False 'If false then file is written to disk, if True then the item is not saved to disk

    Private m_sRecordingLevelGain As String
    Private m_iClipCount As Integer
    Private m_bIsDeletedOnDisk As Boolean = False 'Only set when an item is deleted permanently using thh recent items list

    ''' <summary>
    ''' The constructor is private, so callers create instances through GetNewRecordedItem, which
    ''' sets the path, time, temporary flag and genre.
    ''' </summary>
    Private Sub New()
        Me.AllowIEditableObjectSnapshot = False
    End Sub

    ''' <summary>
    ''' ClipCount and RecordingLevelGain store their value without marking the object dirty or
    ''' raising a change notice.
    ''' </summary>
    Public Property ClipCount() As Integer
        Get
            Return Me.m_iClipCount
        End Get
        Set(ByVal Value As Integer)
            Me.m_iClipCount = Value
        End Set
    End Property

    Public Property RecordingLevelGain() As String
        Get
            Return Me.m_sRecordingLevelGain
        End Get
        Set(ByVal Value As String)
            Me.m_sRecordingLevelGain = Value
        End Set
    End Property


    <Xml.Serialization.XmlIgnore()> Public Property IsDeletedOnDisk() As Boolean
        Get
            Return Me.m_bIsDeletedOnDisk
        End Get
        Set(ByVal Value As Boolean)
            Me.m_bIsDeletedOnDisk = Value
        End Set
    End Property

    ''' <summary>
    ''' Takes the text after the last dot and upper-cases it, e.g. "C:\rec\song.mp3" has length 15
    ''' and its last dot at position 12, so Right takes 3 characters and returns "MP3". With no dot,
    ''' InStrRev gives 0 and the whole path comes back upper-cased.
    ''' </summary>
    Public ReadOnly Property Extention() As String
        Get
            Return UCase$(Right$(Me.Path, Len(Me.Path) - InStrRev(Me.Path, ".")))
        End Get
    End Property

    ''' <summary>
    ''' All dots are removed before the case-insensitive match, so ".mp3", "mp3" and "MP3" all
    ''' return True. Any extension not in the list, and any caught error, falls through to False.
    ''' </summary>
    Public Shared Function IsAudio(ByVal extention As String) As Boolean
        Dim sExt As String
        Try
            'Possible file extensions
            'mp1, mp2, mp3, mp4, .aiff, .aac, .m4a, .ac3, .flac, .WavPack, .ALAC, wav, ogg, wma, asf, wmv, .w64, .au, .paf, .svx, .nist, .voc, .ircam, .pvf, .caf
            sExt = Replace(extention, ".", "")
            Select Case (UCase$(sExt))
                Case "MP1" : Return True
                Case "MP2" : Return True
                Case "MP3" : Return True
                Case "MP4" : Return True
                Case "AIFF" : Return True
                Case "AAC" : Return True
                Case "M4A" : Return True
                Case "AC3" : Return True
                Case "FLAC" : Return True
                Case "WAVPACK" : Return True
                Case "ALAC" : Return True
                Case "WAV" : Return True
                Case "OGG" : Return True
                Case "WMA" : Return True
                Case "ASF" : Return True
                Case "WMV" : Return True
                Case "W64" : Return True
                Case "AU" : Return True
                Case "PAF" : Return True
                Case "SVX" : Return True
                Case "NIST" : Return True
                Case "VOC" : Return True
                Case "IRCAM" : Return True
                Case "PVF" : Return True
                Case "CAF" : Return True
            End Select
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try

        Return False
    End Function

    Public Property Label() As String
        Get
            Return Me.m_sLabel
        End Get
        Set(ByVal Value As String)
            Me.m_sLabel = Value
        End Set
    End Property

    Public Property TrackNumber() As String
        Get
            Return Me.m_sTrackNumber
        End Get
        Set(ByVal Value As String)
            Me.m_sTrackNumber = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public ReadOnly Property IsTemporary() As Boolean
        Get
            Return Me.m_bIsTemporary
        End Get
    End Property

    ''' <summary>
    ''' VB string equality treats Nothing like String.Empty, so unset fields count as empty here.
    ''' Examples: Artist "A", Title "T" gives "A - T"; Artist "A", Mix "M" with no title gives "A
    ''' (M)", because the dash is only added when artist and title are both present. A numeric
    ''' TrackNumber "3" turns "A - T" into "3. A - T". Illegal file name characters are stripped
    ''' last.
    ''' </summary>
    Public ReadOnly Property SaveAsFilename() As String
        Get
            Dim sFileName As String = String.Empty
            Dim sArtist As String = CType(IIf(Me.Artist = String.Empty, String.Empty, Me.Artist), String)
            Dim sTitle As String = CType(IIf(Me.Title = String.Empty, String.Empty, Me.Title), String)
            Dim sMix As String = CType(IIf(Me.Mix = String.Empty, String.Empty, Me.Mix), String)
            If Me.Artist <> String.Empty AndAlso Me.Title = String.Empty AndAlso Me.Mix = String.Empty Then
                sFileName = sArtist
            ElseIf Me.Artist = String.Empty AndAlso Me.Title = String.Empty AndAlso Me.Mix = String.Empty Then
                ' When all three fields are empty, the name comes from the recorded time in
                ' 12-hour form ("hh") with spaces instead of colons.
                sFileName = "New Recording - " & Format$(Me.Recorded, "dd MMM yyyy hh mm ss")
            Else
                sFileName = sArtist
                Dim iAddDash As Integer = CInt(IIf(sFileName = String.Empty OrElse sTitle = String.Empty, 0, 1))
                sFileName = sFileName & CStr(IIf(iAddDash > 0, " - ", String.Empty))
                sFileName = sFileName & sTitle
                sFileName = sFileName & CStr(IIf(sMix = String.Empty, String.Empty, " (" & sMix & ")"))
            End If

            If Me.TrackNumber <> String.Empty AndAlso IsNumeric(Me.TrackNumber) Then
                sFileName = Me.TrackNumber & ". " & sFileName
            End If

            Return QUASAVIO.Objects.SharedElements.Methods.StripIllegalFilenameChars(sFileName)
        End Get
    End Property

    Public Property Path() As String
        Get
            Return Me.m_sPath
        End Get
        Set(ByVal Value As String)
            Me.m_sPath = Value
            ' Path raises a change notice but does not mark the object dirty, unlike the tag
            ' properties.
            Me.NotifyPropertyChanged("Path")
        End Set
    End Property

    Public ReadOnly Property Folder() As String
        Get
            ' FileInfo takes the folder from the stored path text alone, so the file does not have
            ' to exist.
            Return New IO.FileInfo(Me.m_sPath).DirectoryName
        End Get
    End Property

    Public Property FileSize() As String
        Get
            ' An empty stored size gives "-" in both the temporary and the live case, so
            ' IsTemporary does not change the result here.
            If Me.IsTemporary AndAlso Me.m_sFileSize = String.Empty Then
                Return "-"
            ElseIf Me.m_sFileSize <> String.Empty Then
                Return Me.m_sFileSize
            Else
                Return "-"
            End If
        End Get
        Set(ByVal Value As String)
            ' Setting the same value again raises no notice.
            If Me.m_sFileSize = Value Then Exit Property
            Me.m_sFileSize = Value
            Me.NotifyPropertyChanged("FileSize")
        End Set
    End Property

    Public Property Mix() As String
        Get
            Return Me.m_sMix
        End Get
        Set(ByVal Value As String)
            If Me.m_sMix <> Value Then
                Me.m_sMix = Value
                Me.MarkDirty()
                ' SaveAsFilename is built from Mix, so listeners are told it changed too; Title
                ' and Artist below do the same, while Album, Genre and GenreID do not feed the
                ' name and skip that notice.
                Me.NotifyPropertyChanged("SaveAsFilename")
                Me.NotifyPropertyChanged("Mix")
            End If
        End Set
    End Property

    Public Property Length() As String
        Get
            Dim s As String = Me.m_sLength
            If s = String.Empty Then s = "-"
            Return s
        End Get
        Set(ByVal Value As String)
            If Me.m_sLength <> Value Then
                Me.m_sLength = Value
                Me.NotifyPropertyChanged("Length")
            End If
        End Set
    End Property

    Public Property Title() As String
        Get
            Return Me.m_sTitle
        End Get
        Set(ByVal Value As String)
            If Me.m_sTitle <> Value Then
                Me.m_sTitle = Value
                Me.MarkDirty()
                Me.NotifyPropertyChanged("SaveAsFilename")
                Me.NotifyPropertyChanged("Title")
                Me.NotifyPropertyChanged("TitleFormatted")
            End If
        End Set
    End Property

    Public Property Artist() As String
        Get
            Return Me.m_sArtist
        End Get
        Set(ByVal Value As String)
            If Me.m_sArtist <> Value Then
                Me.m_sArtist = Value
                Me.MarkDirty()
                Me.NotifyPropertyChanged("SaveAsFilename")
                Me.NotifyPropertyChanged("Artist")
                Me.NotifyPropertyChanged("ArtistFormatted")
            End If
        End Set
    End Property

    Public Property Album() As String
        Get
            Return Me.m_sAlbum
        End Get
        Set(ByVal Value As String)
            If Me.m_sAlbum <> Value Then
                Me.m_sAlbum = Value
                Me.MarkDirty()
                Me.NotifyPropertyChanged("Album")
            End If
        End Set
    End Property

    Public Property Genre() As String
        Get
            Return Me.m_sGenre
        End Get
        Set(ByVal Value As String)
            If Me.m_sGenre <> Value Then
                Me.m_sGenre = Value
                Me.MarkDirty()
                Me.NotifyPropertyChanged("Genre")
            End If
        End Set
    End Property

    Public Property GenreID() As Integer
        Get
            Return Me.m_iGenreID
        End Get
        Set(ByVal Value As Integer)
            If Me.m_iGenreID <> Value Then
                Me.m_iGenreID = Value
                Me.MarkDirty()
                Me.NotifyPropertyChanged("GenreID")
            End If
        End Set
    End Property

    Public Property Recorded() As Date
        Get
            Return Me.m_dtTimeRecorded
        End Get
        Set(ByVal Value As Date)
            If Me.m_dtTimeRecorded <> Value Then
                Me.m_dtTimeRecorded = Value
                Me.NotifyPropertyChanged("Recorded")
            End If
        End Set
    End Property
    Public ReadOnly Property RecordedFormatted() As String
        Get
            Return Format$(Me.Recorded, "ddd dd MMM yyyy")
        End Get
    End Property

    Public ReadOnly Property ArtistFormatted() As String
        Get
            Dim s As String = Trim(Me.Artist)
            If s = String.Empty Then s = "No Artist"
            Return s
        End Get
    End Property

    Public ReadOnly Property TitleFormatted() As String
        Get
            Dim s As String = Trim(Me.Title)
            If s = String.Empty Then s = "No Title"
            Return s
        End Get
    End Property
    ''' <summary>
    ''' Writes the fields directly instead of using the setters, so no dirty mark and no change
    ''' notices are raised. TrackNumber, Label, path and timing are not copied.
    ''' </summary>
    Public Sub CopyDetailsFromChild(ByVal child As QUASAVIO.Objects.AudioInfo.RecordedItem)
        Try
            Me.m_sTitle = child.Title
            Me.m_sArtist = child.Artist
            Me.m_sAlbum = child.Album
            Me.m_iGenreID = child.GenreID
            Me.m_sGenre = child.Genre
            Me.m_sMix = child.Mix
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Public Sub DeleteFile()
        Dim f As New IO.FileInfo(Me.Path)
        If f.Exists Then f.Delete()
    End Sub
    ''' <summary>
    ''' Doubles any embedded quote and wraps the whole value in quotes, e.g. He said "hi" becomes
    ''' "He said ""hi""", so the value stays one command-line argument.
    ''' </summary>
    Private Function GetMP3TagOptions_CleanTags(ByVal s As String) As String
        Dim sTemp As String = s
        sTemp = Replace(sTemp, """", """""")
        sTemp = """" & sTemp & """"
        Return sTemp
    End Function

    ''' <summary>
    ''' Options are added in a fixed order: title, artist, album, track, genre, comment, then
    ''' bitrate. Example: Title "T", Mix "M", Artist "A", GenreID 0 and no track gives --tt "T (M)"
    ''' --ta "A" followed by the comment and bitrate options. Track is added only when it is
    ''' numeric, and genre only when its ID is above zero.
    ''' </summary>
    Public Function GetMP3TagOptions() As String
        Dim sParameters As String = String.Empty
        If Me.Title <> String.Empty AndAlso Me.Mix <> String.Empty Then
            sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + "--tt " + GetMP3TagOptions_CleanTags(Me.Title + " (" + Me.Mix + ")")
        ElseIf Me.Title = String.Empty AndAlso Me.Mix <> String.Empty Then
            sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + "--tt " + GetMP3TagOptions_CleanTags("Unknown (" + Me.Mix + ")")
        ElseIf Me.Title <> String.Empty AndAlso Me.Mix = String.Empty Then
            sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + "--tt " + GetMP3TagOptions_CleanTags(Me.Title)
        End If
        If Me.Artist <> String.Empty Then sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + "--ta " + GetMP3TagOptions_CleanTags(Me.Artist)
        If Me.Album <> String.Empty Then sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + "--tl " + GetMP3TagOptions_CleanTags(Me.Album)
        If Me.TrackNumber <> String.Empty AndAlso IsNumeric(Me.TrackNumber) Then sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + "--tn " + GetMP3TagOptions_CleanTags(Me.TrackNumber)
        If Me.GenreID > 0 Then sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + "--tg " + GetMP3TagOptions_CleanTags(CStr(Me.GenreID))
        sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + " --tc " + GetMP3TagOptions_CleanTags("www.QUASAVIO.example")

        ' CBR adds a fixed bitrate and ABR an average bitrate. Any other mode adds no bitrate
        ' option.
        Select Case QUASAVIO.Objects.SharedElements.Objects.MySettings.MP3Encoding_Mode
            Case MySettings.SavedSettings.eMP3EncodingMode.CBR
                sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + " -b " & QUASAVIO.Objects.SharedElements.Objects.MySettings.MP3Encoding_CBR_ABR_Bitrate
            Case MySettings.SavedSettings.eMP3EncodingMode.VBR
                ' Other values add no preset.
                Select Case QUASAVIO.Objects.SharedElements.Objects.MySettings.MP3Encoding_VBR_Bitrate
                    Case MySettings.SavedSettings.eMP3_VBR_Bitrate.Standard
                        sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + " --preset standard"
                    Case MySettings.SavedSettings.eMP3_VBR_Bitrate.Medium
                        sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + " --preset medium"
                    Case MySettings.SavedSettings.eMP3_VBR_Bitrate.Extreme
                        sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + " --preset extreme"
                    Case MySettings.SavedSettings.eMP3_VBR_Bitrate.Insane
                        sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + " --preset insane"
                End Select
            Case MySettings.SavedSettings.eMP3EncodingMode.ABR
                sParameters += CType(IIf(sParameters = String.Empty, "", " "), String) + " --abr " & QUASAVIO.Objects.SharedElements.Objects.MySettings.MP3Encoding_CBR_ABR_Bitrate
        End Select

        Return sParameters
    End Function
    ''' <summary>
    ''' Sets the field directly, so changing the path here raises no Path change notice.
    ''' </summary>
    Public Sub MakeLive(ByVal NewPath As String)
        Me.m_sPath = NewPath
        Me.m_bIsTemporary = False
    End Sub
    Public Sub MakeLive()
        'Do not update the path
        Me.m_bIsTemporary = False
    End Sub

    Public Sub MakeTemporary()
        Me.m_bIsTemporary = True
    End Sub

    ''' <summary>
    ''' Returns True only when the file exists, its name without extension differs from
    ''' SaveAsFilename, and no file with the new name and the same extension already exists in that
    ''' folder.
    ''' </summary>
    Public Function RenameIsNeeded() As Boolean
        Dim f As New IO.FileInfo(Me.Path)
        If f.Exists Then
            Dim bResult As Boolean = (System.IO.Path.GetFileNameWithoutExtension(f.FullName) <> Me.SaveAsFilename)
            If bResult Then
                'Check if a file with the new name already exists and return if it does
                Dim sNewPath As String = System.IO.Path.GetDirectoryName(f.FullName)
                sNewPath += CType(IIf(Right$(sNewPath, 1) <> "\", "\", ""), String)
                ' GetExtension normally includes the leading dot; the dot is added only when the
                ' extension text has none, e.g. when the file has no extension.
                sNewPath += Me.SaveAsFilename & CType(IIf(InStr(System.IO.Path.GetExtension(f.FullName), ".") = 0, ".", ""), String) & System.IO.Path.GetExtension(f.FullName)
                f = New IO.FileInfo(sNewPath)
                If f.Exists Then
                    'File already exists so no renaming support
                    bResult = False
                End If
            End If
            Return bResult
        Else
            'Cant rename, file was not found
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies the file to the new name, points Path at the copy, then deletes the original. A taken
    ''' name gets a counter suffix: if "A - T.mp3" exists it tries "A - T_1.mp3", then "A -
    ''' T_2.mp3", and so on. If the file already carries the target name, that name counts as taken
    ''' and the copy goes to the first suffixed name.
    ''' </summary>
    Public Function RenameFile() As Boolean
        Dim f As New IO.FileInfo(Me.Path)
        If f.Exists Then
            Dim sNewPath As String = f.DirectoryName
            If Right$(sNewPath, 1) <> "\" Then sNewPath += "\"
            Dim c As Integer = 0
            Dim fNew As New IO.FileInfo(sNewPath & Me.SaveAsFilename & f.Extension)
            Do Until fNew.Exists = False
                c += 1
                fNew = New IO.FileInfo(sNewPath & Me.SaveAsFilename & "_" & CStr(c) & f.Extension)
            Loop
            sNewPath = fNew.FullName
            f.CopyTo(sNewPath)
            ' Setting the property, not the field, raises the Path change notice for bound views.
            Me.Path = sNewPath
            'Attempt to delete the old file
            Try
                ' If the delete fails, the error is ignored and True is still returned, so the old
                ' file stays next to the copy.
                f.Delete()
            Catch ex As Exception
                'Failed to delete the file
            End Try
            Return True
        Else
            Throw New Exception("The file does not appear to exist")
        End If
    End Function

    ''' <summary>
    ''' This cache for FileExists is keyed only on the path text, so a file created or deleted later
    ''' at the same path is not seen until Path changes.
    ''' </summary>
    Dim m_sFileExists_Path As String = String.Empty
    Dim m_bFileExists_Result As Boolean = False

    ''' <summary>
    ''' The disk is checked again only when Path differs from the last path checked; otherwise the
    ''' stored result is returned.
    ''' </summary>
    Public Function FileExists() As Boolean
        Try
            If m_sFileExists_Path = Me.Path Then
                'Already checked, so return old result
            Else
                'Has not been checked yet, so check now and cache result
                m_bFileExists_Result = New IO.FileInfo(Me.Path).Exists
                m_sFileExists_Path = Me.Path
            End If
            Return m_bFileExists_Result
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Function

    ''' <summary>
    ''' The current name is the file name with its extension cut off. Unlike RenameIsNeeded, this
    ''' does not check whether the file exists.
    ''' </summary>
    Public Function IsPathDifferentToFilename() As Boolean
        Try
            Dim f As New System.IO.FileInfo(Path)
            Dim CurrentName As String = Microsoft.VisualBasic.Left(f.Name, Len(f.Name) - Len(f.Extension))
            Return (CurrentName <> Me.SaveAsFilename)
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Function

    ''' <summary>
    ''' The path and time are written to fields directly, but GenreID goes through its setter, so a
    ''' nonzero default genre marks the new item dirty and raises a GenreID notice.
    ''' </summary>
    Public Shared Function GetNewRecordedItem(ByVal Path As String) As QUASAVIO.Objects.AudioInfo.RecordedItem
        Dim r As New QUASAVIO.Objects.AudioInfo.RecordedItem
        With r
            .m_dtTimeRecorded = Now
            .m_sPath = Path
            .m_bIsTemporary = True
            .GenreID = QUASAVIO.Objects.SharedElements.Objects.MySettings.DefaultGenreID
        End With
        Return r
    End Function
End Class
End Namespace
