Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Diagnostics

Public Class Thumbnails
    Private WithEvents watcher As FileSystemWatcher

    Private sourcePath As String
    Private List As ListView
    Private Images As ImageList
    Private TempFolder As DirectoryInfo
    Private BatchProcess As Diagnostics.Process
    Private NameToIndex As Hashtable

    Public Sub New(ByRef PhotosPath As String, ByRef ListView As ListView, _
                   ByRef ImageList As ImageList)
        sourcePath = PhotosPath
        Images = ImageList

        ' Add a default photo to the list of thumbnails
        Images.Images.Add(System.Drawing.Image.FromFile( _
          Util.PathCombine(Application.StartupPath, "file.png")))

        List = ListView

        ' Set the list's images to the images in the imagelist
        List.LargeImageList = Images

        ' Add the list of filenames and index
        NameToIndex = New Hashtable

        ' Set the list's indeces to the file.png icon
        Dim li As ListViewItem
        For Each li In List.Items
            li.ImageIndex = 0
            NameToIndex.Add(li.Text.ToUpper, li.Index)
        Next
    End Sub

    Public Sub StartLoad(ByRef Folder As DirectoryInfo)
        TempFolder = Folder

        ' The watcher starts before the batch file is written, so creating that file raises an
        ' event, which the handler ignores by name.
        watcher = New FileSystemWatcher(TempFolder.FullName)
        ' Events are raised on the list's thread one at a time, since the handler changes the list.
        watcher.SynchronizingObject = List
        watcher.EnableRaisingEvents = True

        Dim batchfile As String = MakeBatchFile()

        BatchProcess = New Diagnostics.Process
        With BatchProcess
            .StartInfo.FileName = batchfile
            .StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            .StartInfo.UseShellExecute = True
            .Start()
        End With
    End Sub

    Public Sub Cleanup()
        If Not IsNothing(watcher) Then watcher.Dispose()
        watcher = Nothing

        If Not IsNothing(BatchProcess) Then
            If Not BatchProcess.HasExited Then BatchProcess.Kill()
            BatchProcess = Nothing
        End If
        If Not IsNothing(List) Then
            List.LargeImageList = Nothing
        End If

        ' Cleanup image files
        Dim i As Image
        For Each i In Images.Images
            ' Image.FromFile keeps its file open until the image is disposed.
            i.Dispose()
        Next

        Images.Images.Clear()
        Images = Nothing
    End Sub

    Private Function MakeBatchFile() As String
        Dim f As FileInfo

        Dim jhead As String = Application.StartupPath & "\jhead.exe"
        Dim SourceDir As New DirectoryInfo(sourcePath)
        Dim BatchFileName As String = TempFolder.FullName & "\getthumbs.bat"
        Dim BatchFile As New StreamWriter(BatchFileName)

        For Each f In SourceDir.GetFiles()
            ' Each line runs jhead -st to write one photo's thumbnail into the temp folder under
            ' the photo's own file name, which the handler uses to find the list item. % is
            ' doubled because cmd treats a single % as variable expansion.
            BatchFile.WriteLine("""{0}"" -st ""{1}\{2}"" ""{3}""", _
              jhead.Replace("%", "%%"), _
              TempFolder.FullName.Replace("%", "%%"), f.Name.Replace("%", "%%"), f.FullName.Replace("%", "%%"))
        Next
        ' The empty done file is created last, so its event loads the final pending thumbnail.
        BatchFile.WriteLine("copy nul ""{0}\done""", TempFolder.FullName.Replace("%", "%%"))
        BatchFile.WriteLine("exit")
        BatchFile.Close()

        Return BatchFileName
    End Function

    Private Sub watcher_Created(ByVal sender As Object, ByVal e As FileSystemEventArgs) Handles watcher.Created
        If e.Name = "getthumbs.bat" Then Exit Sub

        ' A Created event can fire while the file is still being written, so each event loads the
        ' file named by the previous event instead.
        If Not IsNothing(previousEvent) Then
            Dim li As Integer = NameToIndex(previousEvent.Name.ToUpper)
            Dim img As Image
            Try
                img = Image.FromFile(previousEvent.FullPath)
                ' The list gets a copy, so the file is released at once.
                Images.Images.Add(New Bitmap(img))
                img.Dispose()
                ' Index 0 holds file.png, and each loaded thumbnail is appended, so the newest
                ' image is at Count - 1.
                List.Items(li).ImageIndex = Images.Images.Count - 1
              Catch ex As Exception
                ' File incomplete, error: do nothing
            End Try
        End If

        previousEvent = e

        If e.Name = "done" Then watcher.Dispose() : watcher = Nothing
    End Sub
    ' Fix problem: Last file at the end does not generate event

    Private previousEvent As FileSystemEventArgs
End Class
