' Stand-in for the Effects part of the outside AudioSoundEditor control: volume automation (fades),
' peak normalisation, and the curve designer that shows a fade curve.
Namespace AudioSoundEditor

    Public Class EffectsMan

        Private ReadOnly m_oEditor As AudioSoundEditor
        Private ReadOnly m_oEnvelope As New VolumeEnvelope

        Public ReadOnly Property CurveDesigner As New CurveDesignerMan

        Friend Sub New(ByVal editor As AudioSoundEditor)
            m_oEditor = editor
        End Sub

        Public Function VolumeAutomationReset() As enumErrorCodes
            m_oEnvelope.Clear()
            Return m_oEditor.Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        ''' <summary>Positions are always milliseconds and volumes percentages.</summary>
        Public Function VolumeAutomationSetScales(ByVal nPosUnits As enumVolumeAutomationPosUnits, ByVal nScale As enumVolumeScales) As enumErrorCodes
            Return m_oEditor.Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        ''' <summary>Adds a point (ms, 0..100); its curve shapes the segment up to the next point, Custom from the given curve designer.</summary>
        Public Function VolumeAutomationPointAddNew(ByVal nPosInMs As Integer, ByVal fVolume As Single, ByVal nCurve As enumVolumeCurves, ByVal nCurveDesignerId As Integer) As enumErrorCodes
            Dim shape As VolumeEnvelope.Curve = CurveDesigner.CurveOf(nCurve, nCurveDesignerId)
            If shape Is Nothing Then Return m_oEditor.Result(enumErrorCodes.ERR_INVALID_CURVE_DESIGNER)
            m_oEnvelope.Add(nPosInMs, fVolume / 100.0, shape)
            Return m_oEditor.Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        ''' <summary>Applies the automation to nBeginPosInMs..nEndPosInMs (-1 = the end) in the background (SoundEdit events).</summary>
        Public Function VolumeAutomationApply(ByVal nBeginPosInMs As Integer, ByVal nEndPosInMs As Integer, Optional ByVal nChannel As enumChannels = enumChannels.CHANNEL_BOTH) As enumErrorCodes
            ' nChannel is ignored in this stub, so the automation changes every channel of the
            ' range; the library applies it only to the channel that is passed.
            Return EditRange(nBeginPosInMs, nEndPosInMs, Sub(sound, first, last, progress) m_oEnvelope.Apply(sound, first, last, progress))
        End Function

        ''' <summary>Scales nBeginPosInMs..nEndPosInMs so its highest peak reaches full scale, in the background (SoundEdit events).</summary>
        Public Function NormalizationToPeakApply(ByVal nBeginPosInMs As Integer, ByVal nEndPosInMs As Integer) As enumErrorCodes
            Return EditRange(nBeginPosInMs, nEndPosInMs,
                Sub(sound, first, last, progress)
                    Dim peak As Single = 0
                    For i As Integer = first * sound.Channels To last * sound.Channels - 1
                        peak = Math.Max(peak, Math.Abs(sound.Samples(i)))
                    Next
                    progress(50)
                    If peak > 0 Then
                        For i As Integer = first * sound.Channels To last * sound.Channels - 1
                            sound.Samples(i) /= peak
                        Next
                    End If
                    progress(100)
                End Sub)
        End Function

        ''' <summary>Runs an edit on a copy of the frames of a range and then puts the copy in place.</summary>
        Private Function EditRange(ByVal nBeginPosInMs As Integer, ByVal nEndPosInMs As Integer, ByVal edit As Action(Of PcmSound, Integer, Integer, Action(Of Integer))) As enumErrorCodes
            Dim current As PcmSound = m_oEditor.Sound
            If current Is Nothing Then Return m_oEditor.Result(enumErrorCodes.ERR_SOUND_NOT_LOADED)
            Return m_oEditor.StartJob(AudioSoundEditor.Job.Editing, enumErrorCodes.ERR_EDIT_FAILED,
                Sub(progress)
                    Dim copy As New PcmSound(CType(current.Samples.Clone(), Single()), current.SampleRate, current.Channels)
                    Dim first As Integer = copy.MsToFrame(nBeginPosInMs)
                    edit(copy, first, Math.Max(first, copy.MsToFrame(nEndPosInMs)), progress)
                    m_oEditor.Sound = copy
                End Sub)
        End Function

    End Class

    ''' <summary>Small child windows that draw a fade curve; their custom points also shape Custom fades.</summary>
    Public Class CurveDesignerMan

        ''' <summary>Custom points are on a 112-unit square with y growing downward, as the fade buttons draw them.</summary>
        Private Const GRID As Double = 112

        Private ReadOnly m_oDesigners As New Dictionary(Of Integer, CurveView)

        ''' <summary>Creates a designer as a child of the window hWndParent; returns its id (0 = failure).</summary>
        Public Function Create(ByVal hWndParent As IntPtr, ByVal nLeft As Integer, ByVal nTop As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
            Dim view As New CurveView With {.Bounds = New Rectangle(nLeft, nTop, nWidth, nHeight)}
            ' Control.FromHandle gives Nothing for a window that is not a .NET control. In that
            ' case this stub never shows the designer, although it still hands out an id. The
            ' library creates its designer as a child of any window handle.
            Dim parent As Control = Control.FromHandle(hWndParent)
            If parent IsNot Nothing Then
                parent.Invoke(Sub()
                                  parent.Controls.Add(view)
                                  view.BringToFront()
                              End Sub)
            End If
            SyncLock m_oDesigners
                Dim id As Integer = m_oDesigners.Count + 1
                m_oDesigners.Add(id, view)
                Return id
            End SyncLock
        End Function

        Public Function SetPoints(ByVal nId As Integer, ByVal nLeftX As Short, ByVal nLeftY As Short, ByVal nRightX As Short, ByVal nRightY As Short) As enumErrorCodes
            Return Change(nId, Sub(v) v.Points = New Integer() {nLeftX, nLeftY, nRightX, nRightY})
        End Function

        Public Function GetGraphicalSettings(ByVal nId As Integer, ByRef settings As CURVE_DESIGNER_SETTINGS) As enumErrorCodes
            Dim view As CurveView = Nothing
            If Not m_oDesigners.TryGetValue(nId, view) Then Return enumErrorCodes.ERR_INVALID_CURVE_DESIGNER
            settings.colorBackground = view.BackColor
            settings.bFadeIn = view.FadeIn
            Return enumErrorCodes.ERROR_NO_ERROR
        End Function

        Public Function SetGraphicalSettings(ByVal nId As Integer, ByVal settings As CURVE_DESIGNER_SETTINGS) As enumErrorCodes
            Return Change(nId, Sub(v)
                                   v.BackColor = settings.colorBackground
                                   v.FadeIn = settings.bFadeIn
                               End Sub)
        End Function

        Public Function DisplayCurveType(ByVal nId As Integer, ByVal nCurve As enumVolumeCurves) As enumErrorCodes
            Return Change(nId, Sub(v) v.CurveType = nCurve)
        End Function

        Private Function Change(ByVal nId As Integer, ByVal apply As Action(Of CurveView)) As enumErrorCodes
            Dim view As CurveView = Nothing
            If Not m_oDesigners.TryGetValue(nId, view) Then Return enumErrorCodes.ERR_INVALID_CURVE_DESIGNER
            apply(view)
            view.Invalidate()
            Return enumErrorCodes.ERROR_NO_ERROR
        End Function

        ''' <summary>The shape of a curve type; Custom takes the points of designer nId (Nothing if there is no such designer).</summary>
        Friend Function CurveOf(ByVal nCurve As enumVolumeCurves, ByVal nId As Integer) As VolumeEnvelope.Curve
            Dim view As CurveView = Nothing
            If nCurve = enumVolumeCurves.Custom AndAlso Not m_oDesigners.TryGetValue(nId, view) Then Return Nothing
            Return Shape(nCurve, If(view Is Nothing, Nothing, view.Points))
        End Function

        Friend Shared Function Shape(ByVal nCurve As enumVolumeCurves, ByVal points As Integer()) As VolumeEnvelope.Curve
            Select Case nCurve
                Case enumVolumeCurves.ConcaveCurve ' exponential
                    Return VolumeEnvelope.FromFadeIn(Function(t) (Math.Exp(4 * t) - 1) / (Math.Exp(4) - 1))
                Case enumVolumeCurves.ConvexCurve ' cosine (quarter wave)
                    Return VolumeEnvelope.FromFadeIn(Function(t) Math.Sin(t * Math.PI / 2))
                Case enumVolumeCurves.RSCurve ' S-curve
                    Return VolumeEnvelope.FromFadeIn(Function(t) (1 - Math.Cos(t * Math.PI)) / 2)
                Case enumVolumeCurves.Custom
                    If points Is Nothing Then Return VolumeEnvelope.Linear
                    Dim rise As Double(,) = Bezier(0, GRID, points, GRID, 0)
                    Dim fall As Double(,) = Bezier(0, 0, points, GRID, GRID)
                    Return Function(t, rising) If(rising, LevelAt(rise, t), 1 - LevelAt(fall, t))
                Case Else ' SCurve (the settings' "linear") and NONE
                    Return VolumeEnvelope.Linear
            End Select
        End Function

        ''' <summary>Samples a cubic Bezier between (x0,y0) and (x3,y3) with the two custom points, as rows (time 0..1, level 0..1).</summary>
        Private Shared Function Bezier(ByVal x0 As Double, ByVal y0 As Double, ByVal p As Integer(), ByVal x3 As Double, ByVal y3 As Double) As Double(,)
            Const STEPS As Integer = 256
            Dim table(STEPS, 1) As Double
            For i As Integer = 0 To STEPS
                Dim u As Double = i / STEPS, v As Double = 1 - u
                Dim x As Double = v * v * v * x0 + 3 * v * v * u * p(0) + 3 * v * u * u * p(2) + u * u * u * x3
                Dim y As Double = v * v * v * y0 + 3 * v * v * u * p(1) + 3 * v * u * u * p(3) + u * u * u * y3
                table(i, 0) = x / GRID
                table(i, 1) = 1 - y / GRID
            Next
            Return table
        End Function

        Private Shared Function LevelAt(ByVal table As Double(,), ByVal t As Double) As Double
            For i As Integer = 1 To table.GetUpperBound(0)
                If table(i, 0) >= t Then
                    Dim span As Double = table(i, 0) - table(i - 1, 0)
                    Dim f As Double = If(span <= 0, 1, (t - table(i - 1, 0)) / span)
                    Return Math.Max(0, Math.Min(1, table(i - 1, 1) + (table(i, 1) - table(i - 1, 1)) * f))
                End If
            Next
            Return Math.Max(0, Math.Min(1, table(table.GetUpperBound(0), 1)))
        End Function

        ''' <summary>Draws the curve: a rise for a fade-in designer, a fall for a fade-out one.</summary>
        Private Class CurveView
            Inherits Control

            Public Points As Integer()
            Public CurveType As enumVolumeCurves = enumVolumeCurves.SCurve
            Public FadeIn As Boolean = True

            Public Sub New()
                DoubleBuffered = True
            End Sub

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                e.Graphics.Clear(BackColor)
                If Width < 2 OrElse Height < 2 Then Return
                Dim curve As VolumeEnvelope.Curve = Shape(CurveType, Points)
                Dim line(Width - 1) As PointF
                For x As Integer = 0 To Width - 1
                    Dim t As Double = x / (Width - 1)
                    Dim level As Double = If(FadeIn, curve(t, True), 1 - curve(t, False))
                    line(x) = New PointF(x, CSng((1 - level) * (Height - 1)))
                Next
                e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Using pen As New Pen(ForeColor, 2)
                    e.Graphics.DrawLines(pen, line)
                End Using
            End Sub
        End Class

    End Class

End Namespace
