<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formRefSchedMailOptions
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
        Me.chkSelectRefs = New System.Windows.Forms.CheckBox()
        Me.chkDefaultDirectory = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'chkNotifyConfirmSent
        '
        Me.chkNotifyConfirmSent.Location = New System.Drawing.Point(35, 148)
        Me.chkNotifyConfirmSent.Name = "chkNotifyConfirmSent"
        Me.chkNotifyConfirmSent.Size = New System.Drawing.Size(343, 24)
        Me.chkNotifyConfirmSent.TabIndex = 33
        Me.chkNotifyConfirmSent.Text = "Notify with Confirmation and Sent Notice for each Mail Message"
        '
        'chkSelectRefs
        '
        Me.chkSelectRefs.Location = New System.Drawing.Point(35, 118)
        Me.chkSelectRefs.Name = "chkSelectRefs"
        Me.chkSelectRefs.Size = New System.Drawing.Size(274, 24)
        Me.chkSelectRefs.TabIndex = 32
        Me.chkSelectRefs.Text = "Select Refs to Mail Schedules to"
        '
        'chkDefaultDirectory
        '
        Me.chkDefaultDirectory.Location = New System.Drawing.Point(35, 88)
        Me.chkDefaultDirectory.Name = "chkDefaultDirectory"
        Me.chkDefaultDirectory.Size = New System.Drawing.Size(274, 24)
        Me.chkDefaultDirectory.TabIndex = 31
        Me.chkDefaultDirectory.Text = "Use Default Ref Schedule Directory"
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
        'formRefSchedMailOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 244)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkNotifyConfirmSent)
        Me.Controls.Add(Me.chkSelectRefs)
        Me.Controls.Add(Me.chkDefaultDirectory)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formRefSchedMailOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mail Ref Schedules Options"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkNotifyConfirmSent As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelectRefs As System.Windows.Forms.CheckBox
    Friend WithEvents chkDefaultDirectory As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
End Class
