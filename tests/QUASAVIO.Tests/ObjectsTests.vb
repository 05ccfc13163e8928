
' The Objects library (002): the settings file, business objects, recorded items and
' the shared helpers. The tests share the library's settings holder, so they run one at a time.
<Collection("Objects")>
Public Class ObjectsTests
    Implements IDisposable

    ''' <summary>
    ''' A GUID in the folder name keeps each test's files apart and lets Dispose delete them all.
    ''' </summary>
    Private ReadOnly m_sDir As String = Path.Combine(Path.GetTempPath(), "objects_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(m_sDir)
        ' A new settings object in the library's shared holder gives each test the default
        ' settings.
        SharedElements.Objects.MySettings = New SavedSettings
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_sDir, True)
    End Sub

    ''' <summary>
    ''' The settings get one active MP3 output type whose folder is "/music".
    ''' </summary>
    Private Shared Function NewSettings() As SavedSettings
        Dim oSettings As New SavedSettings
        oSettings.OutputTypesColl = New OutputTypesColl
        oSettings.OutputTypesColl.Add(New OutputTypesItem(2, "MP3", True, "/music", 44100, 2, -1))
        Return oSettings
    End Function

    <Fact>
    Public Sub SettingsRoundTripThroughTheXmlFileAndAMissingFileGivesTheDefaults()
        Dim sPath As String = Path.Combine(m_sDir, "settings.config")
        Dim oSettings As SavedSettings = NewSettings()
        oSettings.SkinFolder = "Other"
        oSettings.RecordItemsDeleteAction = SavedSettings.eRecordItemsDeletedAction.RemoveFromList
        oSettings.CustomFadeInCurve = New SavedSettings_FadeCustomCurve With {.LeftX = 1, .RightY = 4}
        ' The settings are written as XML and read back into a new object.
        XMLToClassConfig.SaveClass(oSettings, sPath)

        Dim oLoaded As SavedSettings = XMLToClassConfig.LoadClass(GetType(SavedSettings), sPath)
        Assert.Equal("Other", oLoaded.SkinFolder)
        ' The delete action is read back as its stored number, 2.
        Assert.Equal(2, oLoaded.RecordItemsDeleteAction)
        Assert.Equal(4, oLoaded.CustomFadeInCurve.RightY)
        Assert.Equal("/music", oLoaded.OutputTypesColl(0).FolderPath)
        Assert.Equal(1, oLoaded.OutputTypesColl.Count)

        ' Loading from a path with no file returns the defaults: skin "QUASAVIODefault" and
        ' DefaultGenreID 3.
        Dim oDefaults As SavedSettings = XMLToClassConfig.LoadClass(GetType(SavedSettings), Path.Combine(m_sDir, "missing.config"))
        Assert.Equal("QUASAVIODefault", oDefaults.SkinFolder)
        Assert.Equal(3, oDefaults.DefaultGenreID)
    End Sub

    <Fact>
    Public Sub CancelEditRevertsToTheSnapshotIncludingChildren()
        Dim oSettings As SavedSettings = NewSettings()
        Dim oEdit As IEditableObject = oSettings
        ' BeginEdit takes a snapshot; CancelEdit must undo the scalar change, the child item's
        ' folder and the added output type.
        oEdit.BeginEdit()
        oSettings.SkinFolder = "Changed"
        oSettings.OutputTypesColl(0).FolderPath = "/elsewhere"
        oSettings.OutputTypesColl.Add(New OutputTypesItem(1, "WAV", False, "/wav", 44100, 2, 16))
        oEdit.CancelEdit()
        Assert.Equal("QUASAVIODefault", oSettings.SkinFolder)
        Assert.Equal(1, oSettings.OutputTypesColl.Count)
        Assert.Equal("/music", oSettings.OutputTypesColl(0).FolderPath)

        ' EndEdit keeps the changes; a recorded item takes no snapshot at all.
        oEdit.BeginEdit()
        oSettings.SkinFolder = "Kept"
        ' After EndEdit there is no snapshot left, so the later CancelEdit keeps "Kept".
        oEdit.EndEdit()
        oEdit.CancelEdit()
        Assert.Equal("Kept", oSettings.SkinFolder)
        Dim oItem As RecordedItem = RecordedItem.GetNewRecordedItem("/a.wav")
        ' A recorded item's CancelEdit changes nothing, so the edited title stays.
        DirectCast(oItem, IEditableObject).BeginEdit()
        oItem.Title = "Edited"
        DirectCast(oItem, IEditableObject).CancelEdit()
        Assert.Equal("Edited", oItem.Title)
    End Sub

    <Fact>
    Public Sub NewRecordingIsRenamedFromItsTagsAndDeletedOnDisk()
        ' New items take the default genre from the shared settings, so the item gets 17.
        SharedElements.Objects.MySettings.DefaultGenreID = 17
        Dim sFile As String = Path.Combine(m_sDir, "take.wav")
        File.WriteAllText(sFile, "x")
        ' A file already named as the rename target makes RenameIsNeeded false; once it is deleted
        ' the rename is needed.
        File.WriteAllText(Path.Combine(m_sDir, "3. Artist - Title (Mix).wav"), "taken")
        Dim oItem As RecordedItem = RecordedItem.GetNewRecordedItem(sFile)
        Assert.True(oItem.IsTemporary)
        Assert.Equal(17, oItem.GenreID)
        Assert.StartsWith("New Recording - ", oItem.SaveAsFilename)

        oItem.Artist = "Artist"
        oItem.Title = "Title"
        oItem.Mix = "Mix"
        oItem.TrackNumber = "3"
        ' The name is built as "Track. Artist - Title (Mix)".
        Assert.Equal("3. Artist - Title (Mix)", oItem.SaveAsFilename)
        Assert.False(oItem.RenameIsNeeded())
        File.Delete(Path.Combine(m_sDir, "3. Artist - Title (Mix).wav"))
        Assert.True(oItem.RenameIsNeeded())
        ' RenameFile moves the file, so the original name is gone afterwards.
        Assert.True(oItem.RenameFile())
        Assert.False(File.Exists(sFile))
        Assert.True(File.Exists(Path.Combine(m_sDir, "3. Artist - Title (Mix).wav")))

        ' DeleteFile removes the renamed file, so the item now points at its new path.
        oItem.DeleteFile()
        Assert.False(File.Exists(Path.Combine(m_sDir, "3. Artist - Title (Mix).wav")))
    End Sub

    <Theory>
    <InlineData(1, "-b 192")>
    <InlineData(2, "--preset extreme")>
    <InlineData(3, "--abr 192")>
    Public Sub Mp3OptionsCarryTheTagsAndTheEncodingMode(iMode As Integer, sExpected As String)
        With SharedElements.Objects.MySettings
            ' Modes 1, 2 and 3 end the options with "-b 192", "--preset extreme" and "--abr 192".
            .MP3Encoding_Mode = iMode
            .MP3Encoding_CBR_ABR_Bitrate = 192
            .MP3Encoding_VBR_Bitrate = SavedSettings.eMP3_VBR_Bitrate.Extreme
        End With
        Dim oItem As RecordedItem = RecordedItem.GetNewRecordedItem("/a.wav")
        ' Quotes in the title are doubled and the mix is added in parentheses, giving --tt "Say
        ' ""Hi"" (Edit)".
        oItem.Title = "Say ""Hi"""
        oItem.Mix = "Edit"
        oItem.GenreID = 3
        Dim sOptions As String = oItem.GetMP3TagOptions()
        Assert.StartsWith("--tt ""Say """"Hi"""" (Edit)""", sOptions)
        Assert.Contains("--tg ""3""", sOptions)
        Assert.EndsWith(" " & sExpected, sOptions)
    End Sub

    <Theory>
    <InlineData(999.0, "999 bytes")>
    <InlineData(1000.0, "0.98 KB")>
    <InlineData(15360.0, "15.0 KB")>
    <InlineData(5242880.0, "5.00 MB")>
    Public Sub FormatBytesToStringSwitchesUnitAbove999(dblBytes As Double, sExpected As String)
        ' Numbers above 999 switch unit by powers of 1024: 1000 gives 0.98 KB, 15360 gives 15.0
        ' KB, 5242880 gives 5.00 MB.
        Assert.Equal(sExpected, Methods.FormatBytesToString(dblBytes))
    End Sub

    <Fact>
    Public Sub StripSpecialCharactersKeepsTheChosenKindsAndTheIgnoredCharacters()
        ' "Line-In 2!" keeps letters and numbers by default, giving "LineIn2"; with '-' and ' '
        ' ignored it gives "Line-In 2".
        Assert.Equal("LineIn2", Methods.StripSpecialCharacters("Line-In 2!"))
        Assert.Equal("LineIn", Methods.StripSpecialCharacters("Line-In 2!", Methods.eStripSpecialCharacters.LettersOnly))
        Assert.Equal("2", Methods.StripSpecialCharacters("Line-In 2!", Methods.eStripSpecialCharacters.NumbersOnly))
        Assert.Equal("Line-In 2", Methods.StripSpecialCharacters("Line-In 2!", Methods.eStripSpecialCharacters.LettersAndNumbers, New Char() {"-"c, " "c}))
    End Sub

    <Fact>
    Public Sub UnZipFilesMakesTheFoldersOfItsFilesAndSkipsEntriesOutsideTheTargetFolder()
        Dim sZip As String = Path.Combine(m_sDir, "skin.zip")
        Using oZip As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(sZip))
            ' The second entry's name climbs out of the target folder; each entry holds its own
            ' name as its content.
            For Each sName As String In New String() {"Skin/Skin.xml", "../evil.txt"}
                oZip.PutNextEntry(New ICSharpCode.SharpZipLib.Zip.ZipEntry(sName))
                Dim bData() As Byte = Text.Encoding.ASCII.GetBytes(sName)
                oZip.Write(bData, 0, bData.Length)
            Next
        End Using
        Dim sOut As String = Path.Combine(m_sDir, "out")
        Directory.CreateDirectory(sOut)

        ' Only the entry inside the target folder is expected among the unpacked files.
        Dim sFiles() As String = Methods.UnZipFiles(sZip, sOut)

        Assert.Single(sFiles)
        ' The Skin folder is created for the nested file.
        Assert.Equal("Skin/Skin.xml", File.ReadAllText(Path.Combine(sOut, "Skin", "Skin.xml")))
        ' The climbing entry would have landed in the test's folder, one level above the target.
        Assert.False(File.Exists(Path.Combine(m_sDir, "evil.txt")))
        'The listing of the unpacked folder counts the file one level down
        Dim oListing As New DirectoryColl
        oListing.PopulateFileList(New DirectoryInfo(sOut), 1, Nothing)
        Assert.Equal(1, oListing.FileCount)
    End Sub

    <Fact>
    Public Sub FontInfoMarshalsItselfToNativeMemory()
        Dim oFont As New FontCache.FontInfo("Main") With {.FontName = "Arial.ttf", .FontSize = 12}
        ' Marshalling must return a pointer that is not zero, which CleanUpNativeData then
        ' releases.
        Dim pNative As IntPtr = oFont.MarshalManagedToNative(Nothing)
        Assert.NotEqual(IntPtr.Zero, pNative)
        oFont.CleanUpNativeData(pNative)
    End Sub

    <Fact>
    Public Sub StopSourcesDecideTheFadeOut()
        Dim Fade = Function(eSource As StopRecordingArgs.eSourceOfStop) As StopRecordingArgs.eDefaultOrBoolean
                       ' Each stop source builds its own arguments, and ProcessDefaultValues
                       ' resolves FadeOut before it is read.
                       Dim oArgs As StopRecordingArgs = StopRecordingArgs.GetArgs(eSource)
                       oArgs.ProcessDefaultValues()
                       Return oArgs.FadeOut
                   End Function
        ' With the setting off, only the Default source fades out.
        SharedElements.Objects.MySettings.SilenceDetectionUseFadeOut = False
        Assert.Equal(StopRecordingArgs.eDefaultOrBoolean.True, Fade(StopRecordingArgs.eSourceOfStop.Default))
        Assert.Equal(StopRecordingArgs.eDefaultOrBoolean.False, Fade(StopRecordingArgs.eSourceOfStop.StopImmediately))
        Assert.Equal(StopRecordingArgs.eDefaultOrBoolean.False, Fade(StopRecordingArgs.eSourceOfStop.SilenceDetected))
        Assert.Equal(StopRecordingArgs.eDefaultOrBoolean.False, Fade(StopRecordingArgs.eSourceOfStop.UserStop))
        ' With the setting on, a stop on silence fades out too.
        SharedElements.Objects.MySettings.SilenceDetectionUseFadeOut = True
        Assert.Equal(StopRecordingArgs.eDefaultOrBoolean.True, Fade(StopRecordingArgs.eSourceOfStop.SilenceDetected))
    End Sub

End Class
