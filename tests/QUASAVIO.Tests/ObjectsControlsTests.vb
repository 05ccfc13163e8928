
' The Objects library's controls: skinning and the level meter.
<Collection("Objects")>
Public Class ObjectsControlsTests
    Implements IDisposable

    Private ReadOnly m_sDir As String = Path.Combine(Path.GetTempPath(), "skin_" & Guid.NewGuid().ToString("N"))
    Private Shared ReadOnly m_oOn As Color = Color.FromArgb(0, 255, 0)
    Private Shared ReadOnly m_oOff As Color = Color.FromArgb(64, 64, 64)

    Public Sub New()
        QUASAVIO.Objects.SharedElements.Objects.MySettings = New QUASAVIO.Objects.MySettings.SavedSettings
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(m_sDir) Then Directory.Delete(m_sDir, True)
    End Sub

    Private Sub WriteImage(sName As String, iWidth As Integer, iHeight As Integer, oColor As Color)
        Using oBitmap As New Bitmap(iWidth, iHeight), oGraphics As Graphics = Graphics.FromImage(oBitmap)
            oGraphics.Clear(oColor)
            oBitmap.Save(Path.Combine(m_sDir, "Images", sName), Imaging.ImageFormat.Png)
        End Using
    End Sub

    ' Levels 0 (the clip level), -10, -20 and -30, with one entry that is not a number; rows
    ' 4 px high, 2 px apart, starting iPadding px down.
    Private Sub WriteSkin(Optional iPadding As Integer = 2)
        Directory.CreateDirectory(Path.Combine(m_sDir, "Images"))
        WriteImage("on.png", 8, 4, m_oOn)
        WriteImage("off.png", 8, 4, m_oOff)
        For Each sName As String In New String() {"mark.png", "markover.png", "markflash.png"}
            WriteImage(sName, 4, 4, Color.Blue)
        Next
        File.WriteAllText(Path.Combine(m_sDir, "Skin.xml"),
            "<?xml version=""1.0""?><SkinInfo><SkinTitle>Test</SkinTitle>" &
            "<VUMeterImageName>on.png</VUMeterImageName><VUMeterOffImageName>off.png</VUMeterOffImageName>" &
            "<VUMeterImageHeight>4</VUMeterImageHeight><VUMeterImagePadding>" & iPadding & "</VUMeterImagePadding>" &
            "<VUMeterHeightBetweenLevels>2</VUMeterHeightBetweenLevels>" &
            "<VUMeterLevels>-10,0/Clip/1,-30,loud,-20</VUMeterLevels>" &
            "<SilenceDetectionImgStart>mark.png</SilenceDetectionImgStart><SilenceDetectionImgStartOver>markover.png</SilenceDetectionImgStartOver>" &
            "<SilenceDetectionImgStartFlash>markflash.png</SilenceDetectionImgStartFlash>" &
            "<ElementCollection><SkinElementItem><ControlName>Lbl_Title</ControlName><X>5</X><Forecolor>Red</Forecolor></SkinElementItem></ElementCollection>" &
            "</SkinInfo>")
    End Sub

    ' Counts the pixels of one colour along the middle of each meter row.
    Private Shared Function RowCounts(oMeter As Control, oColor As Color) As Integer()
        Using oBitmap As New Bitmap(oMeter.Width, oMeter.Height)
            oMeter.DrawToBitmap(oBitmap, New Rectangle(0, 0, oMeter.Width, oMeter.Height))
            Dim iCounts(3) As Integer
            For iRow As Integer = 0 To 3
                For iX As Integer = 0 To oBitmap.Width - 1
                    If oBitmap.GetPixel(iX, 2 + iRow * 6 + 2).ToArgb() = oColor.ToArgb() Then iCounts(iRow) += 1
                Next
            Next
            Return iCounts
        End Using
    End Function

    <Fact>
    Public Sub SkinLoadsAndTheMeterLightsTheLevelsAtOrBelowEachChannel()
        WriteSkin()
        Using oForm As New Form
            Dim oMeter As New HTFRVUMeterSkinnable With {.Name = "HTFRVUMeterSkinIN", .Size = New Size(120, 60), .BackColor = Color.White}
            Dim oLabel As New QUASAVIOLabel With {.Name = "Lbl_Title"}
            oForm.Controls.Add(oMeter)
            oForm.Controls.Add(oLabel)
            Dim iClips As Integer = 0
            AddHandler oMeter.ClipCounter_SoundHasClipped, Sub(sender) iClips += 1

            Dim oSkin As SkinInfo = SkinningManager.ApplySkin(m_sDir, oForm)

            Assert.Equal("Test", oSkin.SkinTitle)
            Assert.Equal(5, oLabel.Left)
            Assert.Equal(Color.Red.ToArgb(), oLabel.ForeColor.ToArgb())
            Assert.True(oMeter.IsVUMeterInitialised)
            ' Rows top to bottom: 0, -10, -20, -30. The first paint lays them out, all off.
            Assert.Equal(New Integer() {16, 16, 16, 16}, RowCounts(oMeter, m_oOff))

            oMeter.SetValue(-15, -25)
            Assert.Equal(New Integer() {0, 0, 8, 16}, RowCounts(oMeter, m_oOn))
            Assert.Equal(0, iClips)

            oMeter.SetValue(0.5, -40)
            ' The right channel is off at -30, but its peak mark from -25 still holds there.
            Assert.Equal(New Integer() {8, 8, 8, 16}, RowCounts(oMeter, m_oOn))
            Assert.Equal(1, iClips)

            ' Shown, with no input for a second the meter's timer feeds silence in, on the meter's own thread
            oForm.Show()
            Dim aThreads As New List(Of Integer)
            AddHandler oMeter.Invalidated, Sub() aThreads.Add(Threading.Thread.CurrentThread.ManagedThreadId)
            Dim dtEnd As Date = Now.AddMilliseconds(1500)
            Do While Now < dtEnd
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
            Assert.NotEmpty(aThreads)
            Assert.All(aThreads, Sub(i) Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, i))

            ' The silence marker sits on the saved level's row; hovering leaves it, a drag moves it
            Dim oMarker As PictureBox = oMeter.Controls.OfType(Of PictureBox)().Single()
            Dim Mouse = Sub(sEvent As String, eButtons As MouseButtons, iY As Integer) GetType(Control).GetMethod(sEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oMarker, New Object() {New MouseEventArgs(eButtons, 0, 1, iY, 0)})
            Assert.Equal(2, oMarker.Top)
            Mouse("OnMouseMove", MouseButtons.None, 14)
            Assert.Equal(0, SharedElements.Objects.MySettings.SilenceDetectionLevelStart)
            Mouse("OnMouseDown", MouseButtons.Left, 1)
            Mouse("OnMouseMove", MouseButtons.Left, 14)
            Mouse("OnMouseUp", MouseButtons.Left, 14)
            Assert.Equal(-20, SharedElements.Objects.MySettings.SilenceDetectionLevelStart)
            Assert.Equal(14, oMarker.Top)

            ' A skin with other rows places the marker on the same level's new row
            WriteSkin(6)
            SkinningManager.ApplySkin(m_sDir, oForm)
            RowCounts(oMeter, m_oOff)
            Assert.Equal(18, oMarker.Top)
        End Using
    End Sub

End Class
