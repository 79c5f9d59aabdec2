Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FileExistsForm
#Region "Windows Form Designer generated code"
    Inherits System.Windows.Forms.Form
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents lblMessage As System.Windows.Forms.Label
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnNoAll As System.Windows.Forms.Button
	Friend WithEvents btnNo As System.Windows.Forms.Button
	Friend WithEvents btnYesAll As System.Windows.Forms.Button
	Friend WithEvents btnYes As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnNoAll = New System.Windows.Forms.Button()
        Me.btnNo = New System.Windows.Forms.Button()
        Me.btnYesAll = New System.Windows.Forms.Button()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(8, 8)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(376, 56)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "The file ""[file]"" already exists in folder ""[folder]"". Do you want to replace it?" & _
            "'"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(320, 72)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(64, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        '
        'btnNoAll
        '
        Me.btnNoAll.Location = New System.Drawing.Point(248, 72)
        Me.btnNoAll.Name = "btnNoAll"
        Me.btnNoAll.Size = New System.Drawing.Size(64, 23)
        Me.btnNoAll.TabIndex = 4
        Me.btnNoAll.Text = "No to A&ll"
        '
        'btnNo
        '
        Me.btnNo.Location = New System.Drawing.Point(176, 72)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(64, 23)
        Me.btnNo.TabIndex = 3
        Me.btnNo.Text = "&No"
        '
        'btnYesAll
        '
        Me.btnYesAll.Location = New System.Drawing.Point(104, 72)
        Me.btnYesAll.Name = "btnYesAll"
        Me.btnYesAll.Size = New System.Drawing.Size(64, 23)
        Me.btnYesAll.TabIndex = 2
        Me.btnYesAll.Text = "Yes to &All"
        '
        'btnYes
        '
        Me.btnYes.Location = New System.Drawing.Point(32, 72)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(64, 23)
        Me.btnYes.TabIndex = 1
        Me.btnYes.Text = "&Yes"
        '
        'FileExistsForm
        '
        Me.AcceptButton = Me.btnYes
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(394, 103)
        Me.Controls.Add(Me.btnYes)
        Me.Controls.Add(Me.btnYesAll)
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnNoAll)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FileExistsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Confirm File Replace"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
