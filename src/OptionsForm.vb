Public Class OptionsForm
    Public Options As PersistOptions    ' program options to edit

    ''' <summary>
    ''' Find out whether the user wants to scan for non-removable drives and A and B drives,
    ''' and whether the user wants big or small thumbnails
    ''' </summary>
    ''' <param name="sender">parameter required by .NET but unused here</param>
    ''' <param name="e">parameter required by .NET but unused here</param>
    Private Sub OptionsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ItemB throws for unknown keys, so ScanNonRem, ScanAB and BigThumbnails must be added
        ' before Run.
        Me.chkScanNonRem.Checked = Options.ItemB("ScanNonRem")
        Me.chkScanAB.Checked = Options.ItemB("ScanAB")
        Dim BigThumbnails As Boolean = Options.ItemB("BigThumbnails")
        If BigThumbnails Then
            Me.rbThumbLarge.Checked = True
        Else
            Me.rbThumbSmall.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Save changes to the "scan hidden drives" options
    ''' and to the "use big thumbnails" option
    ''' </summary>
    ''' <param name="sender">parameter required by .NET but unused here</param>
    ''' <param name="e">parameter required by .NET but unused here</param>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Values change only in memory and only on OK. This form never calls SaveData.
        Options.ItemB("ScanNonRem") = Me.chkScanNonRem.Checked
        Options.ItemB("ScanAB") = Me.chkScanAB.Checked
        Options.ItemB("BigThumbnails") = Me.rbThumbLarge.Checked
        ' Setting DialogResult closes the modal dialog and becomes what ShowDialog returns.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Let the user set the options to scan for non-removable drives and A/B,
    ''' and to display big or small thumbnails
    ''' </summary>
    Public Shared Function Run(ByRef Options As PersistOptions) As DialogResult
        ' The form edits the caller's PersistOptions object itself, since it is a reference type.
        Dim optForm As New OptionsForm
        optForm.Options = Options
        Run = optForm.ShowDialog()
        ' A form shown modally is not disposed when it closes.
        optForm.Dispose()
    End Function

End Class
