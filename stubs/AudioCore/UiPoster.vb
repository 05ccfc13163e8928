' Shared by the stand-ins for the AudioSoundRecorder, AudioSoundEditor and AudioDjStudio components:
' raises their events on the thread that created them (the form's thread), in the order posted.
Imports System.Windows.Forms

Namespace AudioCore

    Public Class UiPoster

        Private ReadOnly m_oTarget As New Control

        ''' <summary>Create on the UI thread: a hidden window of that thread receives the posts.</summary>
        Public Sub New()
            m_oTarget.CreateControl()
            Dim handle As IntPtr = m_oTarget.Handle
        End Sub

        ''' <summary>Runs the action on the UI thread without waiting for it.</summary>
        Public Sub Post(ByVal action As Action)
            If m_oTarget.IsDisposed Then Return
            m_oTarget.BeginInvoke(action)
        End Sub

    End Class

End Namespace
