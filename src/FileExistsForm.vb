' Asks whether an existing file should be overwritten and returns the choice as a Results value.
' Run copies the names into public fields before showing the form, because the load handler
' replaces the [file] and [folder] placeholders in the label text with them. Each button sets
' result and then DialogResult, which closes the dialog.
Option Strict Off
Option Explicit On 

Public Class FileExistsForm

    Public Enum Results
        CANCEL
        YES
        YESALL
        NO
        NOALL
    End Enum

    Public Shared Function Run(ByRef file As String, ByRef folder As String) As Results
        Dim f As FileExistsForm = New FileExistsForm
        f.file = file
        f.folder = folder
        f.ShowDialog()
        ' A form shown modally is not disposed when it closes.
        f.Dispose()

        ' result is a plain field, so it can still be read after Dispose. Closing the window
        ' without a button leaves it at its default, CANCEL, the enum's first value (0).
        Return f.result
    End Function

    Public file As String
    Public folder As String
    Public result As Results

    Private Sub FileExistsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sb As New System.Text.StringBuilder(Me.lblMessage.Text)
        sb.Replace("[file]", Me.file)
        sb.Replace("[folder]", Me.folder)
        Me.lblMessage.Text = sb.ToString
    End Sub

    Private Sub btnYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYes.Click
        Me.result = Results.YES
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnYesAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYesAll.Click
        Me.result = Results.YESALL
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.result = Results.NO
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnNoAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNoAll.Click
        Me.result = Results.NOALL
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.result = Results.CANCEL
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
