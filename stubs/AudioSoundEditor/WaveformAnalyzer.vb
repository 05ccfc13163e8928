' Stand-in for the waveform analyzer of the outside AudioSoundEditor control: analyses the peaks of
' the sound and shows them in a child window, with the playback and position lines, mouse selection
' of a range, and zoom.
Namespace AudioSoundEditor

    Public Class WaveformAnalyzerMan

        ''' <summary>Frames summarised by one pair of peaks.</summary>
        Private Const BLOCK As Integer = 256

        Private ReadOnly m_oEditor As AudioSoundEditor
        Private m_oView As WaveformView
        Private m_oSettings As WAVEFORM_ANALYZER_SETTINGS_2
        Private m_afLow, m_afHigh As Single()
        Private m_iBlockRate As Double
        Private m_bSelection As Boolean
        Private m_iSelBegin, m_iSelEnd, m_iViewBegin, m_iViewEnd As Integer
        Private m_iPositionLine As Integer
        Private m_iPlaybackLine As Integer = -1

        Friend Sub New(ByVal editor As AudioSoundEditor)
            m_oEditor = editor
            With m_oSettings
                .colorWaveLine = Color.Lime
                .colorWaveBackground = Color.Black
                .colorWavePlaybackLine = Color.White
                .colorWavePositionLine = Color.Red
                .fVerticalZoomFactor = 1
            End With
        End Sub

        ''' <summary>Creates the display as a child of the window hWndParent.</summary>
        Public Function Create(ByVal hWndParent As IntPtr, ByVal nLeft As Integer, ByVal nTop As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As enumErrorCodes
            ' Control.FromHandle gives Nothing for a window that is not a Windows Forms control of
            ' this process, so here Create fails with ERR_ANALYZER_NOT_CREATED for such a parent,
            ' while the real analyzer takes any window handle as its parent.
            Dim parent As Control = Control.FromHandle(hWndParent)
            If parent Is Nothing Then Return m_oEditor.Result(enumErrorCodes.ERR_ANALYZER_NOT_CREATED)
            m_oView = New WaveformView(Me) With {.Bounds = New Rectangle(nLeft, nTop, nWidth, nHeight)}
            parent.Controls.Add(m_oView)
            m_oView.BringToFront()
            Return m_oEditor.Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function Show(ByVal bShow As Boolean) As enumErrorCodes
            If m_oView Is Nothing Then Return m_oEditor.Result(enumErrorCodes.ERR_ANALYZER_NOT_CREATED)
            m_oView.Visible = bShow
            Return m_oEditor.Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function Move(ByVal nLeft As Integer, ByVal nTop As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As enumErrorCodes
            If m_oView Is Nothing Then Return m_oEditor.Result(enumErrorCodes.ERR_ANALYZER_NOT_CREATED)
            m_oView.Bounds = New Rectangle(nLeft, nTop, nWidth, nHeight)
            m_oEditor.RaiseDisplayWidthChange()
            Return m_oEditor.Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        ''' <summary>Size of the display; fails while it has not been created.</summary>
        Public Function GetDisplayWidth(ByRef nWidth As Integer, ByRef nHeight As Integer) As enumErrorCodes
            If m_oView Is Nothing Then Return enumErrorCodes.ERR_ANALYZER_NOT_CREATED
            nWidth = m_oView.Width
            nHeight = m_oView.Height
            Return enumErrorCodes.ERROR_NO_ERROR
        End Function

        Public Sub GetGraphicalSettings2(ByRef settings As WAVEFORM_ANALYZER_SETTINGS_2)
            settings = m_oSettings
        End Sub

        Public Sub SetGraphicalSettings2(ByVal settings As WAVEFORM_ANALYZER_SETTINGS_2)
            m_oSettings = settings
            Refresh()
        End Sub

        ''' <summary>Computes the peaks of the whole sound in the background (WaveAnalysisPerc/Done).</summary>
        Public Function AnalyzeFullSound() As enumErrorCodes
            Dim sound As PcmSound = m_oEditor.Sound
            If sound Is Nothing Then Return m_oEditor.Result(enumErrorCodes.ERR_SOUND_NOT_LOADED)
            Return m_oEditor.StartJob(AudioSoundEditor.Job.Analyzing, enumErrorCodes.ERR_SOUND_NOT_LOADED,
                Sub(progress)
                    Dim blocks As Integer = (sound.Frames + BLOCK - 1) \ BLOCK
                    Dim low(blocks - 1), high(blocks - 1) As Single
                    For b As Integer = 0 To blocks - 1
                        For i As Integer = b * BLOCK * sound.Channels To Math.Min(sound.Frames, (b + 1) * BLOCK) * sound.Channels - 1
                            low(b) = Math.Min(low(b), sound.Samples(i))
                            high(b) = Math.Max(high(b), sound.Samples(i))
                        Next
                        If b Mod 1000 = 0 Then progress(CInt(CLng(b) * 100 \ blocks))
                    Next
                    progress(100)
                    m_afLow = low
                    m_afHigh = high
                    m_iBlockRate = sound.SampleRate / BLOCK
                    If m_iViewEnd <= m_iViewBegin OrElse m_iViewEnd > sound.DurationMs Then m_iViewBegin = 0 : m_iViewEnd = sound.DurationMs
                End Sub)
        End Function

        Public Function GetSelection(ByRef bSelectionAvailable As Boolean, ByRef nBeginPosInMs As Integer, ByRef nEndPosInMs As Integer) As enumErrorCodes
            bSelectionAvailable = m_bSelection
            nBeginPosInMs = m_iSelBegin
            nEndPosInMs = m_iSelEnd
            Return enumErrorCodes.ERROR_NO_ERROR
        End Function

        Public Function SetSelection(ByVal bSelectionAvailable As Boolean, Optional ByVal nBeginPosInMs As Integer = 0, Optional ByVal nEndPosInMs As Integer = 0) As enumErrorCodes
            m_bSelection = bSelectionAvailable
            m_iSelBegin = If(bSelectionAvailable, Math.Min(nBeginPosInMs, nEndPosInMs), 0)
            m_iSelEnd = If(bSelectionAvailable, Math.Max(nBeginPosInMs, nEndPosInMs), 0)
            Refresh()
            m_oEditor.RaiseSelectionChange(New WaveAnalyzerSelectionChangeEventArgs With {.bSelectionAvailable = m_bSelection, .nBeginPosInMs = m_iSelBegin, .nEndPosInMs = m_iSelEnd})
            Return enumErrorCodes.ERROR_NO_ERROR
        End Function

        ''' <summary>Shows nBeginPosInMs..nEndPosInMs (-1 = the end).</summary>
        Public Function SetDisplayRange(ByVal nBeginPosInMs As Integer, Optional ByVal nEndPosInMs As Integer = -1) As enumErrorCodes
            Dim duration As Integer = m_oEditor.GetSoundDuration()
            If nEndPosInMs < 0 OrElse nEndPosInMs > duration Then nEndPosInMs = duration
            m_iViewBegin = Math.Max(0, Math.Min(nBeginPosInMs, nEndPosInMs - 1))
            m_iViewEnd = Math.Max(m_iViewBegin + 1, nEndPosInMs)
            Refresh()
            m_oEditor.RaiseDisplayRangeChange(New WaveAnalyzerDisplayRangeChangeEventArgs With {.nBeginPosInMs = m_iViewBegin, .nEndPosInMs = m_iViewEnd})
            Return enumErrorCodes.ERROR_NO_ERROR
        End Function

        Public Function ZoomIn() As enumErrorCodes
            Dim quarter As Integer = (m_iViewEnd - m_iViewBegin) \ 4
            Return SetDisplayRange(m_iViewBegin + quarter, m_iViewEnd - quarter)
        End Function

        Public Function ZoomOut() As enumErrorCodes
            Dim half As Integer = (m_iViewEnd - m_iViewBegin) \ 2
            Return SetDisplayRange(m_iViewBegin - half, m_iViewEnd + half)
        End Function

        Public Function ZoomToFullSound() As enumErrorCodes
            Return SetDisplayRange(0, -1)
        End Function

        ''' <summary>Shows the selected range; bClearSelection removes the selection afterwards.</summary>
        Public Function ZoomToSelection(ByVal bClearSelection As Boolean) As enumErrorCodes
            If Not m_bSelection Then Return enumErrorCodes.ERROR_NO_ERROR
            SetDisplayRange(m_iSelBegin, m_iSelEnd)
            If bClearSelection Then SetSelection(False)
            Return enumErrorCodes.ERROR_NO_ERROR
        End Function

        ''' <summary>Moves the playback line; -1 hides it.</summary>
        Friend Sub ShowPlaybackPosition(ByVal nPosInMs As Integer)
            m_iPlaybackLine = nPosInMs
            Refresh()
        End Sub

        Friend Sub Refresh()
            If m_oView IsNot Nothing Then m_oView.Invalidate()
        End Sub

        Private Function MsAtX(ByVal x As Integer) As Integer
            Return m_iViewBegin + CInt(CLng(Math.Max(0, Math.Min(x, m_oView.Width))) * (m_iViewEnd - m_iViewBegin) \ Math.Max(1, m_oView.Width))
        End Function

        Private Function XAtMs(ByVal ms As Integer) As Single
            Return CSng((ms - m_iViewBegin) * m_oView.Width / Math.Max(1, m_iViewEnd - m_iViewBegin))
        End Function

        Private Sub Paint(ByVal g As Graphics)
            g.Clear(m_oSettings.colorWaveBackground)
            Dim w As Integer = m_oView.Width, mid As Single = m_oView.Height / 2.0F
            If m_bSelection Then
                Using brush As New SolidBrush(Color.FromArgb(80, SystemColors.Highlight))
                    g.FillRectangle(brush, XAtMs(m_iSelBegin), 0, XAtMs(m_iSelEnd) - XAtMs(m_iSelBegin), m_oView.Height)
                End Using
            End If
            Dim low As Single() = m_afLow, high As Single() = m_afHigh
            If low IsNot Nothing AndAlso low.Length > 0 Then
                Dim scale As Single = mid * m_oSettings.fVerticalZoomFactor
                Using pen As New Pen(m_oSettings.colorWaveLine)
                    For x As Integer = 0 To w - 1
                        Dim first As Integer = Math.Min(low.Length - 1, CInt(MsAtX(x) * m_iBlockRate / 1000))
                        Dim last As Integer = Math.Max(first, Math.Min(low.Length - 1, CInt(MsAtX(x + 1) * m_iBlockRate / 1000) - 1))
                        Dim lo As Single = 0, hi As Single = 0
                        For b As Integer = first To last
                            lo = Math.Min(lo, low(b)) : hi = Math.Max(hi, high(b))
                        Next
                        g.DrawLine(pen, x, Math.Max(0, mid - hi * scale), x, Math.Min(m_oView.Height - 1, mid - lo * scale + 1))
                    Next
                End Using
            End If
            Dim lineWidth As Single = If(m_oSettings.nWavePositionLineType = enumWaveformLineModes.LINE_MODE_WIDE, 2, 1)
            Using pen As New Pen(m_oSettings.colorWavePositionLine, lineWidth)
                g.DrawLine(pen, XAtMs(m_iPositionLine), 0, XAtMs(m_iPositionLine), m_oView.Height)
            End Using
            If m_iPlaybackLine >= 0 Then
                Using pen As New Pen(m_oSettings.colorWavePlaybackLine, lineWidth)
                    g.DrawLine(pen, XAtMs(m_iPlaybackLine), 0, XAtMs(m_iPlaybackLine), m_oView.Height)
                End Using
            End If
        End Sub

        ''' <summary>Left drag selects a range, a left click moves the position line, the right button is reported.</summary>
        Private Sub Mouse(ByVal e As MouseEventArgs, ByVal phase As Integer)
            If e.Button = MouseButtons.Right AndAlso phase = 0 Then
                m_oEditor.RaiseMouseNotification(enumMouseActions.AS_MOUSE_ACTION_RBUTTONDOWN)
            ElseIf e.Button = MouseButtons.Left Then
                Dim ms As Integer = MsAtX(e.X)
                If phase = 0 Then m_iPositionLine = ms
                m_iSelBegin = Math.Min(m_iPositionLine, ms)
                m_iSelEnd = Math.Max(m_iPositionLine, ms)
                m_bSelection = m_iSelEnd > m_iSelBegin
                Refresh()
                If phase = 2 Then
                    m_oEditor.RaiseLineMoved()
                    m_oEditor.RaiseSelectionChange(New WaveAnalyzerSelectionChangeEventArgs With {.bSelectionAvailable = m_bSelection, .nBeginPosInMs = m_iSelBegin, .nEndPosInMs = m_iSelEnd})
                End If
            End If
        End Sub

        Private Class WaveformView
            Inherits Control

            Private ReadOnly m_oOwner As WaveformAnalyzerMan

            Public Sub New(ByVal owner As WaveformAnalyzerMan)
                m_oOwner = owner
                DoubleBuffered = True
            End Sub

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                m_oOwner.Paint(e.Graphics)
            End Sub

            Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
                m_oOwner.Mouse(e, 0)
            End Sub

            Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
                m_oOwner.Mouse(e, 1)
            End Sub

            Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
                m_oOwner.Mouse(e, 2)
            End Sub
        End Class

    End Class

End Namespace
