' Shared by the stand-ins for the AudioSoundRecorder, AudioSoundEditor and AudioDjStudio
' components: a decoded sound held in memory as interleaved float samples (-1..1).
Namespace AudioCore

    Public Class PcmSound

        Public ReadOnly Samples As Single()
        Public ReadOnly SampleRate As Integer
        Public ReadOnly Channels As Integer

        Public Sub New(ByVal samples As Single(), ByVal sampleRate As Integer, ByVal channels As Integer)
            Me.Samples = samples
            Me.SampleRate = sampleRate
            Me.Channels = channels
        End Sub

        Public ReadOnly Property Frames As Integer
            Get
                Return Samples.Length \ Channels
            End Get
        End Property

        Public ReadOnly Property DurationMs As Integer
            Get
                Return CInt(CLng(Frames) * 1000 \ SampleRate)
            End Get
        End Property

        ''' <summary>The frame at a position in ms, clamped to 0..Frames; a negative end means the end.</summary>
        Public Function MsToFrame(ByVal ms As Long) As Integer
            If ms < 0 Then Return Frames
            Return CInt(Math.Min(CLng(Frames), ms * SampleRate \ 1000))
        End Function

        ''' <summary>Peaks of a run of frames, 0..32767; a mono sound gives the same peak twice.</summary>
        Public Sub Peaks(ByVal firstFrame As Integer, ByVal frameCount As Integer, ByRef left As Integer, ByRef right As Integer)
            Dim l, r As Single
            Dim last As Integer = Math.Min(Frames, firstFrame + frameCount)
            For f As Integer = Math.Max(0, firstFrame) To last - 1
                l = Math.Max(l, Math.Abs(Samples(f * Channels)))
                r = Math.Max(r, Math.Abs(Samples(f * Channels + Channels - 1)))
            Next
            left = CInt(Math.Min(1.0F, l) * 32767)
            right = CInt(Math.Min(1.0F, r) * 32767)
        End Sub

        ''' <summary>A copy of frames firstFrame..lastFrame-1.</summary>
        Public Function Slice(ByVal firstFrame As Integer, ByVal lastFrame As Integer) As PcmSound
            Dim part((lastFrame - firstFrame) * Channels - 1) As Single
            Array.Copy(Samples, firstFrame * Channels, part, 0, part.Length)
            Return New PcmSound(part, SampleRate, Channels)
        End Function

        ''' <summary>A copy without frames firstFrame..lastFrame-1.</summary>
        Public Function WithoutFrames(ByVal firstFrame As Integer, ByVal lastFrame As Integer) As PcmSound
            Dim rest((Frames - (lastFrame - firstFrame)) * Channels - 1) As Single
            Array.Copy(Samples, 0, rest, 0, firstFrame * Channels)
            Array.Copy(Samples, lastFrame * Channels, rest, firstFrame * Channels, (Frames - lastFrame) * Channels)
            Return New PcmSound(rest, SampleRate, Channels)
        End Function

    End Class

End Namespace
