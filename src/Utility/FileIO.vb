Option Strict On
Option Explicit On

Namespace Utility
    Public Class FileIO
        ''' <summary>
        ''' Shows an open dialog and returns True only on OK; filename supplies the initial name
        ''' and, on OK, is replaced with the chosen path, otherwise it is left unchanged.
        ''' </summary>
        Public Shared Function OpenFileDialog( _
                    ByVal owner As System.Windows.Forms.Form, _
                    ByVal title As String, _
                    ByVal filter As String, _
                    ByRef filename As String, _
                    Optional ByVal initial_directory As String = "") As Boolean

            ' The starting folder falls back in order: the argument, the last folder stored in
            ' Ini.Basic, the desktop, then the personal documents folder.
            If String.IsNullOrEmpty(initial_directory) = True Then
                initial_directory = Ini.Basic.LastAccessFolder
            End If

            Using dlg As New System.Windows.Forms.OpenFileDialog
                dlg.Title = title
                dlg.Filter = filter
                dlg.FileName = filename
                ' The existence check also covers a remembered folder that has since been deleted.
                If IO.Directory.Exists(initial_directory) = False Then
                    initial_directory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                End If
                ' The desktop may be missing too: Mono's dialog would say so each time (Windows ignores it).
                If IO.Directory.Exists(initial_directory) = False Then
                    initial_directory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                End If
                dlg.InitialDirectory = initial_directory

                If dlg.ShowDialog(owner) <> Windows.Forms.DialogResult.OK Then Return False


                filename = dlg.FileName
                Dim inf As New System.IO.FileInfo(filename)
                ' Remembers the chosen file's folder and saves the settings at once, so the next
                ' dialog of either kind opens there.
                Ini.Basic.LastAccessFolder = inf.DirectoryName
                Ini.Save()
                Return True
            End Using
        End Function

        ''' <summary>
        ''' Follows the same flow as OpenFileDialog, but with a save dialog; both share one
        ''' remembered folder, so opening and saving start wherever the user last went.
        ''' </summary>
        Public Shared Function SaveFileDialog(ByVal owner As System.Windows.Forms.Form, _
                                              ByVal title As String, ByVal filter As String, _
                                              ByRef filename As String, _
                                              Optional ByVal initial_directory As String = "") As Boolean

            If String.IsNullOrEmpty(initial_directory) = True Then
                initial_directory = Ini.Basic.LastAccessFolder
            End If

            Using dlg As New System.Windows.Forms.SaveFileDialog
                dlg.Title = title
                dlg.Filter = filter
                dlg.FileName = filename
                If IO.Directory.Exists(initial_directory) = False Then
                    initial_directory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                End If
                ' The desktop may be missing too: Mono's dialog would say so each time (Windows ignores it).
                If IO.Directory.Exists(initial_directory) = False Then
                    initial_directory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                End If
                dlg.InitialDirectory = initial_directory

                If dlg.ShowDialog(owner) <> Windows.Forms.DialogResult.OK Then Return False


                filename = dlg.FileName
                Dim inf As New System.IO.FileInfo(filename)
                ' Stored before Ini.Save so that the saved settings include the new folder.
                Ini.Basic.LastAccessFolder = inf.DirectoryName
                Ini.Save()
                Return True
            End Using
        End Function

    End Class
End Namespace
