Partial Public Class PFolders

    ''' <summary>
    ''' Adds one PFolder for each folder inside the drive's DCIM folder, the DCF layout that
    ''' cameras write. A drive that is not ready, e.g. an empty card slot, is skipped.
    ''' </summary>
    Private Sub ScanDrive(ByRef d As Scripting.Drive, ByRef fso As Scripting.FileSystemObject)
        If Not d.IsReady Then Exit Sub

        Dim dcim, photos As Scripting.Folder
        For Each dcim In d.RootFolder.SubFolders
            If dcim.Name.ToUpper = "DCIM" Then
                For Each photos In dcim.SubFolders
                    Dim pf As New PFolder
                    pf.Name = photos.Name
                    pf.Path = photos.Path
                    pf.ItemCount = photos.Files.Count
                    InnerList.Add(pf)
                Next
            End If
        Next
    End Sub

End Class
