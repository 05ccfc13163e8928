Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.Serialization

Namespace Miscellaneous
    ' Class for configuring a given class object to/from XML format - 
    Public Class XMLToClassConfig
        ''' <summary>
        ''' The file is "&lt;startup folder&gt;\Settings\&lt;type full name&gt;.config".
        ''' </summary>
        Public Shared Function LoadClass(ByVal type As System.Type) As Object
            ' Load the given class from XML - The file must end in .Config for it and be located
            ' In the settings folder of the applications startup directory. If the file is not found,
            ' The function will just return a new instance of the class

            ' Load from XML file
            Return LoadXmlClass(type, GetSavePath(type))
        End Function

        Public Shared Function LoadClass(ByVal type As System.Type, ByVal path As String) As Object
            ' Load the given class from the XML file at the given path. If the file is not found,
            ' The function will just return a new instance of the class

            ' Load from XML file
            Return LoadXmlClass(type, path)
        End Function

        Private Shared Function LoadXmlClass(ByVal type As System.Type, ByVal spath As String) As Object
            ' Load the class from an XML format
            Dim oFile As New FileInfo(spath)
            Dim oStreamReader As StreamReader = Nothing
            Dim oObj As Object = Nothing
            If oFile.Exists Then
                Try
                    ' Malformed XML is not caught here. The exception reaches the caller after the
                    ' reader is closed.
                    Dim oXMLSerializer As New XmlSerializer(type)
                    oStreamReader = New StreamReader(oFile.FullName)
                    ' Load the file into an Object
                    Dim oReaderSettings As New XmlReaderSettings()
                    ' A document containing a DOCTYPE is rejected, and no external resources are
                    ' fetched.
                    oReaderSettings.DtdProcessing = DtdProcessing.Prohibit
                    oReaderSettings.XmlResolver = Nothing
                    Using oXmlReader As XmlReader = XmlReader.Create(oStreamReader, oReaderSettings)
                        oObj = oXMLSerializer.Deserialize(oXmlReader)
                    End Using
                Finally
                    If oStreamReader IsNot Nothing Then oStreamReader.Close()
                End Try
            End If
            If oObj Is Nothing Then
                ' When the file is missing or deserializes to Nothing, a new instance is returned.
                ' True allows a non-public parameterless constructor. A type without any
                ' parameterless constructor throws.
                oObj = Activator.CreateInstance(type, True)
            End If
            ' Now that the file is loaded we can return the class
            Return oObj
        End Function

        Public Shared Sub SaveClass(ByVal obj As Object)
            SaveXMLClass(obj, GetSavePath(obj.GetType))
        End Sub

        Public Shared Sub SaveClass(ByVal obj As Object, ByVal path As String)
            SaveXMLClass(obj, path)
        End Sub

        Private Shared Sub SaveXMLClass(ByVal obj As Object, ByVal spath As String)

            Dim oSW As StreamWriter = Nothing
            Try
                ' Save the object
                SharedElements.Methods.CreateDirectory(New FileInfo(spath).DirectoryName)
                Dim oXMLSerializer As New XmlSerializer(obj.GetType)
                ' The existing file is overwritten. If Serialize fails partway, the file is left
                ' partly written.
                oSW = New StreamWriter(spath)
                oXMLSerializer.Serialize(oSW, obj) ' Save XML representation of the object
            Finally
                If oSW IsNot Nothing Then oSW.Close()
            End Try
        End Sub

        Friend Shared Function GetSavePath(ByVal type As System.Type) As String

            ' Set up the name of the file
            ' And return the whole path name
            Dim strFilePath As String = Application.StartupPath
            If Right(strFilePath, 1) <> "\" Then strFilePath += "\"
            strFilePath += "Settings\"
            ' For a type QUASAVIO.Objects.Foo this gives "...\Settings\QUASAVIO.Objects.Foo.config".
            ' Nested types have a "+" in FullName.
            Return strFilePath + type.FullName + ".config"
        End Function

        ''' <summary>
        ''' Also returns True when no file exists. It returns False only when the delete throws.
        ''' </summary>
        Public Shared Function DeleteClass(ByVal type As System.Type) As Boolean
            ' Deletes the saved XML file of the given class type

            ' Get the file path and name
            Dim oFile As New FileInfo(GetSavePath(type))
            If oFile.Exists Then
                Try
                    oFile.Delete()
                Catch
                    Return False
                End Try
            End If
            Return True

        End Function
    End Class
End Namespace
