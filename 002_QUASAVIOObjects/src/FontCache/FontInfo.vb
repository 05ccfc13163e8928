' Holds the settings of one cached font and groups such records in a typed list tagged with a main
' key. FontInfo lays out its fields sequentially, so MarshalManagedToNative can copy the instance
' into an unmanaged block that CleanUpNativeData then releases; the other marshaling members
' return empty results.
Imports System.Runtime.InteropServices

Namespace FontCache
    Public Class FontColl
        Inherits System.Collections.CollectionBase

#Region " Constructor"

        Public MyMainKey As String

        Public Sub New(ByVal sMainKey As String)
            MyMainKey = sMainKey
        End Sub

#End Region

#Region " Public Methods "

        Public Sub Add(ByVal v As FontInfo)
            List.Add(v)
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Inside this namespace the name resolves to this interface, not to the one in the imported
    ''' InteropServices namespace, so FontInfo implements this one.
    ''' </summary>
    Public Interface ICustomMarshaler
        Function MarshalNativeToManaged(ByVal pNativeData As IntPtr) As Object
        Function MarshalManagedToNative(ByVal ManagedObj As Object) As IntPtr
        Sub CleanUpNativeData(ByVal pNativeData As IntPtr)
        Sub CleanUpManagedData(ByVal ManagedObj As Object)
        Function GetNativeDataSize() As Integer
    End Interface

    <StructLayout(LayoutKind.Sequential)> _
    Public Class FontInfo
        Implements ICustomMarshaler

#Region " Marshaling Methods "

        Public Sub CleanUpManagedData(ByVal ManagedObj As Object) Implements ICustomMarshaler.CleanUpManagedData
        End Sub

        Public Sub CleanUpNativeData(ByVal pNativeData As IntPtr) Implements ICustomMarshaler.CleanUpNativeData
            Marshal.FreeHGlobal(pNativeData)
        End Sub

        ''' <summary>
        ''' Nothing converts to 0 for an Integer result.
        ''' </summary>
        Public Function GetNativeDataSize() As Integer Implements ICustomMarshaler.GetNativeDataSize
            ' Maintained for future use
            Return Nothing
        End Function

        Public Function MarshalManagedToNative(ByVal ManagedObj As Object) As IntPtr Implements ICustomMarshaler.MarshalManagedToNative
            ' Copies this instance rather than ManagedObj; the block comes from the global heap
            ' and must be released through CleanUpNativeData.
            Dim pNativeData As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(Me))

            ' False because the freshly allocated block holds no earlier structure whose
            ' references would need releasing.
            Marshal.StructureToPtr(Me, pNativeData, False)

            Return pNativeData
        End Function

        Public Function MarshalNativeToManaged(ByVal pNativeData As IntPtr) As Object Implements ICustomMarshaler.MarshalNativeToManaged
            ' Maintained for future use
            Return Nothing
        End Function

#End Region

#Region " Public Properties "

        Public MyKey As String
        Public FontPath As String
        Public ReadOnly Property FontNameAndPath() As String
            Get
                ' No separator is added: FontPath "Fonts\" with FontName "arial.ttf" gives
                ' "Fonts\arial.ttf", so FontPath must end in a backslash.
                Return FontPath & FontName
            End Get
        End Property
        Public FontName As String
        Public FontSize As Decimal
        Public FontStyle As FontStyle
        Public UseCompression As Boolean
        Public UseOSStyle As Boolean

#End Region

#Region " Constructor "

        ' The directory that this font is coming from - It will customize the way we load fonts
        Public MyMainKey As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal sMainKey As String)
            MyMainKey = sMainKey
        End Sub

#End Region

    End Class
End Namespace
