<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grpScanning As System.Windows.Forms.GroupBox
    Friend WithEvents chkScanNonRem As System.Windows.Forms.CheckBox
    Friend WithEvents chkScanAB As System.Windows.Forms.CheckBox
    Friend WithEvents lblScanNotes As System.Windows.Forms.Label
    Friend WithEvents lblScanNonRem As System.Windows.Forms.Label
    Friend WithEvents lblScanAB As System.Windows.Forms.Label
    Friend WithEvents grpThumbSize As System.Windows.Forms.GroupBox
    Friend WithEvents rbThumbSmall As System.Windows.Forms.RadioButton
    Friend WithEvents rbThumbLarge As System.Windows.Forms.RadioButton
    Friend WithEvents lblThumbSmall As System.Windows.Forms.Label
    Friend WithEvents lblThumbLarge As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpScanning = New System.Windows.Forms.GroupBox
        Me.lblScanAB = New System.Windows.Forms.Label
        Me.lblScanNonRem = New System.Windows.Forms.Label
        Me.lblScanNotes = New System.Windows.Forms.Label
        Me.chkScanAB = New System.Windows.Forms.CheckBox
        Me.chkScanNonRem = New System.Windows.Forms.CheckBox
        Me.grpThumbSize = New System.Windows.Forms.GroupBox
        Me.lblThumbLarge = New System.Windows.Forms.Label
        Me.lblThumbSmall = New System.Windows.Forms.Label
        Me.rbThumbLarge = New System.Windows.Forms.RadioButton
        Me.rbThumbSmall = New System.Windows.Forms.RadioButton
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.grpScanning.SuspendLayout()
        Me.grpThumbSize.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpScanning
        '
        Me.grpScanning.Controls.Add(Me.lblScanAB)
        Me.grpScanning.Controls.Add(Me.lblScanNonRem)
        Me.grpScanning.Controls.Add(Me.lblScanNotes)
        Me.grpScanning.Controls.Add(Me.chkScanAB)
        Me.grpScanning.Controls.Add(Me.chkScanNonRem)
        Me.grpScanning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpScanning.Location = New System.Drawing.Point(8, 8)
        Me.grpScanning.Name = "grpScanning"
        Me.grpScanning.Size = New System.Drawing.Size(456, 136)
        Me.grpScanning.TabIndex = 0
        Me.grpScanning.TabStop = False
        Me.grpScanning.Text = "Scanning for Image Folders"
        '
        'lblScanAB
        '
        Me.lblScanAB.Location = New System.Drawing.Point(176, 88)
        Me.lblScanAB.Name = "lblScanAB"
        Me.lblScanAB.Size = New System.Drawing.Size(264, 40)
        Me.lblScanAB.TabIndex = 4
        Me.lblScanAB.Text = "These drive letters are usually reserved for floppy drives, which usually aren't" & _
            " used for digital photography."
        Me.lblScanAB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblScanNonRem
        '
        Me.lblScanNonRem.Location = New System.Drawing.Point(176, 48)
        Me.lblScanNonRem.Name = "lblScanNonRem"
        Me.lblScanNonRem.Size = New System.Drawing.Size(264, 32)
        Me.lblScanNonRem.TabIndex = 2
        Me.lblScanNonRem.Text = "Scanning non-removable drives could waste time waking up idle hard drives and net" & _
            "work drives."
        Me.lblScanNonRem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblScanNotes
        '
        Me.lblScanNotes.Location = New System.Drawing.Point(8, 24)
        Me.lblScanNotes.Name = "lblScanNotes"
        Me.lblScanNotes.Size = New System.Drawing.Size(440, 16)
        Me.lblScanNotes.TabIndex = 0
        Me.lblScanNotes.Text = "Enable these options only if the application is having trouble finding your memor" & _
            "y card."
        '
        'chkScanAB
        '
        Me.chkScanAB.Location = New System.Drawing.Point(8, 88)
        Me.chkScanAB.Name = "chkScanAB"
        Me.chkScanAB.Size = New System.Drawing.Size(136, 40)
        Me.chkScanAB.TabIndex = 3
        Me.chkScanAB.Text = "Scan &A and B drives"
        '
        'chkScanNonRem
        '
        Me.chkScanNonRem.Location = New System.Drawing.Point(8, 48)
        Me.chkScanNonRem.Name = "chkScanNonRem"
        Me.chkScanNonRem.Size = New System.Drawing.Size(168, 32)
        Me.chkScanNonRem.TabIndex = 1
        Me.chkScanNonRem.Text = "Scan &non-removable drives"
        '
        'grpThumbSize
        '
        Me.grpThumbSize.Controls.Add(Me.lblThumbLarge)
        Me.grpThumbSize.Controls.Add(Me.lblThumbSmall)
        Me.grpThumbSize.Controls.Add(Me.rbThumbLarge)
        Me.grpThumbSize.Controls.Add(Me.rbThumbSmall)
        Me.grpThumbSize.Location = New System.Drawing.Point(8, 152)
        Me.grpThumbSize.Name = "grpThumbSize"
        Me.grpThumbSize.Size = New System.Drawing.Size(456, 88)
        Me.grpThumbSize.TabIndex = 1
        Me.grpThumbSize.TabStop = False
        Me.grpThumbSize.Text = "Thumbnail Size"
        '
        'lblThumbLarge
        '
        Me.lblThumbLarge.Location = New System.Drawing.Point(176, 56)
        Me.lblThumbLarge.Name = "lblThumbLarge"
        Me.lblThumbLarge.Size = New System.Drawing.Size(264, 24)
        Me.lblThumbLarge.TabIndex = 3
        Me.lblThumbLarge.Text = "Use the standard DCF thumbnail resolution."
        Me.lblThumbLarge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblThumbSmall
        '
        Me.lblThumbSmall.Location = New System.Drawing.Point(176, 24)
        Me.lblThumbSmall.Name = "lblThumbSmall"
        Me.lblThumbSmall.Size = New System.Drawing.Size(264, 24)
        Me.lblThumbSmall.TabIndex = 1
        Me.lblThumbSmall.Text = "Display the embedded DCF thumbnail at 50% resolution."
        Me.lblThumbSmall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbThumbLarge
        '
        Me.rbThumbLarge.Location = New System.Drawing.Point(8, 56)
        Me.rbThumbLarge.Name = "rbThumbLarge"
        Me.rbThumbLarge.Size = New System.Drawing.Size(120, 24)
        Me.rbThumbLarge.TabIndex = 2
        Me.rbThumbLarge.Text = "&160 × 120 pixels"
        '
        'rbThumbSmall
        '
        Me.rbThumbSmall.Location = New System.Drawing.Point(8, 24)
        Me.rbThumbSmall.Name = "rbThumbSmall"
        Me.rbThumbSmall.Size = New System.Drawing.Size(120, 24)
        Me.rbThumbSmall.TabIndex = 0
        Me.rbThumbSmall.Text = "&80 × 60 pixels"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(400, 256)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(64, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(328, 256)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(64, 24)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'OptionsForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(474, 287)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.grpThumbSize)
        Me.Controls.Add(Me.grpScanning)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Extra Options"
        Me.grpScanning.ResumeLayout(False)
        Me.grpThumbSize.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
