Option Strict On
Option Explicit On 

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtMessage As System.Windows.Forms.RichTextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents imgAppIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblOpenReadme As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AboutForm))
        Me.imgAppIcon = New System.Windows.Forms.PictureBox
        Me.txtMessage = New System.Windows.Forms.RichTextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblOpenReadme = New System.Windows.Forms.LinkLabel
        Me.lblLicense = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'imgAppIcon
        '
        Me.imgAppIcon.Image = CType(resources.GetObject("imgAppIcon.Image"), System.Drawing.Image)
        Me.imgAppIcon.Location = New System.Drawing.Point(8, 16)
        Me.imgAppIcon.Name = "imgAppIcon"
        Me.imgAppIcon.Size = New System.Drawing.Size(64, 64)
        Me.imgAppIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgAppIcon.TabIndex = 0
        Me.imgAppIcon.TabStop = False
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.SystemColors.Control
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtMessage.Location = New System.Drawing.Point(80, 8)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.Size = New System.Drawing.Size(240, 144)
        Me.txtMessage.TabIndex = 0
        Me.txtMessage.TabStop = False
        Me.txtMessage.Text = ""
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(232, 160)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        '
        'lblOpenReadme
        '
        Me.lblOpenReadme.Location = New System.Drawing.Point(8, 168)
        Me.lblOpenReadme.Name = "lblOpenReadme"
        Me.lblOpenReadme.Size = New System.Drawing.Size(112, 16)
        Me.lblOpenReadme.TabIndex = 1
        Me.lblOpenReadme.TabStop = True
        Me.lblOpenReadme.Text = "user documentation"
        '
        'lblLicense
        '
        Me.lblLicense.Location = New System.Drawing.Point(120, 168)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(48, 16)
        Me.lblLicense.TabIndex = 3
        Me.lblLicense.TabStop = True
        Me.lblLicense.Text = "license"
        '
        'AboutForm
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(330, 191)
        Me.Controls.Add(Me.lblLicense)
        Me.Controls.Add(Me.lblOpenReadme)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.imgAppIcon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Memory Card Download"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblLicense As System.Windows.Forms.LinkLabel
End Class
