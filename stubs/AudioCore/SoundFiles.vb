' Shared by the stand-ins for the AudioSoundRecorder, AudioSoundEditor and AudioDjStudio
' components: decoding (NAudio.Core for WAV, NLayer for MPEG audio, Debian's ffmpeg for the rest),
' rate and channel conversion, WAV writing in every bit depth, and encoding with lame and ffmpeg.
Imports NAudio.Wave
Imports NAudio.Wave.SampleProviders

Namespace AudioCore

    Public Module SoundFiles

        ''' <summary>Decodes a sound file into memory. progress gets 0..100.</summary>
        Public Function Decode(ByVal path As String, Optional ByVal progress As Action(Of Integer) = Nothing) As PcmSound
            If Not File.Exists(path) Then Throw New FileNotFoundException("No such sound file", path)
            Select Case IO.Path.GetExtension(path).ToLowerInvariant()
                Case ".wav"
                    Try
                        Return DecodeWav(path, progress)
                    Catch ex As FormatException
                        ' Encodings NAudio cannot read are left to ffmpeg.
                    Catch ex As ArgumentException
                    End Try
                Case ".mp1", ".mp2", ".mp3"
                    Return DecodeMpeg(path, progress)
            End Select
            Return DecodeWithFfmpeg(path, progress)
        End Function

        Private Function DecodeWav(ByVal path As String, ByVal progress As Action(Of Integer)) As PcmSound
            Using reader As New WaveFileReader(path)
                Dim total As Long = Math.Max(1L, reader.SampleCount * reader.WaveFormat.Channels)
                Dim source As IWaveProvider = reader
                ' WAVE_FORMAT_EXTENSIBLE (ffmpeg writes it above 16 bits) is read as its plain PCM or float twin.
                Dim f As WaveFormat = reader.WaveFormat
                If f.Encoding = WaveFormatEncoding.Extensible Then
                    ' The sub-format GUID starts at byte 6 of the extra data; its first byte is 3 for float.
                    Dim extra As WaveFormatExtraData = TryCast(f, WaveFormatExtraData)
                    Dim isFloat As Boolean = extra IsNot Nothing AndAlso extra.ExtraData(6) = 3
                    source = New RawSourceWaveStream(reader, If(isFloat, WaveFormat.CreateIeeeFloatWaveFormat(f.SampleRate, f.Channels), New WaveFormat(f.SampleRate, f.BitsPerSample, f.Channels)))
                End If
                Return ReadAll(source.ToSampleProvider(), total, progress)
            End Using
        End Function

        Private Function DecodeMpeg(ByVal path As String, ByVal progress As Action(Of Integer)) As PcmSound
            Using mpeg As New NLayer.MpegFile(path)
                Dim all As New List(Of Single)
                Dim buffer(mpeg.SampleRate * mpeg.Channels - 1) As Single
                Dim read As Integer = mpeg.ReadSamples(buffer, 0, buffer.Length)
                Dim total As Long = Math.Max(1L, mpeg.Length \ 4)
                While read > 0
                    all.AddRange(If(read = buffer.Length, buffer, buffer.Take(read)))
                    Report(progress, all.Count * 100L \ total)
                    read = mpeg.ReadSamples(buffer, 0, buffer.Length)
                End While
                Return New PcmSound(all.ToArray(), mpeg.SampleRate, mpeg.Channels)
            End Using
        End Function

        Private Function DecodeWithFfmpeg(ByVal path As String, ByVal progress As Action(Of Integer)) As PcmSound
            Return WithTempWav(Function(temp)
                                   RunTool("ffmpeg", "-v error -y -i " & Quote(path) & " -vn -c:a pcm_f32le " & Quote(temp))
                                   Report(progress, 50)
                                   Dim sound As PcmSound = DecodeWav(temp, Nothing)
                                   Report(progress, 100)
                                   Return sound
                               End Function)
        End Function

        ''' <summary>Runs body with the path of a temporary WAV file, deleted afterwards.</summary>
        Private Function WithTempWav(Of T)(ByVal body As Func(Of String, T)) As T
            Dim temp As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".wav")
            Try
                Return body(temp)
            Finally
                If File.Exists(temp) Then File.Delete(temp)
            End Try
        End Function

        Private Function ReadAll(ByVal source As ISampleProvider, ByVal expected As Long, ByVal progress As Action(Of Integer)) As PcmSound
            Dim all As New List(Of Single)
            Dim buffer(source.WaveFormat.SampleRate * source.WaveFormat.Channels - 1) As Single
            Dim read As Integer = source.Read(buffer, 0, buffer.Length)
            While read > 0
                all.AddRange(If(read = buffer.Length, buffer, buffer.Take(read)))
                Report(progress, all.Count * 100L \ expected)
                read = source.Read(buffer, 0, buffer.Length)
            End While
            Return New PcmSound(all.ToArray(), source.WaveFormat.SampleRate, source.WaveFormat.Channels)
        End Function

        Private Sub Report(ByVal progress As Action(Of Integer), ByVal percent As Long)
            If progress IsNot Nothing Then progress(CInt(Math.Min(100L, percent)))
        End Sub

        ''' <summary>The sound at another rate and channel count; 0 or less keeps the current one.</summary>
        Public Function Convert(ByVal sound As PcmSound, ByVal sampleRate As Integer, ByVal channels As Integer) As PcmSound
            If channels <= 0 Then channels = sound.Channels
            If sampleRate <= 0 Then sampleRate = sound.SampleRate
            Dim result As PcmSound = sound
            If channels <> sound.Channels Then
                Dim out(sound.Frames * channels - 1) As Single
                For f As Integer = 0 To sound.Frames - 1
                    For c As Integer = 0 To channels - 1
                        If channels = 1 Then
                            Dim sum As Single = 0
                            For k As Integer = 0 To sound.Channels - 1
                                sum += sound.Samples(f * sound.Channels + k)
                            Next
                            out(f) = sum / sound.Channels
                        Else
                            out(f * channels + c) = sound.Samples(f * sound.Channels + Math.Min(c, sound.Channels - 1))
                        End If
                    Next
                Next
                result = New PcmSound(out, sound.SampleRate, channels)
            End If
            If sampleRate <> result.SampleRate Then
                Dim resampler As New WdlResamplingSampleProvider(New ArraySampleProvider(result), sampleRate)
                result = ReadAll(resampler, 1, Nothing)
            End If
            Return result
        End Function

        ''' <summary>Writes a WAV file: PCM of 8, 16, 24 or 32 bits, or 32-bit float.</summary>
        Public Sub WriteWav(ByVal sound As PcmSound, ByVal path As String, ByVal bits As Integer, ByVal isFloat As Boolean, Optional ByVal progress As Action(Of Integer) = Nothing)
            Dim format As WaveFormat = If(isFloat, WaveFormat.CreateIeeeFloatWaveFormat(sound.SampleRate, sound.Channels), New WaveFormat(sound.SampleRate, bits, sound.Channels))
            Dim size As Integer = bits \ 8
            Using writer As New WaveFileWriter(path, format)
                Const chunk As Integer = 65536
                Dim bytes(chunk * size - 1) As Byte
                For first As Integer = 0 To sound.Samples.Length - 1 Step chunk
                    Dim count As Integer = Math.Min(chunk, sound.Samples.Length - first)
                    For i As Integer = 0 To count - 1
                        Dim s As Double = Math.Max(-1.0, Math.Min(1.0, sound.Samples(first + i)))
                        Dim v As Integer
                        Select Case If(isFloat, 0, bits)
                            Case 0
                                BitConverter.GetBytes(CSng(s)).CopyTo(bytes, i * 4)
                            Case 8
                                bytes(i) = CByte(Math.Round(s * 127) + 128)
                            Case 16
                                v = CInt(Math.Round(s * 32767))
                                bytes(i * 2) = CByte(v And &HFF) : bytes(i * 2 + 1) = CByte((v >> 8) And &HFF)
                            Case 24
                                v = CInt(Math.Round(s * 8388607))
                                bytes(i * 3) = CByte(v And &HFF) : bytes(i * 3 + 1) = CByte((v >> 8) And &HFF) : bytes(i * 3 + 2) = CByte((v >> 16) And &HFF)
                            Case 32
                                BitConverter.GetBytes(CInt(Math.Round(s * 2147483647.0))).CopyTo(bytes, i * 4)
                        End Select
                    Next
                    writer.Write(bytes, 0, count * size)
                    Report(progress, (CLng(first) + count) * 100 \ Math.Max(1, sound.Samples.Length))
                Next
            End Using
        End Sub

        ''' <summary>Encodes to MP3 with lame; options is a lame command line in Windows quoting ("" inside quotes is a quote).</summary>
        Public Sub EncodeMp3(ByVal sound As PcmSound, ByVal path As String, ByVal options As String)
            Dim args As New Text.StringBuilder("--quiet")
            For Each word As String In SplitOptions(options)
                args.Append(" ").Append(Quote(word))
            Next
            WithTempWav(Function(temp)
                            WriteWav(sound, temp, 16, False)
                            RunTool("lame", args.ToString() & " " & Quote(temp) & " " & Quote(path))
                            Return True
                        End Function)
        End Sub

        ''' <summary>Encodes with ffmpeg; codecOptions are ffmpeg output options such as "-c:a libvorbis -q:a 5".</summary>
        Public Sub EncodeWithFfmpeg(ByVal sound As PcmSound, ByVal path As String, ByVal codecOptions As String)
            WithTempWav(Function(temp)
                            WriteWav(sound, temp, 32, True)
                            RunTool("ffmpeg", "-v error -y -i " & Quote(temp) & " " & codecOptions & " " & Quote(path))
                            Return True
                        End Function)
        End Sub

        ''' <summary>Splits a command line the Windows way: spaces separate, quotes group, "" inside quotes is a quote.</summary>
        Public Function SplitOptions(ByVal line As String) As List(Of String)
            Dim words As New List(Of String)
            Dim word As New Text.StringBuilder
            Dim inQuotes, hasWord As Boolean
            Dim i As Integer = 0
            While i < If(line, "").Length
                Dim c As Char = line(i)
                If c = """"c Then
                    If inQuotes AndAlso i + 1 < line.Length AndAlso line(i + 1) = """"c Then
                        word.Append(""""c) : i += 1
                    Else
                        inQuotes = Not inQuotes
                    End If
                    hasWord = True
                ElseIf Char.IsWhiteSpace(c) AndAlso Not inQuotes Then
                    If hasWord Then words.Add(word.ToString())
                    word.Clear() : hasWord = False
                Else
                    word.Append(c) : hasWord = True
                End If
                i += 1
            End While
            If hasWord Then words.Add(word.ToString())
            Return words
        End Function

        ''' <summary>Quotes one argument for Mono's Process.Start, which splits Arguments like a POSIX shell.</summary>
        Public Function Quote(ByVal word As String) As String
            Dim escaped As New Text.StringBuilder("""")
            For Each c As Char In word
                If c = "\"c OrElse c = """"c OrElse c = "$"c OrElse c = "`"c Then escaped.Append("\"c)
                escaped.Append(c)
            Next
            Return escaped.Append(""""c).ToString()
        End Function

        ''' <summary>Runs a tool and waits; a non-zero exit code throws with the tool's error output.</summary>
        Public Sub RunTool(ByVal exe As String, ByVal arguments As String)
            Dim info As New ProcessStartInfo(exe, arguments) With {
                .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True, .CreateNoWindow = True}
            Using p As Process = Process.Start(info)
                Dim errors = p.StandardError.ReadToEndAsync()
                p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New IOException(exe & " failed (" & p.ExitCode & "): " & errors.Result)
            End Using
        End Sub

        ''' <summary>Milliseconds as "hh:mm:ss" (or "mm:ss" without hours), with ".fff" when asked.</summary>
        Public Function FormatTime(ByVal ms As Long, ByVal withHours As Boolean, ByVal withMilliseconds As Boolean) As String
            ms = Math.Max(0L, ms)
            Dim text As String
            If withHours Then
                text = String.Format("{0:00}:{1:00}:{2:00}", ms \ 3600000, (ms \ 60000) Mod 60, (ms \ 1000) Mod 60)
            Else
                text = String.Format("{0:00}:{1:00}", ms \ 60000, (ms \ 1000) Mod 60)
            End If
            If withMilliseconds Then text &= String.Format(".{0:000}", ms Mod 1000)
            Return text
        End Function

        ''' <summary>Feeds a PcmSound to NAudio's sample providers.</summary>
        Private Class ArraySampleProvider
            Implements ISampleProvider

            Private ReadOnly m_oSound As PcmSound
            Private m_iPosition As Integer

            Public Sub New(ByVal sound As PcmSound)
                m_oSound = sound
                WaveFormat = WaveFormat.CreateIeeeFloatWaveFormat(sound.SampleRate, sound.Channels)
            End Sub

            Public ReadOnly Property WaveFormat As WaveFormat Implements ISampleProvider.WaveFormat

            Public Function Read(ByVal buffer() As Single, ByVal offset As Integer, ByVal count As Integer) As Integer Implements ISampleProvider.Read
                Dim n As Integer = Math.Min(count, m_oSound.Samples.Length - m_iPosition)
                Array.Copy(m_oSound.Samples, m_iPosition, buffer, offset, n)
                m_iPosition += n
                Return n
            End Function
        End Class

    End Module

End Namespace
