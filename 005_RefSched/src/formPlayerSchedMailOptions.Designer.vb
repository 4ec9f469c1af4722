<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formPlayerSchedMailOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkNotifyConfirmSent = New System.Windows.Forms.CheckBox()
        Me.chkSelectPlayers = New System.Windows.Forms.CheckBox()
        Me.chkDefaultDirectory = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.chkSelectFieldsToExport = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'chkNotifyConfirmSent
        '
        Me.chkNotifyConfirmSent.Location = New System.Drawing.Point(35, 146)
        Me.chkNotifyConfirmSent.Name = "chkNotifyConfirmSent"
        Me.chkNotifyConfirmSent.Size = New System.Drawing.Size(343, 24)
        Me.chkNotifyConfirmSent.TabIndex = 33
        Me.chkNotifyConfirmSent.Text = "Notify with Confirmation and Sent Notice for each Mail Message"
        '
        'chkSelectPlayers
        '
        Me.chkSelectPlayers.Location = New System.Drawing.Point(35, 118)
        Me.chkSelectPlayers.Name = "chkSelectPlayers"
        Me.chkSelectPlayers.Size = New System.Drawing.Size(274, 24)
        Me.chkSelectPlayers.TabIndex = 32
        Me.chkSelectPlayers.Text = "Select Players to Mail Schedules to"
        '
        'chkDefaultDirectory
        '
        Me.chkDefaultDirectory.Location = New System.Drawing.Point(35, 90)
        Me.chkDefaultDirectory.Name = "chkDefaultDirectory"
        Me.chkDefaultDirectory.Size = New System.Drawing.Size(274, 24)
        Me.chkDefaultDirectory.TabIndex = 31
        Me.chkDefaultDirectory.Text = "Use Default Team Schedule Directory"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(240, 193)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 30
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(160, 193)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 29
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(80, 193)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 28
        Me.btnOK.Text = "&OK"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(32, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(346, 50)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "text"
        '
        'chkSelectFieldsToExport
        '
        Me.chkSelectFieldsToExport.Location = New System.Drawing.Point(35, 62)
        Me.chkSelectFieldsToExport.Name = "chkSelectFieldsToExport"
        Me.chkSelectFieldsToExport.Size = New System.Drawing.Size(317, 24)
        Me.chkSelectFieldsToExport.TabIndex = 35
        Me.chkSelectFieldsToExport.Text = "Select Game Fields to Export"
        '
        'formPlayerSchedMailOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 244)
        Me.Controls.Add(Me.chkSelectFieldsToExport)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkNotifyConfirmSent)
        Me.Controls.Add(Me.chkSelectPlayers)
        Me.Controls.Add(Me.chkDefaultDirectory)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formPlayerSchedMailOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mail Team Schedules Options"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkNotifyConfirmSent As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelectPlayers As System.Windows.Forms.CheckBox
    Friend WithEvents chkDefaultDirectory As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents chkSelectFieldsToExport As CheckBox
End Class
