Imports System.IO

''' <summary>
''' Runs a four-page wizard: pick a card folder found on the drives, preview its photos with
''' thumbnails, choose a destination, then copy and log. Page changes raised by WizardPages decide
''' when the preview starts or stops and when the copy runs.
''' </summary>
Public Class MainForm
    ' Settings under APPDATA\MemCardDownload, saved when the window closes.
    Private Options As New PersistOptions("MemCardDownload", "options.txt")
    Private Recent As MRU
    Private WithEvents Wizard As WizardPages
    Private WithEvents Log As TextBoxLog
    Private Thumbs As Thumbnails
    Private TempFolder As New TempFolderMaker

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' PersistOptions refuses keys that were never added, so these must be registered before
        ' ItemB or the folder scan reads them. A value already loaded from the file wins over the
        ' default given here.
        Options.AddItems("ScanNonRem", False, "ScanAB", False, "BigThumbnails", True)
        Recent = New MRU(Options, "Recent", 5)
        Recent.FillComboBox(cboDestination)

        ' The first WizardPage argument after the panel sets the Next caption and the second sets
        ' the Prev caption; "-" hides that button. The last page therefore shows "Close" and no
        ' way back after a download.
        Wizard = New WizardPages(4, btnPrev, btnNext)
        Wizard.AddPanels(0, New WizardPage(pnlFolder), New WizardPage(pnlPreview), _
          New WizardPage(pnlDestination, "Download"), New WizardPage(pnlDownload, "Close", "-"))
        Wizard.CurrentPage = 0
        ScanFolders()
    End Sub

    Private Sub MainForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        StopPreview()
        Options.SaveData()
    End Sub

    ''' <summary>
    ''' Lists the photo folders found on the drives, or one entry that says none was found.
    ''' </summary>
    Private Sub ScanFolders()
        Dim folders As New PFolders
        folders.Options = Options
        folders.Scan()

        lstFolders.Items.Clear()
        For Each pf As PFolder In folders
            lstFolders.Items.Add(pf)
        Next
        ' The placeholder keeps the list from being empty, so index 0 below is always valid;
        ' btnNext refuses it through HasPath.
        If folders.Count = 0 Then
            Dim none As New PFolder
            none.Caption = "No photo folder was found. Insert a memory card, or see Options."
            lstFolders.Items.Add(none)
        End If
        lstFolders.SelectedIndex = 0
    End Sub

    Private ReadOnly Property PhotoFolder() As PFolder
        Get
            ' Nothing when the list has no selection, which btnNext_Click checks first.
            Return CType(lstFolders.SelectedItem, PFolder)
        End Get
    End Property

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Select Case Wizard.CurrentPage
            Case 0
                ' An entry without a path (no folder found) keeps the page.
                If IsNothing(PhotoFolder) OrElse Not PhotoFolder.HasPath Then Exit Sub
            Case 2
                If cboDestination.Text = "" Then
                    MessageBox.Show("Please choose or type the folder to download to.", Me.Text)
                    Exit Sub
                End If
            ' On the last page the button reads "Close", so it ends the program instead of moving
            ' on.
            Case 3
                Me.Close()
                Exit Sub
        End Select
        ' NextPage raises PageChange, which starts the preview or the download.
        Wizard.NextPage()
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        Wizard.PrevPage()
    End Sub

    Private Sub Wizard_PageChange(ByVal NewPage As Integer, ByVal FromPage As Integer) Handles Wizard.PageChange
        ' Only a move from the folder page starts a preview, so Back from the destination page
        ' keeps the one already loaded. Going back to page 0 drops it, and choosing a folder again
        ' reloads it.
        If NewPage = 1 And FromPage = 0 Then StartPreview()
        If NewPage = 0 And FromPage = 1 Then StopPreview()
        ' Runs inside the button click on the UI thread, so the click returns only after every
        ' file is handled.
        If NewPage = 3 Then Download()
    End Sub

    ''' <summary>
    ''' Lists the chosen folder's files; Thumbnails then replaces each default image with the
    ''' photo's EXIF thumbnail.
    ''' </summary>
    Private Sub StartPreview()
        lvwPhotos.Items.Clear()
        For Each f As FileInfo In New DirectoryInfo(PhotoFolder.Path).GetFiles()
            lvwPhotos.Items.Add(f.Name)
        Next
        Dim Images As New ImageList
        ' Both sizes are 4:3; the option is read each time, so an Options change applies to the
        ' next preview.
        If Options.ItemB("BigThumbnails") Then
            Images.ImageSize = New Size(160, 120)
        Else
            Images.ImageSize = New Size(80, 60)
        End If
        Thumbs = New Thumbnails(PhotoFolder.Path, lvwPhotos, Images)
        Thumbs.StartLoad(TempFolder.Create("MemCardDownload"))
    End Sub

    Private Sub StopPreview()
        ' Thumbs is Nothing when no preview was started, e.g. closing from the folder page.
        If Not IsNothing(Thumbs) Then Thumbs.Cleanup()
        Thumbs = Nothing
        TempFolder.Cleanup()
    End Sub

    ''' <summary>
    ''' Copies the chosen folder's photos to the destination, asking before a file is replaced.
    ''' </summary>
    Private Sub Download()
        Dim Dest As New DirectoryInfo(cboDestination.Text)
        ' Creates any missing folders on the path and leaves an existing one as it is.
        Dest.Create()
        Log = New TextBoxLog(txtLog)
        ' Stays CANCEL (ask) until YESALL or NOALL answers for every later file.
        Dim Answer As FileExistsForm.Results
        Dim Copied As Integer = 0
        For Each f As FileInfo In New DirectoryInfo(PhotoFolder.Path).GetFiles()
            ' The line is finished later by "copied", "skipped" or "cancelled".
            Log.Write(f.Name & ", " & Util.FileSizeStr(f.Length) & ", " & Util.DateTimeStr(f.LastWriteTime) & ": ")
            Dim Target As String = Util.PathCombine(Dest.FullName, f.Name)
            If File.Exists(Target) Then
                ' After YESALL or NOALL no dialog opens again, so a run needs at most one answer
                ' for all the existing files.
                If Answer <> FileExistsForm.Results.YESALL And Answer <> FileExistsForm.Results.NOALL Then
                    Answer = FileExistsForm.Run(f.Name, Dest.FullName)
                End If
                If Answer = FileExistsForm.Results.CANCEL Then
                    Log.WriteLine("cancelled")
                    Exit For
                ElseIf Answer = FileExistsForm.Results.NO Or Answer = FileExistsForm.Results.NOALL Then
                    Log.WriteLine("skipped")
                    Continue For
                End If
            End If
            ' Reached for new files and for YES or YESALL; overwrite is allowed because the user
            ' agreed.
            f.CopyTo(Target, True)
            Log.WriteLine("copied")
            Copied += 1
        Next
        ' Skipped files are not counted; with two existing files answered NOALL this logs "0 files
        ' copied".
        Log.WriteLine(Copied & " files copied to " & Dest.FullName)

        Recent.Record(cboDestination.Text)
        ' Saves at once, so the recorded destination survives even if the program does not close
        ' normally.
        Options.SaveData()
    End Sub

    ' Shows each log line while the download goes on.
    Private Sub Log_NewText(ByRef Text As String) Handles Log.NewText
        ' The copy loop blocks the message loop, so without this repaint the log would appear only
        ' at the end.
        txtLog.Update()
    End Sub

    Private Sub btnOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        If OptionsForm.Run(Options) = DialogResult.OK Then
            Options.SaveData()
            ' The drive options may have changed, so the folder list is rebuilt.
            ScanFolders()
        End If
    End Sub

    Private Sub btnAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        AboutForm.Run()
    End Sub
End Class
