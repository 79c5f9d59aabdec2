' Makes a named folder under the path in the TEMP environment variable and empties it. It keeps
' the folder in f, so Cleanup can later delete its files and the folder itself. Cleanup does
' nothing until Create has run.
Imports System.IO
Imports System.Text

Public Class TempFolderMaker
    Private f As DirectoryInfo

    Public ReadOnly Property Folder() As DirectoryInfo
        Get
            Return f
        End Get
    End Property

    Public Function Create(ByRef name As String) As DirectoryInfo
        Dim sb As New StringBuilder
        sb.Append(Environment.GetEnvironmentVariable("TEMP"))

        ' Adds a separator only when TEMP lacks one, so "C:\Temp" and "a" give "C:\Temp\a".
        If sb(sb.Length - 1) <> "\" Then sb.Append("\")
        sb.Append(name)

        ' Create folder
        f = New DirectoryInfo(sb.ToString())
        f.Create()

        ' Remove all images from folder
        Dim fi As FileInfo
        ' Only files directly in the folder are deleted; subfolders and their contents stay.
        For Each fi In f.GetFiles()
            fi.Delete()
        Next

        Return f
    End Function

    Public Sub Cleanup()
        If IsNothing(f) Then Exit Sub

        ' Remove all images from folder
        Dim fi As FileInfo

        ' Remove all files
        GC.Collect()
        Application.DoEvents()
        Dim e As Exception
        ' Each failed delete is swallowed, so one locked file does not stop the rest from being
        ' removed.
        For Each fi In f.GetFiles()
            Try
                fi.Delete()
            Catch e
            End Try
        Next

        ' Remove folder
        Try
            ' A non-recursive DirectoryInfo.Delete throws if anything is left, and that error is
            ' swallowed, so the folder may remain.
            f.Delete()
        Catch e
        End Try
    End Sub
End Class
