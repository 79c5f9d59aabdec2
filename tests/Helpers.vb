''' <summary>
''' Folders, memory cards and dialog answers for the tests.
''' </summary>
Friend Module Helpers

    Public Function NewFolder() As String
        Dim p As String = Path.Combine(Environment.GetEnvironmentVariable("TEMP"), Path.GetRandomFileName())
        Directory.CreateDirectory(p)
        Return p
    End Function

    ''' <summary>
    ''' A card folder holding DCIM/100TEST with the test photos; returns the card's folder.
    ''' </summary>
    Public Function NewCard() As String
        Dim card As String = NewFolder()
        Dim photos As String = Path.Combine(card, "DCIM", "100TEST")
        Directory.CreateDirectory(photos)
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
            File.Copy(f, Path.Combine(photos, Path.GetFileName(f)))
        Next
        Return card
    End Function

    ''' <summary>
    ''' The main window as the program starts it, with settings of its own and the given drives.
    ''' </summary>
    Public Function StartMainForm(ByVal drives As String) As MainForm
        Environment.SetEnvironmentVariable("APPDATA", NewFolder())
        Environment.SetEnvironmentVariable("SCRIPTING_DRIVES", drives)
        Dim form As New MainForm
        form.Show()
        Return form
    End Function

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Sub Click(ByVal parent As Control, ByVal name As String)
        Find(Of Button)(parent, name).PerformClick()
    End Sub

    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(20)
        While Not condition() And Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(condition())
    End Sub
End Module

''' <summary>
''' Answers each modal dialog of type T that opens on this thread from now on, until disposed.
''' </summary>
Friend Class DialogAnswerer(Of T As Form)
    Implements IDisposable

    Private WithEvents Timer As New Timer With {.Interval = 20, .Enabled = True}
    Private ReadOnly Answer As Action(Of T)
    Private Answered As New List(Of Form)
    Public Count As Integer

    Public Sub New(ByVal Answer As Action(Of T))
        Me.Answer = Answer
        Answered.AddRange(Application.OpenForms.Cast(Of Form))
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick
        For Each f As Form In Application.OpenForms
            If TypeOf f Is T AndAlso f.Visible AndAlso Not Answered.Contains(f) Then
                Answered.Add(f)
                Count += 1
                Answer(CType(f, T))
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
    End Sub
End Class
