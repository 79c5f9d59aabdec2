<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlFolder As System.Windows.Forms.Panel
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents lstFolders As System.Windows.Forms.ListBox
    Friend WithEvents pnlPreview As System.Windows.Forms.Panel
    Friend WithEvents lblPreview As System.Windows.Forms.Label
    Friend WithEvents lvwPhotos As System.Windows.Forms.ListView
    Friend WithEvents pnlDestination As System.Windows.Forms.Panel
    Friend WithEvents lblDestination As System.Windows.Forms.Label
    Friend WithEvents cboDestination As System.Windows.Forms.ComboBox
    Friend WithEvents pnlDownload As System.Windows.Forms.Panel
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlFolder = New System.Windows.Forms.Panel
        Me.lblFolder = New System.Windows.Forms.Label
        Me.lstFolders = New System.Windows.Forms.ListBox
        Me.pnlPreview = New System.Windows.Forms.Panel
        Me.lblPreview = New System.Windows.Forms.Label
        Me.lvwPhotos = New System.Windows.Forms.ListView
        Me.pnlDestination = New System.Windows.Forms.Panel
        Me.lblDestination = New System.Windows.Forms.Label
        Me.cboDestination = New System.Windows.Forms.ComboBox
        Me.pnlDownload = New System.Windows.Forms.Panel
        Me.txtLog = New System.Windows.Forms.TextBox
        Me.btnOptions = New System.Windows.Forms.Button
        Me.btnAbout = New System.Windows.Forms.Button
        Me.btnPrev = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.pnlFolder.SuspendLayout()
        Me.pnlPreview.SuspendLayout()
        Me.pnlDestination.SuspendLayout()
        Me.pnlDownload.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFolder
        '
        Me.pnlFolder.Controls.Add(Me.lstFolders)
        Me.pnlFolder.Controls.Add(Me.lblFolder)
        Me.pnlFolder.Location = New System.Drawing.Point(8, 8)
        Me.pnlFolder.Name = "pnlFolder"
        Me.pnlFolder.Size = New System.Drawing.Size(464, 280)
        Me.pnlFolder.TabIndex = 0
        '
        'lblFolder
        '
        Me.lblFolder.Location = New System.Drawing.Point(0, 0)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(464, 24)
        Me.lblFolder.TabIndex = 0
        Me.lblFolder.Text = "Choose the photo folder on your memory card:"
        '
        'lstFolders
        '
        Me.lstFolders.Location = New System.Drawing.Point(0, 24)
        Me.lstFolders.Name = "lstFolders"
        Me.lstFolders.Size = New System.Drawing.Size(464, 251)
        Me.lstFolders.TabIndex = 1
        '
        'pnlPreview
        '
        Me.pnlPreview.Controls.Add(Me.lvwPhotos)
        Me.pnlPreview.Controls.Add(Me.lblPreview)
        Me.pnlPreview.Location = New System.Drawing.Point(8, 8)
        Me.pnlPreview.Name = "pnlPreview"
        Me.pnlPreview.Size = New System.Drawing.Size(464, 280)
        Me.pnlPreview.TabIndex = 1
        '
        'lblPreview
        '
        Me.lblPreview.Location = New System.Drawing.Point(0, 0)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.Size = New System.Drawing.Size(464, 24)
        Me.lblPreview.TabIndex = 0
        Me.lblPreview.Text = "These photos will be downloaded:"
        '
        'lvwPhotos
        '
        Me.lvwPhotos.Location = New System.Drawing.Point(0, 24)
        Me.lvwPhotos.Name = "lvwPhotos"
        Me.lvwPhotos.Size = New System.Drawing.Size(464, 256)
        Me.lvwPhotos.TabIndex = 1
        Me.lvwPhotos.View = System.Windows.Forms.View.LargeIcon
        '
        'pnlDestination
        '
        Me.pnlDestination.Controls.Add(Me.cboDestination)
        Me.pnlDestination.Controls.Add(Me.lblDestination)
        Me.pnlDestination.Location = New System.Drawing.Point(8, 8)
        Me.pnlDestination.Name = "pnlDestination"
        Me.pnlDestination.Size = New System.Drawing.Size(464, 280)
        Me.pnlDestination.TabIndex = 2
        '
        'lblDestination
        '
        Me.lblDestination.Location = New System.Drawing.Point(0, 0)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(464, 24)
        Me.lblDestination.TabIndex = 0
        Me.lblDestination.Text = "Choose or type the folder to download the photos to:"
        '
        'cboDestination
        '
        Me.cboDestination.Location = New System.Drawing.Point(0, 24)
        Me.cboDestination.Name = "cboDestination"
        Me.cboDestination.Size = New System.Drawing.Size(464, 21)
        Me.cboDestination.TabIndex = 1
        '
        'pnlDownload
        '
        Me.pnlDownload.Controls.Add(Me.txtLog)
        Me.pnlDownload.Location = New System.Drawing.Point(8, 8)
        Me.pnlDownload.Name = "pnlDownload"
        Me.pnlDownload.Size = New System.Drawing.Size(464, 280)
        Me.pnlDownload.TabIndex = 3
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(0, 0)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(464, 280)
        Me.txtLog.TabIndex = 0
        '
        'btnOptions
        '
        Me.btnOptions.Location = New System.Drawing.Point(8, 296)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(72, 24)
        Me.btnOptions.TabIndex = 4
        Me.btnOptions.Text = "&Options..."
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(88, 296)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(72, 24)
        Me.btnAbout.TabIndex = 5
        Me.btnAbout.Text = "&About..."
        '
        'btnPrev
        '
        Me.btnPrev.Location = New System.Drawing.Point(320, 296)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(72, 24)
        Me.btnPrev.TabIndex = 6
        Me.btnPrev.Text = "< &Back"
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(400, 296)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 7
        Me.btnNext.Text = "&Next >"
        '
        'MainForm
        '
        Me.AcceptButton = Me.btnNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 328)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.pnlDownload)
        Me.Controls.Add(Me.pnlDestination)
        Me.Controls.Add(Me.pnlPreview)
        Me.Controls.Add(Me.pnlFolder)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Memory Card Download"
        Me.pnlFolder.ResumeLayout(False)
        Me.pnlPreview.ResumeLayout(False)
        Me.pnlDestination.ResumeLayout(False)
        Me.pnlDownload.ResumeLayout(False)
        Me.pnlDownload.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
