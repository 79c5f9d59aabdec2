''' <summary>
''' The rules that the jobs rest on, grouped by part.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub PersistOptionsLoadsFirstLinesAndRefusesUnknownKeys()
        Environment.SetEnvironmentVariable("APPDATA", NewFolder())
        Dim folder As String = Path.Combine(Environment.GetEnvironmentVariable("APPDATA"), "Test")
        Directory.CreateDirectory(folder)
        ' The file holds a duplicate key, a value containing "=", a line without "=", and booleans
        ' in mixed case.
        File.WriteAllLines(Path.Combine(folder, "options.txt"), _
          {"Name=first", "Name=second", "Url=a=b", "no equals sign", "On=yes", "Off=FALSE"})

        Dim options As New PersistOptions("Test", "options.txt")
        ' For a duplicate key the first line wins, and a loaded value beats the default.
        Assert.Equal("first", options.AddItem("Name", "default"))
        ' Each line splits at its first "=" only.
        Assert.Equal("a=b", options("Url"))
        ' A line without "=" defines no key, so reading it throws like any unknown key.
        Assert.Throws(Of InvalidOperationException)(Function() options("no equals sign"))
        ' Writing an unknown key throws too; keys must be added first.
        Assert.Throws(Of InvalidOperationException)(Sub() options.ItemB("Missing") = True)
        Assert.True(options.ItemB("On"))
        ' "yes" reads True; "FALSE" reads False regardless of case.
        Assert.False(options.ItemB("Off"))
        options.AddItems("New", True, "Empty", "")
        ' An empty string is stored as no value and reads back as Nothing.
        Assert.Null(options("Empty"))

        options.SaveData()
        Dim reloaded As New PersistOptions("Test", "options.txt")
        ' True is saved as "1", and the saved value beats the new default on reload.
        Assert.Equal("1", reloaded.AddItem("New", "0"))
        Assert.Equal("first", reloaded.AddItem("Name", ""))
    End Sub

    <Fact>
    Public Sub MruRecordsNewestFirstWithoutCaseInsensitiveCopies()
        Environment.SetEnvironmentVariable("APPDATA", NewFolder())
        Dim options As New PersistOptions("Test", "options.txt")
        options.AddItem("Recent01", "x")
        Dim recent As New MRU(options, "Recent", 3)
        Assert.Equal(2, recent.Count)

        recent.Record("a")
        recent.Record("b")
        ' Matching ignores case, so "A" replaces "a" and moves to the front.
        recent.Record("A")
        Assert.Equal({"A", "b"}, recent.Values)
        Assert.Equal(2, recent.Count)
        recent.Record("c")
        recent.Record("d")
        ' With three slots, recording "d" drops the oldest, "b"; the newest sits in slot Recent00.
        Assert.Equal({"d", "c", "A"}, recent.Values)
        Assert.Equal("d", options("Recent00"))

        ' An empty value leaves a blank slot at the front, which the box leaves out.
        recent.Record("")
        Dim cbo As New ComboBox
        recent.FillComboBox(cbo)
        Assert.Equal({"d", "c"}, cbo.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub FileSizeStrChangesUnitAbove1024()
        Assert.Equal("1024 bytes", Util.FileSizeStr(1024))
        ' Above 1024 bytes the value is rounded to whole units: 1536 bytes, 1.5 KB, becomes "2
        ' KB".
        Assert.Equal("2 KB", Util.FileSizeStr(1536))
        Assert.Equal("1024 KB", Util.FileSizeStr(1024 * 1024))
        Assert.Equal("1 MB", Util.FileSizeStr(1024 * 1024 + 1))
        ' Integer.MaxValue, just under 2 GB, rounds up to "2".
        Assert.Equal("2 GB", Util.FileSizeStr(Integer.MaxValue))
    End Sub

    <Fact>
    Public Sub WizardPagesStayInBoundsAndSetCaptions()
        Dim btnPrev As New Button With {.Text = "Back"}
        Dim btnNext As New Button With {.Text = "Next"}
        Dim panels() As Panel = {New Panel, New Panel, New Panel}
        Dim wizard As New WizardPages(3, btnPrev, btnNext)
        wizard.AddPanels(0, New WizardPage(panels(0), , "Hidden?"), New WizardPage(panels(1), "Go"), _
          New WizardPage(panels(2), "-", "Again"))
        ' Adding more panels than the page count throws.
        Assert.Throws(Of IndexOutOfRangeException)(Sub() Call New WizardPages(1, btnPrev, btnNext).AddPanels(0, New WizardPage(panels(0)), New WizardPage(panels(1))))
        Dim changes As Integer = 0
        AddHandler wizard.PageChange, Sub(NewPage, FromPage) changes += 1

        wizard.CurrentPage = 0
        ' PrevPage on the first page stays there.
        wizard.PrevPage()
        Assert.Equal(0, wizard.CurrentPage)
        Assert.False(btnPrev.Visible)
        Assert.True(panels(0).Visible And Not panels(1).Visible)
        wizard.NextPage()
        ' Page 1 sets no Prev caption, so the button's original "Back" returns.
        Assert.Equal({"Back", "Go"}, {btnPrev.Text, btnNext.Text})
        Assert.True(btnPrev.Visible And btnNext.Visible)
        wizard.NextPage()
        ' "-" hides Next, and its caption goes back to the original "Next".
        Assert.Equal({"Again", "Next"}, {btnPrev.Text, btnNext.Text})
        Assert.False(btnNext.Visible)
        ' NextPage on the last page stays there.
        wizard.NextPage()
        Assert.Equal(2, wizard.CurrentPage)
        Assert.Equal(3, changes)
        Assert.Throws(Of ArgumentException)(Sub() wizard.CurrentPage = -1)
    End Sub

    <Fact>
    Public Sub FileExistsFormButtonsGiveTheirResults()
        Dim answers As New Dictionary(Of String, FileExistsForm.Results) From {
          {"btnYes", FileExistsForm.Results.YES}, {"btnYesAll", FileExistsForm.Results.YESALL},
          {"btnNo", FileExistsForm.Results.NO}, {"btnNoAll", FileExistsForm.Results.NOALL},
          {"btnCancel", FileExistsForm.Results.CANCEL}, {"", FileExistsForm.Results.CANCEL}}
        For Each answer As KeyValuePair(Of String, FileExistsForm.Results) In answers
            Dim message As String = Nothing
            Using answerer As New DialogAnswerer(Of FileExistsForm)(Sub(f)
                                                                        message = Find(Of Label)(f, "lblMessage").Text
                                                                        If answer.Key = "" Then f.Close() Else Click(f, answer.Key)
                                                                    End Sub)
                ' Run blocks until the answerer has handled the dialog.
                Assert.Equal(answer.Value, FileExistsForm.Run("IMG_0001.JPG", "/photos"))
            End Using
            Assert.StartsWith("The file ""IMG_0001.JPG"" already exists in folder ""/photos"".", message)
        Next
    End Sub
End Class
