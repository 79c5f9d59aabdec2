''' <summary>
''' One test a job, through the program's own classes as the program joins them.
''' </summary>
Public Class JobTests

    <Fact>
    Public Sub StartShowsTheWizardOnTheFolderPage()
        Dim card As String = NewCard()
        Dim form As MainForm = StartMainForm("E:Removable:" & card)
        Dim folders As ListBox = Find(Of ListBox)(form, "lstFolders")
        ' The caption is the folder's path followed by its file count; the test data folder holds
        ' two photos.
        Assert.Equal(Path.Combine(card, "DCIM", "100TEST") & " (2 files)", folders.Items(0).ToString())
        Dim btnPrev As Button = Find(Of Button)(form, "btnPrev")
        Dim btnNext As Button = Find(Of Button)(form, "btnNext")
        Assert.False(btnPrev.Visible)

        btnNext.PerformClick()
        Assert.True(Find(Of Panel)(form, "pnlPreview").Visible)
        Assert.True(btnPrev.Visible)
        ' Page 1 sets no caption, so Next shows the button's own text again.
        Assert.Equal("&Next >", btnNext.Text)
        btnNext.PerformClick()
        Assert.True(Find(Of Panel)(form, "pnlDestination").Visible)
        Assert.Equal("Download", btnNext.Text)
        btnPrev.PerformClick()
        Assert.True(Find(Of Panel)(form, "pnlPreview").Visible)
        Assert.Equal("&Next >", btnNext.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub StartWithoutCardSaysSoAndStaysOnTheFolderPage()
        ' The folder exists but has no DCIM, so the drive is ready yet yields no photo folder.
        Dim form As MainForm = StartMainForm("E:Removable:" & NewFolder())
        Dim folders As ListBox = Find(Of ListBox)(form, "lstFolders")
        Assert.Equal(1, folders.Items.Count)
        Assert.False(CType(folders.Items(0), PFolder).HasPath)
        Assert.StartsWith("No photo folder", folders.Items(0).ToString())
        ' The placeholder has no path, so Next leaves the wizard on the folder page.
        Click(form, "btnNext")
        Assert.True(Find(Of Panel)(form, "pnlFolder").Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub ScanListsTheDcfFoldersOfTheDrivesTheOptionsAllow()
        Dim removable As String = NewCard()
        Dim fixed As String = NewCard()
        Dim floppy As String = NewCard()
        Environment.SetEnvironmentVariable("APPDATA", NewFolder())
        ' A and C hold cards that the default options exclude; F points to a folder that does not
        ' exist, so that drive is not ready, like an empty slot.
        Environment.SetEnvironmentVariable("SCRIPTING_DRIVES", "A:Removable:" & floppy & ";C:Fixed:" & fixed & _
          ";E:Removable:" & removable & ";F:Removable:" & Path.Combine(removable, "no card"))
        Dim options As New PersistOptions("MemCardDownload", "options.txt")
        options.AddItems("ScanNonRem", False, "ScanAB", False)
        Dim scan As New PFolders
        scan.Options = options

        scan.Scan()
        ' With both options off, only the ready removable drive outside A and B counts.
        Assert.Equal(1, scan.Count)
        Assert.Equal("100TEST", scan(0).Name)
        Assert.Equal(Path.Combine(removable, "DCIM", "100TEST"), scan(0).Path)
        Assert.Equal(2, scan(0).ItemCount)

        options.ItemB("ScanNonRem") = True
        scan = New PFolders
        scan.Options = options
        scan.Scan()
        ' Stripping two levels maps each DCIM\100TEST folder back to its card. The order follows
        ' the drive table: C before E.
        Assert.Equal({fixed, removable}, From pf As PFolder In scan Select Path.GetDirectoryName(Path.GetDirectoryName(pf.Path)))

        options.ItemB("ScanNonRem") = False
        options.ItemB("ScanAB") = True
        scan = New PFolders
        scan.Options = options
        scan.Scan()
        Assert.Equal({floppy, removable}, From pf As PFolder In scan Select Path.GetDirectoryName(Path.GetDirectoryName(pf.Path)))
    End Sub

    <Fact>
    Public Sub PreviewShowsTheExifThumbnailsAtTheOptionsSize()
        Dim form As MainForm = StartMainForm("E:Removable:" & NewCard())
        Dim photos As ListView = Find(Of ListView)(form, "lvwPhotos")
        Click(form, "btnNext")
        Assert.Equal({"IMG_0001.JPG", "IMG_0002.JPG"}, From li As ListViewItem In photos.Items Order By li.Text Select li.Text)
        ' Thumbnails arrive after StartLoad returns, so the test pumps messages until every item
        ' has left its default image.
        WaitFor(Function() photos.Items.Cast(Of ListViewItem).All(Function(li) li.ImageIndex > 0))
        Assert.Equal(New Size(160, 120), photos.LargeImageList.ImageSize)

        ' Back ends the preview; small thumbnails set in Options are used by the next one.
        Click(form, "btnPrev")
        ' The answerer must exist before the modal dialog opens, because its timer runs inside the
        ' dialog's message loop.
        Using answerer As New DialogAnswerer(Of OptionsForm)(Sub(f)
                                                                  Find(Of RadioButton)(f, "rbThumbSmall").Checked = True
                                                                  Click(f, "btnOK")
                                                              End Sub)
            Click(form, "btnOptions")
        End Using
        Click(form, "btnNext")
        WaitFor(Function() photos.Items.Cast(Of ListViewItem).All(Function(li) li.ImageIndex > 0))
        Assert.Equal(New Size(80, 60), photos.LargeImageList.ImageSize)
        ' AddItem returns the stored value, so False shows that OK wrote BigThumbnails to the
        ' options file.
        Assert.False(New PersistOptions("MemCardDownload", "options.txt").AddItem("BigThumbnails", True))
        form.Close()
    End Sub

    ''' <summary>
    ''' Runs the wizard from the folder page to the end of the download into dest.
    ''' </summary>
    Private Function Download(ByVal dest As String) As String
        Dim form As MainForm = StartMainForm("E:Removable:" & NewCard())
        Click(form, "btnNext")
        Click(form, "btnNext")
        Find(Of ComboBox)(form, "cboDestination").Text = dest
        ' The download finishes inside this click, so the log is complete when it is read.
        Click(form, "btnNext")
        Download = Find(Of TextBox)(form, "txtLog").Text
        form.Close()
    End Function

    <Fact>
    Public Sub DownloadCopiesAndLogsThePhotosAndRemembersTheFolder()
        ' The "new" subfolder does not exist yet, so Download has to create it.
        Dim dest As String = Path.Combine(NewFolder(), "new")
        Dim log As String = Download(dest)
        Assert.Equal(2, Directory.GetFiles(dest).Length)
        ' Each test photo is 771 bytes, below the 1024 at which FileSizeStr changes unit.
        Assert.Matches("IMG_0001.JPG, 771 bytes, .*: copied", log)
        Assert.Matches("IMG_0002.JPG, 771 bytes, .*: copied", log)
        Assert.Contains("2 files copied", log)
        ' A fresh PersistOptions reads the file, which shows the destination was saved, not only
        ' held in memory.
        Dim recent As New MRU(New PersistOptions("MemCardDownload", "options.txt"), "Recent", 5)
        Assert.Equal(dest, recent.TopValue)
    End Sub

    <Fact>
    Public Sub DownloadAnsweredNoToAllKeepsAndYesToAllReplacesEveryExistingFile()
        Dim dest As String = NewFolder()
        File.WriteAllText(Path.Combine(dest, "IMG_0001.JPG"), "old")
        File.WriteAllText(Path.Combine(dest, "IMG_0002.JPG"), "old")
        ' The first prompt answered NoAll covers the second file too, so only one dialog opens.
        Using answerer As New DialogAnswerer(Of FileExistsForm)(Sub(f) Click(f, "btnNoAll"))
            Dim log As String = Download(dest)
            Assert.Equal(1, answerer.Count)
            Assert.Contains("0 files copied", log)
        End Using
        Assert.Equal("old", File.ReadAllText(Path.Combine(dest, "IMG_0001.JPG")))
        Assert.Equal("old", File.ReadAllText(Path.Combine(dest, "IMG_0002.JPG")))

        ' The same holds for YesAll, and 771 bytes afterwards shows the old 3-byte files were
        ' replaced.
        Using answerer As New DialogAnswerer(Of FileExistsForm)(Sub(f) Click(f, "btnYesAll"))
            Assert.Contains("2 files copied", Download(dest))
            Assert.Equal(1, answerer.Count)
        End Using
        Assert.Equal(771, New FileInfo(Path.Combine(dest, "IMG_0001.JPG")).Length)
    End Sub

    <Fact>
    Public Sub DownloadWithoutDestinationStaysOnItsPage()
        Dim form As MainForm = StartMainForm("E:Removable:" & NewCard())
        Click(form, "btnNext")
        Click(form, "btnNext")
        ' Any new window counts here; the window expected is the message box asking for a
        ' destination.
        Using answerer As New DialogAnswerer(Of Form)(Sub(f) f.Close())
            Click(form, "btnNext")
            Assert.Equal(1, answerer.Count)
        End Using
        Assert.True(Find(Of Panel)(form, "pnlDestination").Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub OptionsOkStoresTheBoxesAndCancelLeavesThem()
        Environment.SetEnvironmentVariable("APPDATA", NewFolder())
        Dim options As New PersistOptions("MemCardDownload", "options.txt")
        options.AddItems("ScanNonRem", False, "ScanAB", False, "BigThumbnails", True)
        ' Cancel runs first with the same changes, so the later OK shows the values come from the
        ' button and not from the clicks.
        For Each button As String In {"btnCancel", "btnOK"}
            Using answerer As New DialogAnswerer(Of OptionsForm)(Sub(f)
                                                                      Find(Of CheckBox)(f, "chkScanNonRem").Checked = True
                                                                      Find(Of CheckBox)(f, "chkScanAB").Checked = True
                                                                      ' Choosing small thumbnails stores False under
                                                                      ' BigThumbnails.
                                                                      Find(Of RadioButton)(f, "rbThumbSmall").Checked = True
                                                                      Click(f, button)
                                                                  End Sub)
                OptionsForm.Run(options)
            End Using
            If button = "btnCancel" Then
                Assert.False(options.ItemB("ScanNonRem") Or options.ItemB("ScanAB"))
                Assert.True(options.ItemB("BigThumbnails"))
            End If
        Next
        Assert.True(options.ItemB("ScanNonRem") And options.ItemB("ScanAB"))
        Assert.False(options.ItemB("BigThumbnails"))
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersion()
        Dim message As String = Nothing
        Using answerer As New DialogAnswerer(Of AboutForm)(Sub(f)
                                                                message = Find(Of RichTextBox)(f, "txtMessage").Text
                                                                Click(f, "btnClose")
                                                            End Sub)
            AboutForm.Run()
        End Using
        Assert.StartsWith("Memory Card Download", message)
        ' Checks that the text contains a major.minor version number.
        Assert.Matches("version \d+\.\d+, compiled", message)
    End Sub
End Class
