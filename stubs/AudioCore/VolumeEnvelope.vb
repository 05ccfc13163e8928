' Shared by the stand-ins for the AudioSoundEditor and AudioDjStudio components: volume automation,
' a list of points (position in ms, level 0..1) where each point's curve shapes the segment after it.
Namespace AudioCore

    Public Class VolumeEnvelope

        ''' <summary>
        ''' A curve gives, for the time fraction t (0..1) of a segment, the fraction of the way from
        ''' the first level to the second; rising tells whether the level goes up.
        ''' </summary>
        Public Delegate Function Curve(ByVal t As Double, ByVal rising As Boolean) As Double

        Private Class Point
            Public PosMs As Double
            Public Level As Double
            Public Shape As Curve
        End Class

        Private ReadOnly m_oPoints As New List(Of Point)

        ''' <summary>Straight line.</summary>
        Public Shared ReadOnly Linear As Curve = Function(t, rising) t

        ''' <summary>
        ''' A curve from a fade-in shape (level over time for a rise from 0 to 1); a fall plays the
        ''' shape backwards, so a fade-out mirrors the fade-in.
        ''' </summary>
        Public Shared Function FromFadeIn(ByVal fadeIn As Func(Of Double, Double)) As Curve
            Return Function(t, rising) If(rising, fadeIn(t), 1 - fadeIn(1 - t))
        End Function

        Public Sub Clear()
            SyncLock m_oPoints
                m_oPoints.Clear()
            End SyncLock
        End Sub

        Public Sub Add(ByVal posMs As Double, ByVal level As Double, ByVal shape As Curve)
            SyncLock m_oPoints
                Dim index As Integer = m_oPoints.FindLastIndex(Function(p) p.PosMs <= posMs) + 1
                m_oPoints.Insert(index, New Point With {.PosMs = posMs, .Level = level, .Shape = If(shape, Linear)})
            End SyncLock
        End Sub

        ''' <summary>The level at a position: 1 without points, the end levels outside them.</summary>
        Public Function LevelAt(ByVal ms As Double) As Double
            SyncLock m_oPoints
                If m_oPoints.Count = 0 Then Return 1
                If ms <= m_oPoints(0).PosMs Then Return m_oPoints(0).Level
                For i As Integer = 1 To m_oPoints.Count - 1
                    Dim a As Point = m_oPoints(i - 1), b As Point = m_oPoints(i)
                    If ms < b.PosMs Then
                        Dim t As Double = (ms - a.PosMs) / (b.PosMs - a.PosMs)
                        Return a.Level + (b.Level - a.Level) * a.Shape(t, b.Level >= a.Level)
                    End If
                Next
                Return m_oPoints(m_oPoints.Count - 1).Level
            End SyncLock
        End Function

        ''' <summary>Multiplies frames firstFrame..lastFrame-1 by the level at each frame's position.</summary>
        Public Sub Apply(ByVal sound As PcmSound, ByVal firstFrame As Integer, ByVal lastFrame As Integer, ByVal progress As Action(Of Integer))
            For f As Integer = firstFrame To lastFrame - 1
                Dim gain As Single = CSng(LevelAt(f * 1000.0 / sound.SampleRate))
                For c As Integer = 0 To sound.Channels - 1
                    sound.Samples(f * sound.Channels + c) *= gain
                Next
                If (f - firstFrame) Mod 65536 = 0 Then progress(CInt(CLng(f - firstFrame) * 100 \ Math.Max(1, lastFrame - firstFrame)))
            Next
            progress(100)
        End Sub

    End Class

End Namespace
