' Stand-in for the licence component that the main program asks whether this copy may be used.
' No licence server can be had here, so it always answers as an unregistered copy whose trial
' has expired; no key, setting, date or start makes it valid, and registering is always refused.
' Only the tests' own call (IsValidForTests, visible to QUASAVIO.Tests alone) lets them work
' behind the check.
Namespace MP3StudioV3.HSCommon

    Public Class Manager

        Friend Shared IsValidForTests As Boolean = False

        ''' <summary>"IsValid" gives a Boolean, "LicInfo" the LicenseInfo of this copy.</summary>
        Public Shared Function Process(ByVal Verb As String, ByVal ProductID As Integer) As Object
            Select Case Verb
                Case "IsValid" : Return IsValidForTests
                Case "LicInfo" : Return New LicenseInfo
            End Select
            Throw New ArgumentException("Unknown licence request: " & Verb)
        End Function

        ''' <summary>Registers a serial number; the stand-in refuses every serial.</summary>
        Public Shared Function Register(ByVal Serial As String) As Boolean
            Return False
        End Function

    End Class

    Public Class LicenseInfo
        Public ReadOnly Property SerialNumber As String = "None"
        Public ReadOnly Property ExpiryDate As String = "Expired"
        Public ReadOnly Property Status As String = "Unregistered - trial expired"

        Public ReadOnly Property ToWebReqstring As String
            Get
                Return "serial=" & SerialNumber & "&status=unregistered"
            End Get
        End Property
    End Class

End Namespace
