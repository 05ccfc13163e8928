' Runs as a setup custom action that, on uninstall, removes data folders left under the install
' directory after the base uninstall has run. The target path comes from the installer context's
' targetPath parameter; only direct subfolders whose names match a fixed list are deleted, with
' their contents, and any failure is reported in a message box instead of failing the uninstall.
Imports System.Configuration.Install
Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Collections.Generic

Namespace Uninstaller
    ''' <summary>
    ''' RunInstaller(True) lets installer tooling find and run this class.
    ''' </summary>
    <RunInstaller(True)> _
    Public Class InstallerClassCustomActions
        Inherits Installer

        Public Overrides Sub Commit(ByVal savedState As System.Collections.IDictionary)
            MyBase.Commit(savedState)
        End Sub

        Public Overrides Sub Install(ByVal stateSaver As System.Collections.IDictionary)
            MyBase.Install(stateSaver)
        End Sub

        Public Overrides Sub Rollback(ByVal savedState As System.Collections.IDictionary)
            MyBase.Rollback(savedState)
        End Sub

        Public Overrides Sub Uninstall(ByVal savedState As System.Collections.IDictionary)
            Try
                MyBase.Uninstall(savedState)

                ' We have to delete all custom files/folders - Here is where we will do it
                Dim sInstallDir As String = Context.Parameters("targetPath")
                ' A missing parameter gives Nothing, which Visual Basic also treats as equal to an
                ' empty string, so both cases raise here and land in the catch below.
                If sInstallDir = String.Empty Then
                    Throw New InstallException("The target path was not passed in")
                End If
                sInstallDir += IIf(Right(sInstallDir, 1) <> "\", "\", "")

                ' Delete the custom directories that were created below the install directory
                Dim oDirInfo As New DirectoryInfo(sInstallDir)
                If oDirInfo.Exists Then
                    For Each di As DirectoryInfo In oDirInfo.GetDirectories
                        ' Upper-casing both sides makes the match case-insensitive, so "skins" or
                        ' "SETTINGS" also match.
                        Select Case UCase(di.Name)
                            Case UCase("Skins"), UCase("Temporary"), UCase("Settings"), _
                                 UCase("VersionInfo"), UCase("Banners")
                                ' Ok we can delete this directory
                                di.Delete( _
                        True)
                            Case Else
                                ' Skip it - We don't want to delete this directory
                        End Select
                    Next
                End If

            Catch ex As Exception
                MsgBox("Error performing un-installer tasks - Not all folders may have been removed")
            End Try


        End Sub

    End Class
End Namespace
