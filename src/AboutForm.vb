' Shows a modal about box whose text is built at load time from the executable's version and last
' write time. It also has two links that open files stored beside the executable. Run creates,
' shows and disposes the form, the load handler fills the rich text box, and the close button ends
' the dialog by setting DialogResult.
Option Strict On
Option Explicit On 

Imports System.Text.RegularExpressions

Public Class AboutForm

    Public Shared Sub Run()
        Dim f As New AboutForm
        f.ShowDialog()
        ' A form shown modally is not disposed when it closes.
        f.Dispose()
        f = Nothing
    End Sub

    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' get the last modify time of this assembly file -- aka the compile
        Dim fi As New System.IO.FileInfo(Application.ExecutablePath)
        ' The date shown as "compiled" is the executable file's last write time, so copying or
        ' rewriting the file changes it.
        Dim compileDate As Date = fi.LastWriteTime

        Dim m As Match = Regex.Match(Application.ProductVersion, "\d+\.\d+")
        Dim productVersionS As String
        If m.Success Then
            productVersionS = m.Value
        Else
            productVersionS = "?"
        End If
        With Me.txtMessage
            ' Setting SelectionFont before each AppendText styles the text appended next, which
            ' gives a bold title line followed by regular body text.
            .SelectionFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
            .AppendText("Memory Card Download" & vbNewLine)
            .SelectionFont = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
            .AppendText("version " & productVersionS & ", compiled " & compileDate.ToString("d") & vbNewLine & vbNewLine & "by Jordan Sample" & vbNewLine & "http://www.memcard-tools.example/content/mcdownload/" & vbNewLine & vbNewLine & "This program is licensed under the GNU Public License. Use this program at your own risk. The source code is available at the above URL.")
        End With
        ' Focus goes to the close button rather than the text box when the dialog opens.
        btnClose.Focus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub lblOpenReadme_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOpenReadme.LinkClicked
        Dim p As New Process
        ' UseShellExecute makes the shell open the file with whatever program is associated with
        ' its extension.
        p.StartInfo.FileName = Util.PathCombine(Application.StartupPath, "readme.html")
        p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        p.StartInfo.UseShellExecute = True
        p.Start()
        p = Nothing
    End Sub

    Private Sub lblLicense_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLicense.LinkClicked
        Dim p As New Process
        p.StartInfo.FileName = Util.PathCombine(Application.StartupPath, "GPL.txt")
        p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        p.StartInfo.UseShellExecute = True
        p.Start()
        p = Nothing
    End Sub
End Class
