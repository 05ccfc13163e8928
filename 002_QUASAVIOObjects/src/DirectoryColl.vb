Imports System.IO

''' <summary>
''' Groups file paths by recursion depth. Each level number maps to its own FileCollection, in
''' which the full path is both key and value.
''' </summary>
Public Class DirectoryColl
    Inherits System.Collections.CollectionBase

    'NOTE: This class is serialized to disk as part of the Skin Editor because it has attributes placed on it to do so
    <Xml.Serialization.XmlType("FileCollection")> _
    Public Class FileCollection
        Inherits Hashtable
    End Class

#Region " Fields "

    ''' <summary>
    ''' Keys are Integer recursion levels and values are FileCollection instances. The table is
    ''' created on first use by GetCollection.
    ''' </summary>
    Private m_oDic As FileCollection = Nothing
    Private m_iMaxRecursiveLevel As Integer = 0

#End Region

#Region " Constructors "

    'Determines whether or not to return only files of a specific file extension(s)
    Public Sub PopulateFileList(ByVal dir As System.IO.DirectoryInfo, _
                                ByVal iMaximumRecursiveLevel As Integer, _
                                ByVal asAcceptedFileExtensions() As String)
        ' The folder passed in is level 0, so its own files go into GetList(0).
        PopulateFileList(dir, iMaximumRecursiveLevel, 0, asAcceptedFileExtensions)
    End Sub

    'Determines whether or not to return only files of a specific file extension(s)
    Public Sub PopulateFileList(ByVal dir As System.IO.DirectoryInfo, _
                                ByVal iMaximumRecursiveLevel As Integer, _
                                ByVal iCurrentRecursiveLevel As Integer, _
                                ByVal asAcceptedFileExtensions() As String)
        Try
            'Make sure we return after the correct number of levels
            If iCurrentRecursiveLevel > iMaximumRecursiveLevel Then Exit Sub

            'Loop through the files for this folder and add it to the collection
            For Each objFileInfo As FileInfo In dir.GetFiles()
                'If an accepted extension list was passed in, only add the item to the collection if it is in that list
                If asAcceptedFileExtensions IsNot Nothing Then
                    Dim bIsGoodExtension As Boolean = False
                    For Each s As String In asAcceptedFileExtensions
                        ' The comparison ignores case. Entries must include the leading dot,
                        ' because FileInfo.Extension returns ".mp3", not "mp3". Passing
                        ' Nothing accepts every file.
                        If s.ToUpper = objFileInfo.Extension.ToUpper Then
                            bIsGoodExtension = True
                            Exit For
                        End If
                    Next
                    'If it is not part of the accepted extensions, don't add it to the collection
                    If bIsGoodExtension = False Then Continue For
                End If
                ' Hashtable.Add throws on a duplicate key. Populating the same folder twice
                ' therefore fails, and the error is wrapped below.
                GetCollection(iCurrentRecursiveLevel).Add(objFileInfo.FullName, objFileInfo.FullName)
            Next

            'Now loop through all the subfolders
            For Each objDirectoryInfo As DirectoryInfo In dir.GetDirectories()
                ' Recursion goes into every subfolder, and the level check at the top of the
                ' next call ends it.
                PopulateFileList(objDirectoryInfo, iMaximumRecursiveLevel, iCurrentRecursiveLevel + 1, asAcceptedFileExtensions)
            Next
        Catch ex As Exception
            ' Any IO error, such as a denied folder, aborts the rest of the listing. Files
            ' added before the error stay in the collection.
            Throw New Exception("There was a problem while attempting to cache a directory listing of media items on this system", ex)
        End Try
    End Sub

#End Region

#Region " Private Functions "

    ' If a collection for the requested recursive level does not exist, then add one
    Private Function GetCollection(ByVal iRecursiveLevel As Integer) As FileCollection
        ' Looking up a level that was never filled adds an empty collection for it. GetList
        ' and ContainsFile never return Nothing because of this.
        If m_oDic Is Nothing Then m_oDic = New FileCollection

        'Check to see if we need to add a collection
        If iRecursiveLevel > m_iMaxRecursiveLevel OrElse _
            m_oDic.Contains(iRecursiveLevel) = False Then
            If iRecursiveLevel > m_iMaxRecursiveLevel Then
                m_iMaxRecursiveLevel = iRecursiveLevel
            End If
            m_oDic.Add(iRecursiveLevel, New FileCollection)
        End If

        'Return the requested recursive level
        Return m_oDic.Item(iRecursiveLevel)
    End Function

#End Region

#Region " Public Properties "

    Public ReadOnly Property FileCount() As Integer
        Get
            Dim iCount As Integer = 0
            If m_oDic IsNot Nothing Then
                For Each oLevel As FileCollection In m_oDic.Values
                    iCount += oLevel.Count
                Next
            End If
            Return iCount
        End Get
    End Property

    ' Get a listing of all the files at the given level of recursion
    Public Function GetList(ByVal iRecursiveLevel As Integer) As FileCollection
        Return GetCollection(iRecursiveLevel)
    End Function

    'Return whether or not the file exists in this collection
    Public Function ContainsFile(ByVal sFileName As String, Optional ByVal iRecursiveLevel As Integer = 0) As Boolean
        Return GetCollection(iRecursiveLevel).Contains(sFileName)
    End Function

#End Region

End Class
