' Stand-in for the enums, event arguments and helper objects of the outside AudioDjStudio control.
Namespace AudioDjStudio

    ''' <summary>
    ''' Enums whose names the editor's namespace also has. Inside a Module they still answer to
    ''' AudioDjStudio.enumX and to a bare name where only AudioDjStudio is imported, while a file
    ''' importing both namespaces gets the editor's.
    ''' </summary>
    Public Module SharedNameEnums

        ''' <summary>Every "no error" spelling the callers use is 0; anything else is a failure.</summary>
        Public Enum enumErrorCodes
            ERROR_NO_ERROR = 0
            ERR_NOERROR = 0
            NOERROR = 0
            None = 0
            ERR_INVALID_PLAYER = 1
            ERR_INVALID_DEVICE = 2
            ERR_SOUND_NOT_LOADED = 3
            ERR_LOAD_FAILED = 4
        End Enum

        Public Enum enumVolumeCurves
            Logarithmic
            ExponentialRapidFadeIn
        End Enum

        ''' <summary>Volumes 0..100.</summary>
        Public Enum enumVolumeScales
            Linear
        End Enum

        Public Enum enumVolumeAutomationPosUnits
            Milliseconds
        End Enum

    End Module

    Public Enum enumScaleUnits
        Milliseconds
    End Enum

    Public Enum enumPlayerStatus
        Stopped
        Playing
        Paused
    End Enum

    Public Class PlayerEventArgs
        Inherits EventArgs
        Public nPlayerIndex As Short
    End Class

    Public Class SoundLoadedEventArgs
        Inherits PlayerEventArgs
    End Class

    Public Class VUMeterValueChangeEventArgs
        Inherits PlayerEventArgs
        Public nPeakLeft As Integer
        Public nPeakRight As Integer
    End Class

    ''' <summary>Fader settings the form designer keeps in the form's resources; the stand-in has no fader.</summary>
    <Serializable>
    Public Class FaderObject
    End Class

    ''' <summary>The device has no meter window of its own; levels arrive as VUMeterValueChange.</summary>
    Public Class VUMeterMan
        Public Function Create(ByVal nPlayerIndex As Short, ByVal hWndParent As IntPtr) As enumErrorCodes
            Return enumErrorCodes.ERROR_NO_ERROR
        End Function
    End Class

    ''' <summary>The volume envelope of player 0 (positions in ms, volumes 0..100); each point's curve shapes the segment after it.</summary>
    Public Class VolumeAutomationMan

        Friend ReadOnly Envelope As New VolumeEnvelope

        Public Property PositionUnit As enumVolumeAutomationPosUnits
        Public Property ScaleType As enumVolumeScales

        Public Function Reset(ByVal nPlayerIndex As Short) As enumErrorCodes
            If nPlayerIndex <> 0 Then Return enumErrorCodes.ERR_INVALID_PLAYER
            Envelope.Clear()
            Return enumErrorCodes.ERROR_NO_ERROR
        End Function

        Public Function PointAdd(ByVal nPlayerIndex As Short, ByVal strName As String, ByVal nPosition As Integer, ByVal nVolume As Single, ByVal nCurve As enumVolumeCurves) As enumErrorCodes
            If nPlayerIndex <> 0 Then Return enumErrorCodes.ERR_INVALID_PLAYER
            Dim shape As VolumeEnvelope.Curve
            If nCurve = enumVolumeCurves.Logarithmic Then
                shape = VolumeEnvelope.FromFadeIn(Function(t) Math.Log10(1 + 9 * t))
            Else
                shape = VolumeEnvelope.FromFadeIn(Function(t) (Math.Pow(10, t) - 1) / 9)
            End If
            Envelope.Add(nPosition, nVolume / 100.0, shape)
            Return enumErrorCodes.ERROR_NO_ERROR
        End Function

    End Class

End Namespace
