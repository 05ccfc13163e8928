' A skinnable stereo level meter control. SubmitSkin turns the skin's comma-separated level list
' into rows sorted highest first and loads the meter and silence-marker bitmaps; only after that
' does SetValue accept readings. Each SetValue floors the readings, finds the highest laid-out row
' each channel reaches, updates the held peak marks, repaints, raises the clip event and passes
' the readings to the silence detection logic. A 20 ms timer running on the UI thread lets held
' peaks fall after 400 ms and forces silent readings when input stops for more than a second. The
' silence marker is a picture box that snaps to a row, follows a drag, saves its level to settings
' per direction, and while recording raises an event when sound stays above or below it for the
' configured time. Row and column rectangles must be laid out before the marker and peak decay can
' work, and the first VUMeterIsPainted call after each skin places the marker.
Option Explicit On

Imports QUASAVIO.Objects.SharedElements
Imports QUASAVIO.Objects.SharedElements.Methods
Imports QUASAVIO.Objects.SharedElements.Objects

Imports QUASAVIO.Objects.Skinning
Imports QUASAVIO.Objects.Core

Namespace UserControls
Partial Public Class HTFRVUMeterSkinnable

    ''' <summary>
    ''' Hold the floored left and right readings from the latest SetValue; they start at -100 so the
    ''' meter reads as quiet before any input arrives.
    ''' </summary>
    Private m_iDecibelsLeft As Double = -100
    Private m_iDecibelsRight As Double = -100
    ''' <summary>
    ''' Stays False until SubmitSkin completes, and SetValue ignores all input while it is False.
    ''' </summary>
    Private m_bIsVUMeterInitialised As Boolean = False
    Private m_oCurrentSkin As SkinInfo = Nothing
    ''' <summary>
    ''' Level rows parsed from the skin and sorted highest level first, so index 0 is the top row.
    ''' </summary>
    Private m_oDecibelLevels As HTFVUDecibelColl = Nothing
    Private m_oVUMeterImage As Bitmap
    Private m_oVUMeterImageOff As Bitmap

    Private m_oSilenceDetectionImg As Bitmap
    Private m_oSilenceDetectionImgOver As Bitmap
    Private m_oSilenceDetectionImgFlash As Bitmap
    Private m_bIsSilenceDetectionActive As Boolean = False
    ''' <summary>
    ''' Chooses which set of marker images SubmitSkin loads and which setting the marker reads and
    ''' writes. SubmitSkin reads it only once, so it must be set before the skin is submitted.
    ''' </summary>
    Private m_eSilenceDetectionDirection As eSilenceDetectionDirection = eSilenceDetectionDirection.SilenceAtStart

    Private m_bIsRecording As Boolean
    ''' <summary>
    ''' Time of the last SetValue call. Nothing (Date.MinValue) means no input yet, which keeps the
    ''' timer's one-second timeout from firing.
    ''' </summary>
    Private m_dtSetValueLastInput As Date = Nothing

    Private m_iDecibelLabelsWidth As Integer = -1

    Private m_oLeftColumnRect, m_oRightColumnRect, m_oCentreColumnRect As Rectangle

    ''' <summary>
    ''' Peak-hold marks, stored as the pixel Y of the highest row reached per channel; -1 means no
    ''' peak is held. A smaller Y is higher on the meter, and the timer lets each mark fall once its
    ''' paired time is more than 400 ms old.
    ''' </summary>
    Private m_iMaxDb_LeftY As Integer = -1
    Private m_iMaxDb_RightY As Integer = -1
    Private m_dtMaxDb_TimeSetLeft As Date = Nothing
    Private m_dtMaxDb_TimeSetRight As Date = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        AddHandler Me.Paint, AddressOf HTFRVUMeter_Paint
    End Sub

    ''' <summary>
    ''' Orders rows by descending Level, so levels 3, -20, 0 sort as 3, 0, -20. This puts the
    ''' highest level at index 0, which InitSilenceDetectionMarker uses as its fallback.
    ''' </summary>
    Private Class HTFVUDecibelComparer
        Implements System.Collections.Generic.IComparer(Of HTFRVUDecibelItem)

        Public Function Compare(ByVal x As Objects.UserControls.HTFRVUMeterSkinnable.HTFRVUDecibelItem, ByVal y As Objects.UserControls.HTFRVUMeterSkinnable.HTFRVUDecibelItem) As Integer Implements System.Collections.Generic.IComparer(Of Objects.UserControls.HTFRVUMeterSkinnable.HTFRVUDecibelItem).Compare
            If (x.Level = y.Level) Then Return 0
            If (x.Level > y.Level) Then Return -1
            Return 1
        End Function
    End Class
    ''' <summary>
    ''' Typed list of level rows built on BusinessCollectionBase. The constructor is private, so
    ''' instances come only from GetBlankColl.
    ''' </summary>
    Private Class HTFVUDecibelColl
        Inherits BusinessCollectionBase

        Private Sub New()
        End Sub

        Friend Sub Add(ByVal Child As HTFRVUDecibelItem)
            MyBase.List.Add(Child)
        End Sub

        Default Public Property Item(ByVal Index As Integer) As HTFRVUDecibelItem
            Get
                Return DirectCast(MyBase.List(Index), HTFRVUDecibelItem)
            End Get
            Set(ByVal value As HTFRVUDecibelItem)
                MyBase.List(Index) = value
            End Set
        End Property

        ''' <summary>
        ''' Linear search that returns the first row with exactly this level, or Nothing. When
        ''' levels are duplicated, the later rows are never found.
        ''' </summary>
        Friend Function Find(ByVal Level As Integer) As HTFRVUDecibelItem

            For Each I As HTFRVUDecibelItem In MyBase.List
                If I.Level = Level Then Return I
            Next

            Return Nothing
        End Function

        Public Shared Function GetBlankColl() As HTFVUDecibelColl
            Return New HTFVUDecibelColl
        End Function


    End Class

    ''' <summary>
    ''' One meter row, holding its level and label, the per-channel rectangles, draw state and
    ''' images. The level and title are fixed at creation through GetNew.
    ''' </summary>
    Private Class HTFRVUDecibelItem
        Private Sub New()
        End Sub

        Private m_sTitle As String
        Private m_iLevel As Integer
        Private m_bIsClipLevel As Boolean

        Private m_oDecibelLevelRectL As Rectangle
        Private m_oDecibelLevelRectR As Rectangle
        ''' <summary>
        ''' Draw state is kept separately for each channel, and every row starts as UnDrawn.
        ''' </summary>
        Private m_eLevelIsActiveLeft As eLevelIsActive = eLevelIsActive.UnDrawn
        Private m_eLevelIsActiveRight As eLevelIsActive = eLevelIsActive.UnDrawn

        Friend Enum eLevelIsActive
            UnDrawn = 0
            Active = 1
            Off = 2
        End Enum

        Private m_oImgOff As Image = Nothing
        Private m_oImgActive As Image = Nothing

        Private m_oRectDest As Rectangle = Nothing

        Public Property ImgActive() As Image
            Get
                Return m_oImgActive
            End Get
            Set(ByVal value As Image)
                m_oImgActive = value
            End Set
        End Property

        Public Property ImgOff() As Image
            Get
                Return m_oImgOff
            End Get
            Set(ByVal value As Image)
                m_oImgOff = value
            End Set
        End Property

        Public Property RectDest() As Rectangle
            Get
                Return m_oRectDest
            End Get
            Set(ByVal value As Rectangle)
                m_oRectDest = value
            End Set
        End Property

        Public Property LevelIsActiveLeft() As eLevelIsActive
            Get
                Return m_eLevelIsActiveLeft
            End Get
            Set(ByVal value As eLevelIsActive)
                m_eLevelIsActiveLeft = value
            End Set
        End Property

        Public Property LevelIsActiveRight() As eLevelIsActive
            Get
                Return m_eLevelIsActiveRight
            End Get
            Set(ByVal value As eLevelIsActive)
                m_eLevelIsActiveRight = value
            End Set
        End Property

        Public Property IsClipLevel() As Boolean
            Get
                Return m_bIsClipLevel
            End Get
            Set(ByVal value As Boolean)
                m_bIsClipLevel = value
            End Set
        End Property

        Public Property DecibelLevelRectL() As Rectangle
            Get
                Return m_oDecibelLevelRectL
            End Get
            Set(ByVal value As Rectangle)
                m_oDecibelLevelRectL = value
            End Set
        End Property
        Public Property DecibelLevelRectR() As Rectangle
            Get
                Return m_oDecibelLevelRectR
            End Get
            Set(ByVal value As Rectangle)
                m_oDecibelLevelRectR = value
            End Set
        End Property
        Public ReadOnly Property Title() As String
            Get
                Return m_sTitle
            End Get
        End Property

        Public ReadOnly Property Level() As Integer
            Get
                Return m_iLevel
            End Get
        End Property

        Friend Shared Function GetNew(ByVal Level As Integer, ByVal Title As String) As HTFRVUDecibelItem
            Dim oHTFRVUDecibelItem As New HTFRVUDecibelItem


            oHTFRVUDecibelItem.m_iLevel = Level
            oHTFRVUDecibelItem.m_sTitle = Title

            Return oHTFRVUDecibelItem
        End Function
        ''' <summary>
        ''' Builds a label from a level: 1 gives "clip", 3 gives "+3", 0 gives "0" and -20 gives
        ''' "-20".
        ''' </summary>
        Friend Shared Function GetLevelTitle(ByVal Level As Integer) As String


            Select Case Level

                Case 1
                    Return "clip"
                Case Is > 1
                    Return "+" & Level.ToString
                Case Is <= 0
                    Return Level.ToString
            End Select

            Return String.Empty
        End Function
    End Class

    ''' <summary>
    ''' A click moves the marker only when Methods.IsInIDE is true, and it moves it to the -50 row.
    ''' -50 must be one of the skin's levels, because SilenceDetectionSnapToLevel uses the found row
    ''' without checking it.
    ''' </summary>
    Private Sub HTFRVUMeterSkinnable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        If Methods.IsInIDE Then
            SilenceDetectionSnapToLevel(-50)

        End If
    End Sub

    Private Sub HTFRVUMeter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' At design time the styles and the timer are skipped, so the designer never starts
            ' the peak timer.
            If Me.DesignMode = False Then

                ' User painting with double buffering draws the meter off screen before showing
                ' it, which avoids flicker on the frequent Invalidate calls from SetValue.
                Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
                Me.UpdateStyles()

                StartMaxDbTimer()

            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public Property IsSilenceDetectionActive() As Boolean
        Get
            Return m_bIsSilenceDetectionActive
        End Get
        Set(ByVal value As Boolean)
            ' Only a change of value touches the marker, whose visibility follows this flag.
            If Me.m_bIsSilenceDetectionActive <> value Then
                Me.m_bIsSilenceDetectionActive = value
                Me.Pic_SilenceDetection.Visible = value
            End If
        End Set
    End Property
    Public Property SilenceDetectionDirection() As eSilenceDetectionDirection
        Get
            Return m_eSilenceDetectionDirection
        End Get
        Set(ByVal value As eSilenceDetectionDirection)
            m_eSilenceDetectionDirection = value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsVUMeterInitialised() As Boolean
        Get
            Return Me.m_bIsVUMeterInitialised
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Private ReadOnly Property DecibelLevels() As HTFVUDecibelColl
        Get
            Return Me.m_oDecibelLevels
        End Get
    End Property
    Public Property IsRecording() As Boolean
        Get
            Return Me.m_bIsRecording
        End Get
        Set(ByVal value As Boolean)
            ' Any assignment, even of the same value, clears both silence timers, so timing
            ' restarts from the next input.
            Me.m_bIsRecording = value
            Me.m_dtSilenceDetectionTripped_Starting = Nothing
            Me.m_dtSilenceDetectionTripped_Ending = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Loads a skin: parses its level list into sorted rows, marks the clip row, loads the meter
    ''' and marker bitmaps, and resets layout and marker state so they are rebuilt for the new skin.
    ''' A missing image file throws before the control is marked initialised.
    ''' </summary>
    Friend Sub SubmitSkin(ByVal Skin As SkinInfo)

        ' The image folder is an Images subfolder beside the skin file. A SkinPath of
        ' Skins\Blue\skin.xml gives Skins\Blue\Images\, with a backslash added only where one is
        ' missing.
        Dim sImgPath As String = IO.Path.GetDirectoryName(Skin.SkinPath)
        sImgPath += (IIf(Strings.Right(sImgPath, 1) = "\", "", "\"))
        sImgPath += "Images"
        sImgPath += (IIf(Strings.Right(sImgPath, 1) = "\", "", "\"))

        ' -255 acts as "no clip row" and stays so unless an entry carries a third part equal to 1.
        Dim iClipLevel As Integer = -255
        Dim DecibelItems() As HTFRVUDecibelItem = Nothing
        Dim sLevel As String
        Dim sLevels() As String = Split(Skin.VUMeterLevels, ",")
        Dim sTitle As String = String.Empty
        ' Each comma-separated entry is level, level/title or level/title/flag. "0/0dB/1" makes
        ' level 0 the clip row with the title "0dB", while a bare "-6" gets its title from
        ' GetLevelTitle. If several entries carry the flag, the last one wins.
        For Each sLevel In sLevels
            sTitle = String.Empty
            If InStr(sLevel, "/") > 0 Then
                Dim sParts() As String = Split(sLevel, "/")
                sLevel = sParts(0)
                sTitle = sParts(1)

                If (sParts.Length >= 3) AndAlso (IsNumeric(sParts(2))) AndAlso (IsNumeric(sLevel)) Then
                    If CDbl(sParts(2)) = 1 Then
                        iClipLevel = CInt(sLevel)
                    End If
                End If

            Else

                sLevel = sLevel

                If (IsNumeric(sLevel)) Then
                    sTitle = HTFRVUDecibelItem.GetLevelTitle(CInt(sLevel))
                Else
                    sTitle = "?"
                End If
            End If

            ' Entries whose level part is not numeric are dropped here.
            If IsNumeric(sLevel) Then

                Dim oDecibelItem As HTFRVUDecibelItem = HTFRVUDecibelItem.GetNew(CInt(sLevel), sTitle)

                If DecibelItems Is Nothing Then
                    ' The array grows by one slot for each accepted entry.
                    ReDim Preserve DecibelItems(0)
                Else
                    ReDim Preserve DecibelItems(DecibelItems.Length)
                End If

                DecibelItems(DecibelItems.Length - 1) = oDecibelItem

            End If

        Next

        ' At least one numeric entry is required. With none, DecibelItems stays Nothing and
        ' Array.Sort throws ArgumentNullException.
        Array.Sort(DecibelItems, New HTFVUDecibelComparer)
        Me.m_oDecibelLevels = HTFVUDecibelColl.GetBlankColl

        For Index As Integer = 0 To DecibelItems.Length - 1
            Me.m_oDecibelLevels.Add(DecibelItems(Index))
        Next

        ' Every row with the clip level is flagged, so duplicate clip levels are all marked.
        For Each decibelItem As HTFRVUDecibelItem In Me.m_oDecibelLevels
            If decibelItem.Level = iClipLevel Then decibelItem.IsClipLevel = True
        Next

        Dim oImgFile As IO.FileInfo

        oImgFile = New IO.FileInfo(sImgPath & Skin.VUMeterImageName)
        If Not oImgFile.Exists Then Throw New Exception("The VU Meter Skin could not be found")
        Me.m_oVUMeterImage = New Bitmap(oImgFile.FullName)

        oImgFile = New IO.FileInfo(sImgPath & Skin.VUMeterOffImageName)
        If Not oImgFile.Exists Then Throw New Exception("The VU Meter Skin (Off) could not be found")
        Me.m_oVUMeterImageOff = New Bitmap(oImgFile.FullName)


        ' Only the marker images for the current direction are loaded. Changing
        ' SilenceDetectionDirection later keeps these bitmaps until SubmitSkin runs again.
        If Me.m_eSilenceDetectionDirection = eSilenceDetectionDirection.SilenceAtStart Then

            oImgFile = New IO.FileInfo(sImgPath & Skin.SilenceDetectionImgStart)
            If Not oImgFile.Exists Then Throw New Exception("The Silence Detection Skin could not be found")
            Me.m_oSilenceDetectionImg = New Bitmap(oImgFile.FullName)

            oImgFile = New IO.FileInfo(sImgPath & Skin.SilenceDetectionImgStartOver)
            If Not oImgFile.Exists Then Throw New Exception("The Silence Detection Skin (Over) could not be found")
            Me.m_oSilenceDetectionImgOver = New Bitmap(oImgFile.FullName)

            oImgFile = New IO.FileInfo(sImgPath & Skin.SilenceDetectionImgStartFlash)
            If Not oImgFile.Exists Then Throw New Exception("The Silence Detection Skin (Flash) could not be found")
            Me.m_oSilenceDetectionImgFlash = New Bitmap(oImgFile.FullName)

        Else

            oImgFile = New IO.FileInfo(sImgPath & Skin.SilenceDetectionImgEnd)
            If Not oImgFile.Exists Then Throw New Exception("The Silence Detection Skin could not be found")
            Me.m_oSilenceDetectionImg = New Bitmap(oImgFile.FullName)

            oImgFile = New IO.FileInfo(sImgPath & Skin.SilenceDetectionImgEndOver)
            If Not oImgFile.Exists Then Throw New Exception("The Silence Detection Skin (Over) could not be found")
            Me.m_oSilenceDetectionImgOver = New Bitmap(oImgFile.FullName)

            oImgFile = New IO.FileInfo(sImgPath & Skin.SilenceDetectionImgEndFlash)
            If Not oImgFile.Exists Then Throw New Exception("The Silence Detection Skin (Flash) could not be found")
            Me.m_oSilenceDetectionImgFlash = New Bitmap(oImgFile.FullName)

        End If

        ' The marker is sized to the normal image and hidden; IsSilenceDetectionActive controls
        ' when it is shown.
        With Me.Pic_SilenceDetection
            .Visible = False
            .Width = Me.m_oSilenceDetectionImg.Width
            .Height = Me.m_oSilenceDetectionImg.Height
        End With

        Me.SilenceDetectionSetImage(eMouseImg.Normal)


        ' Clearing the centre column rectangle stops the timer's peak decay until it is set again.
        ' Clearing m_bVUMeterPaintedInit lets the next VUMeterIsPainted call place the marker on
        ' the new rows.
        Me.m_oLeftColumnRect = Nothing
        Me.m_oCentreColumnRect = Nothing
        Me.m_oRightColumnRect = Nothing
        Me.m_bVUMeterPaintedInit = False
        ' Reset to -255 so that SilenceDetectionSnapToLevel's same-level shortcut cannot skip
        ' repositioning on the new rows.
        Me.m_iSilenceDetectionSnapToLevelCurrent = -255
        Me.m_oCurrentSkin = Skin
        Me.m_iDecibelLabelsWidth = -1
        Me.m_bIsVUMeterInitialised = True
        Me.Invalidate()
    End Sub

#Region " Painting Events "
    ''' <summary>
    ''' Takes one reading per channel in decibels, then updates the held peaks, repaints, raises the
    ''' clip event and feeds the silence marker. Calls made before SubmitSkin are ignored.
    ''' </summary>
    Public Sub SetValue(ByVal LeftDecibels As Double, ByVal RightDecibels As Double)

        If Me.IsVUMeterInitialised = False Then Exit Sub

        ' Infinite input, such as the log of a zero sample, is treated as -100.
        If Double.IsInfinity(LeftDecibels) Then LeftDecibels = -100
        If Double.IsInfinity(RightDecibels) Then RightDecibels = -100

        ' Floor rounds down, so -6.7 becomes -7, and a channel reaches a row only when the reading
        ' is at or above that row's level.
        Me.m_iDecibelsLeft = Math.Floor(LeftDecibels)
        Me.m_iDecibelsRight = Math.Floor(RightDecibels)

        Dim bClipDetected As Boolean = False

        Dim oItem_MaxLeft As HTFRVUDecibelItem = Nothing
        Dim oItem_MaxRight As HTFRVUDecibelItem = Nothing

        ' Only rows already laid out (with a non-empty left rectangle) count. For each channel the
        ' highest reached row is kept: with rows 3, 0, -6, -20 and a left reading of -4.2, floored
        ' to -5, the left peak row is -6.
        For Each I As HTFRVUDecibelItem In Me.m_oDecibelLevels
            If I.DecibelLevelRectL <> Nothing Then

                If Me.m_iDecibelsLeft >= I.Level Then

                    If oItem_MaxLeft Is Nothing OrElse I.Level > oItem_MaxLeft.Level Then
                        oItem_MaxLeft = I
                    End If

                    ' Either channel reaching the clip row raises the clip event once for this
                    ' call, and again on every later call that stays at or above it.
                    If I.IsClipLevel Then
                        bClipDetected = True
                    End If

                End If

                If Me.m_iDecibelsRight >= I.Level Then
                    If oItem_MaxRight Is Nothing OrElse I.Level > oItem_MaxRight.Level Then
                        oItem_MaxRight = I
                    End If

                    If I.IsClipLevel Then
                        bClipDetected = True
                    End If

                End If

            End If
        Next

        If Not oItem_MaxLeft Is Nothing Then
            ' A new peak replaces the held one only when it sits higher (smaller Y) or when none
            ' is held, and its time restarts the 400 ms hold.
            If Me.m_iMaxDb_LeftY = -1 OrElse oItem_MaxLeft.DecibelLevelRectL.Y < Me.m_iMaxDb_LeftY Then
                Me.m_iMaxDb_LeftY = oItem_MaxLeft.DecibelLevelRectL.Y
                Me.m_dtMaxDb_TimeSetLeft = Now
            End If
        End If

        If Not oItem_MaxRight Is Nothing Then
            If Me.m_iMaxDb_RightY = -1 OrElse oItem_MaxRight.DecibelLevelRectL.Y < Me.m_iMaxDb_RightY Then
                Me.m_iMaxDb_RightY = oItem_MaxRight.DecibelLevelRectL.Y
                Me.m_dtMaxDb_TimeSetRight = Now
            End If
        End If

        Me.Invalidate()

        If bClipDetected Then Me.RaiseEvent_ClipCounter_SoundHasClipped()

        Me.m_dtSetValueLastInput = Now

        ' The silence marker gets the unfloored readings rounded by CInt, so -6.4 compares as -6
        ' here while the meter uses -7.
        SilenceDetectionReactToInput(CInt(LeftDecibels), CInt(RightDecibels))

    End Sub
    ''' <summary>
    ''' Drives peak decay and the input timeout; WithEvents ties its Elapsed event to
    ''' m_oTimer_Elapsed.
    ''' </summary>
    Private WithEvents m_oTimer As Timers.Timer = Nothing
    ''' <summary>
    ''' Created once. SynchronizingObject = Me raises Elapsed on the control's thread, so the peak
    ''' fields, SetValue and its events stay on the UI thread.
    ''' </summary>
    Private Sub StartMaxDbTimer()

        If Me.m_oTimer Is Nothing Then

            Me.m_oTimer = New Timers.Timer
            With Me.m_oTimer
                .AutoReset = True
                ' 20 ms ticks give about 50 updates a second.
                .Interval = 20
                .SynchronizingObject = Me
                .Start()
            End With

        End If

    End Sub
    ''' <summary>
    ''' Runs every 20 ms once the centre column is laid out, letting held peaks fall and forcing
    ''' silence when input stops.
    ''' </summary>
    Private Sub m_oTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles m_oTimer.Elapsed

        Try
            If Me.m_oCentreColumnRect <> Nothing Then

                ' After the 400 ms hold, each tick lowers a peak by 10 pixels (about 500 pixels a
                ' second), clamped at the centre column height. With a height of 200, a mark at
                ' 195 goes to 200 rather than 205. The time is not refreshed while the mark falls,
                ' so it keeps dropping until SetValue holds a higher one.
                Dim iMoveBy As Integer = 10

                'Slow it down a bit

                If Me.m_dtMaxDb_TimeSetLeft <> Nothing AndAlso Me.m_iMaxDb_LeftY > -1 Then
                    If (Now - Me.m_dtMaxDb_TimeSetLeft).TotalMilliseconds > 400 Then
                        If Me.m_iMaxDb_LeftY + iMoveBy <= Me.m_oCentreColumnRect.Height Then
                            Me.m_iMaxDb_LeftY += iMoveBy
                        Else
                            Me.m_iMaxDb_LeftY = Me.m_oCentreColumnRect.Height
                        End If
                    End If
                End If


                If Me.m_dtMaxDb_TimeSetRight <> Nothing AndAlso Me.m_iMaxDb_RightY > -1 Then
                    If (Now - Me.m_dtMaxDb_TimeSetRight).TotalMilliseconds > 400 Then
                        If Me.m_iMaxDb_RightY + iMoveBy <= Me.m_oCentreColumnRect.Height Then
                            Me.m_iMaxDb_RightY += iMoveBy
                        Else
                            Me.m_iMaxDb_RightY = Me.m_oCentreColumnRect.Height
                        End If
                    End If
                End If

                ' More than a second without input sets both channels to -500, so no row above
                ' -500 is reached. Because SetValue stamps the time again, this repeats about once
                ' a second while input stays absent.
                If Me.m_dtSetValueLastInput <> Nothing Then
                    If (Now - Me.m_dtSetValueLastInput).TotalSeconds > 1 Then
                        Me.SetValue(-500, -500)
                    End If
                End If

            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    ' invoke Init only after paint event compete
    Private m_bVUMeterPaintedInit As Boolean = False

    ''' <summary>
    ''' Places the silence marker on the first call after a skin is loaded. The Finally block sets
    ''' the flag even when placing fails, so the failure is not retried on later calls.
    ''' </summary>
    Private Sub VUMeterIsPainted()
        Try
            If Me.m_bVUMeterPaintedInit = False Then

                LogToFile("VU Meter event - VUMeterIsPainted: " & Me.Name)
                LogToFile("")

                InitSilenceDetectionMarker()

            End If

        Catch ex As Exception
            RaiseQuickError(ex)
        Finally
            Me.m_bVUMeterPaintedInit = True
        End Try
    End Sub
#End Region

#Region " Silence Detection "


    ''' <summary>
    ''' Raised with the configured wait in milliseconds when, while recording, the marker threshold
    ''' has been crossed for long enough.
    ''' </summary>
    Public Event SilentDetection_SoundDetected(ByVal sender As Object, ByVal DelayMilliSecs As Integer)
    Public Event ClipCounter_SoundHasClipped(ByVal sender As Object)

    Private Sub RaiseEvent_ClipCounter_SoundHasClipped()
        RaiseEvent ClipCounter_SoundHasClipped(Me)
    End Sub

    Private Sub RaiseEvent_SilentDetection_SoundDetected(ByVal DelayMilliSecs As Integer)
        RaiseEvent SilentDetection_SoundDetected(Me, DelayMilliSecs)
    End Sub

    ''' <summary>
    ''' Start times of the current above-marker run (Starting) and below-marker run (Ending).
    ''' Nothing (Date.MinValue) means no run is being timed.
    ''' </summary>
    Private m_dtSilenceDetectionTripped_Starting As Date
    Private m_dtSilenceDetectionTripped_Ending As Date

    Private Sub SilenceDetectionReactToInput(ByVal LeftDecibels As Integer, ByVal RightDecibels As Integer)

        Try

            ' The marker flashes when either channel is at or above its level and returns to
            ' normal otherwise, whether or not recording is on.
            If LeftDecibels >= Me.SilenceDetectionCurrentLevel OrElse RightDecibels >= Me.SilenceDetectionCurrentLevel Then
                SilenceDetectionSetImage(eMouseImg.DecibelFlash)
            Else
                SilenceDetectionSetImage(eMouseImg.Normal)
            End If

            If Me.IsRecording Then

                ' Sound at or above the marker ends any below-marker run. In the SilenceAtStart
                ' direction, the first such call only records the time. A later call raises the
                ' event once the run is older than the configured wait (or at once when the wait
                ' is 0), then clears the time so the event can fire again after another full wait.
                ' With a 300 ms wait and input every 50 ms, it fires on the call at 350 ms.
                If LeftDecibels >= Me.SilenceDetectionCurrentLevel OrElse RightDecibels >= Me.SilenceDetectionCurrentLevel Then
                    Me.m_dtSilenceDetectionTripped_Ending = Nothing
                    If Me.SilenceDetectionDirection = eSilenceDetectionDirection.SilenceAtStart Then
                        If MySettings.SilenceDetectionActive_Starting Then
                            If m_dtSilenceDetectionTripped_Starting = Nothing Then
                                m_dtSilenceDetectionTripped_Starting = Now
                            ElseIf MySettings.SilenceDetectionMustExceedMarkerForXMilliSeconds_Start = 0 OrElse (Now - m_dtSilenceDetectionTripped_Starting).TotalMilliseconds > MySettings.SilenceDetectionMustExceedMarkerForXMilliSeconds_Start Then

                                RaiseEvent_SilentDetection_SoundDetected(MySettings.SilenceDetectionMustExceedMarkerForXMilliSeconds_Start)

                                m_dtSilenceDetectionTripped_Starting = Nothing

                            End If
                        End If
                    End If
                Else

                    ' Sound below the marker ends any above-marker run. In the SilenceAtEnd
                    ' direction the event follows a quiet run longer than the wait, and a wait of
                    ' 0 turns this check off.
                    m_dtSilenceDetectionTripped_Starting = Nothing

                    If Me.SilenceDetectionDirection = eSilenceDetectionDirection.SilenceAtEnd Then
                        If MySettings.SilenceDetectionActive_Ending AndAlso MySettings.SilenceDetectionMustExceedMarkerForXMilliSeconds_End > 0 Then
                            If m_dtSilenceDetectionTripped_Ending = Nothing Then
                                m_dtSilenceDetectionTripped_Ending = Now
                            ElseIf (Now - m_dtSilenceDetectionTripped_Ending).TotalMilliseconds > MySettings.SilenceDetectionMustExceedMarkerForXMilliSeconds_End Then
                                RaiseEvent_SilentDetection_SoundDetected(MySettings.SilenceDetectionMustExceedMarkerForXMilliSeconds_End)
                                m_dtSilenceDetectionTripped_Ending = Nothing
                            End If
                        End If
                    End If

                End If

            Else

                ' Outside recording nothing is timed.
                Me.m_dtSilenceDetectionTripped_Starting = Nothing
                Me.m_dtSilenceDetectionTripped_Ending = Nothing

            End If


        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The level the marker currently sits on. It is -255 before the marker is first placed, and
    ''' any reading at or above -255 meets that level.
    ''' </summary>
    Public ReadOnly Property SilenceDetectionCurrentLevel() As Integer
        Get
            Return Me.m_iSilenceDetectionSnapToLevelCurrent
        End Get
    End Property

    ''' <summary>
    ''' Unknown is only the starting value, so the first SilenceDetectionSetImage call always passes
    ''' the change check.
    ''' </summary>
    Private Enum eMouseImg

        Normal
        MouseOver
        DecibelFlash
        Unknown
    End Enum

    Private m_eCurrentMouseImg As eMouseImg = eMouseImg.Unknown

    ''' <summary>
    ''' Swaps the marker image only on a change. While the mouse is over the marker, Normal and
    ''' DecibelFlash requests are ignored and the recorded state is left as it is. This keeps
    ''' MouseOver shown, and the Normal call on MouseLeave still takes effect.
    ''' </summary>
    Private Sub SilenceDetectionSetImage(ByVal val As eMouseImg)

        If m_eCurrentMouseImg <> val Then

            Select Case val
                Case eMouseImg.Normal

                    If Not Me.m_bSilenceMouseEntered Then
                        Me.Pic_SilenceDetection.Image = m_oSilenceDetectionImg
                        m_eCurrentMouseImg = val
                    End If

                Case eMouseImg.MouseOver
                    Me.Pic_SilenceDetection.Image = m_oSilenceDetectionImgOver
                    m_eCurrentMouseImg = val

                Case eMouseImg.DecibelFlash
                    If Not Me.m_bSilenceMouseEntered Then
                        Me.Pic_SilenceDetection.Image = m_oSilenceDetectionImgFlash
                        m_eCurrentMouseImg = val
                    End If

            End Select

        End If

    End Sub

#End Region

#Region " Silence Detection Methods "

    Private m_bSilenceIsMouseDown As Boolean = False
    Private m_oSilenceInDrag_Point As Point

    Private Sub Pic_SilenceDetection_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_SilenceDetection.MouseDown
        Try

            ' A button press on the marker starts a drag, which MouseMove follows until MouseUp
            ' clears this flag.
            Me.m_bSilenceIsMouseDown = True
            Me.m_oSilenceInDrag_Point = CType(sender, PictureBox).PointToScreen(New Point(e.X, e.Y))

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private m_bSilenceMouseEntered As Boolean = False
    Private Sub Pic_SilenceDetection_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic_SilenceDetection.MouseEnter
        Try
            Me.m_bSilenceMouseEntered = True
            Me.SilenceDetectionSetImage(eMouseImg.MouseOver)
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Pic_SilenceDetection_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic_SilenceDetection.MouseLeave
        Try

            Me.m_bSilenceMouseEntered = False

            Me.SilenceDetectionSetImage(eMouseImg.Normal)

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Pic_SilenceDetection_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_SilenceDetection.MouseMove
        Try
            ' e.Y is relative to the marker, so adding its Top gives control coordinates to
            ' compare with the row rectangles. Only a drag (button held on the marker) moves it.
            If Me.m_bSilenceIsMouseDown Then Me.MouseMove_SnapToPoint(New Point(e.X, e.Y + Me.Pic_SilenceDetection.Top))
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Pic_SilenceDetection_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_SilenceDetection.MouseUp
        Try
            Me.m_bSilenceIsMouseDown = False
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Snaps to the first row, highest level first, whose right rectangle strictly contains
    ''' point.Y. A point exactly on a row's top or bottom edge, or outside every row, leaves the
    ''' marker where it is.
    ''' </summary>
    Private Sub MouseMove_SnapToPoint(ByVal point As Point)

        For Each Level As HTFRVUDecibelItem In Me.m_oDecibelLevels

            If Level.DecibelLevelRectR <> Nothing Then

                If point.Y > Level.DecibelLevelRectR.Top AndAlso point.Y < (Level.DecibelLevelRectR.Top + Level.DecibelLevelRectR.Height) Then
                    SilenceDetectionSnapToLevel(Level.Level)
                    Exit For
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Places the marker on the level saved for the current direction. A saved level missing from
    ''' the skin falls back to Item(0), the highest level.
    ''' </summary>
    Private Sub InitSilenceDetectionMarker()
        Dim iSnapToLevel As Integer

        If Not Me.m_oDecibelLevels Is Nothing AndAlso Me.m_oDecibelLevels.Count > 0 Then

            If Me.SilenceDetectionDirection = eSilenceDetectionDirection.SilenceAtStart Then
                iSnapToLevel = MySettings.SilenceDetectionLevelStart
            Else
                iSnapToLevel = MySettings.SilenceDetectionLevelEnd
            End If

            If Me.m_oDecibelLevels.Find(iSnapToLevel) Is Nothing Then
                'If the value that has been saved has been removed, default to the first value in the list.
                iSnapToLevel = Me.m_oDecibelLevels.Item(0).Level
            End If

            SilenceDetectionSnapToLevel(iSnapToLevel)

        End If

    End Sub

#End Region

    Private m_iSilenceDetectionSnapToLevelCurrent As Integer = -255
    ''' <summary>
    ''' Moves the marker onto a row and saves that level to the direction's setting, so a drag is
    ''' remembered. The level must exist and the rows must be laid out; asking for the current level
    ''' again returns early.
    ''' </summary>
    Private Sub SilenceDetectionSnapToLevel(ByVal Level As Integer)

        If Me.m_iSilenceDetectionSnapToLevelCurrent = Level Then
            Exit Sub
        End If

        Dim oItem As HTFRVUDecibelItem = Me.m_oDecibelLevels.Find(Level)
        Dim iPntTop As Integer

        ' The three branches centre the marker on the row. On a row with top 100 and height 12, a
        ' 20-pixel marker goes to 96 and an 8-pixel marker to 102.
        If Me.m_oSilenceDetectionImg.Height > oItem.DecibelLevelRectR.Height Then
            iPntTop = CInt(oItem.DecibelLevelRectR.Top - ((Me.m_oSilenceDetectionImg.Height - oItem.DecibelLevelRectR.Height) / 2))
        ElseIf Me.m_oSilenceDetectionImg.Height < oItem.DecibelLevelRectR.Height Then
            iPntTop = CInt(oItem.DecibelLevelRectR.Top + ((oItem.DecibelLevelRectR.Height - Me.m_oSilenceDetectionImg.Height) / 2))
        Else
            iPntTop = oItem.DecibelLevelRectR.Top
        End If


        Me.Pic_SilenceDetection.Top = iPntTop
        ' The marker sits just to the right of the right column.
        Me.Pic_SilenceDetection.Left = Me.m_oRightColumnRect.Left + Me.m_oRightColumnRect.Width

        Me.m_iSilenceDetectionSnapToLevelCurrent = oItem.Level

        If Me.SilenceDetectionDirection = eSilenceDetectionDirection.SilenceAtStart Then
            MySettings.SilenceDetectionLevelStart = oItem.Level
        Else
            MySettings.SilenceDetectionLevelEnd = oItem.Level
        End If

    End Sub

    ''' <summary>
    ''' SilenceAtEnd is 0 and SilenceAtStart is 1; the control starts in SilenceAtStart.
    ''' </summary>
    Public Enum eSilenceDetectionDirection
        SilenceAtEnd
        SilenceAtStart
    End Enum
End Class
End Namespace
