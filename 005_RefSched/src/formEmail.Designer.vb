<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class formEmail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.btnSelectRefs = New System.Windows.Forms.Button()
        Me.btnSelectCoaches = New System.Windows.Forms.Button()
        Me.btnSelectADs = New System.Windows.Forms.Button()
        Me.lblNoRefs = New System.Windows.Forms.Label()
        Me.lblNoTeamCoaches = New System.Windows.Forms.Label()
        Me.lblNoADs = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEmailSubject = New System.Windows.Forms.TextBox()
        Me.txtAddMessage = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSelectPlayers = New System.Windows.Forms.Button()
        Me.lblNoPlayers = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(300, 496)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 15
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(220, 496)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "&Cancel"
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(140, 496)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 13
        Me.btnSend.Text = "&Send"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(178, 316)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Email Message"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(60, 496)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 12
        Me.btnPreview.Text = "&Preview"
        '
        'btnSelectRefs
        '
        Me.btnSelectRefs.Location = New System.Drawing.Point(29, 21)
        Me.btnSelectRefs.Name = "btnSelectRefs"
        Me.btnSelectRefs.Size = New System.Drawing.Size(376, 23)
        Me.btnSelectRefs.TabIndex = 16
        Me.btnSelectRefs.Text = "Select Refs to Receive Email"
        Me.ToolTip1.SetToolTip(Me.btnSelectRefs, "Select from the Refs List")
        Me.btnSelectRefs.UseVisualStyleBackColor = True
        '
        'btnSelectCoaches
        '
        Me.btnSelectCoaches.Location = New System.Drawing.Point(29, 51)
        Me.btnSelectCoaches.Name = "btnSelectCoaches"
        Me.btnSelectCoaches.Size = New System.Drawing.Size(376, 23)
        Me.btnSelectCoaches.TabIndex = 17
        Me.btnSelectCoaches.Text = "Select Team Coaches to Receive Email"
        Me.ToolTip1.SetToolTip(Me.btnSelectCoaches, "Select from the Teams List")
        Me.btnSelectCoaches.UseVisualStyleBackColor = True
        '
        'btnSelectADs
        '
        Me.btnSelectADs.Location = New System.Drawing.Point(29, 81)
        Me.btnSelectADs.Name = "btnSelectADs"
        Me.btnSelectADs.Size = New System.Drawing.Size(376, 23)
        Me.btnSelectADs.TabIndex = 18
        Me.btnSelectADs.Text = "Select School/Club/Group ADs to Receive Email"
        Me.ToolTip1.SetToolTip(Me.btnSelectADs, "Select from the School/Club/Groups List")
        Me.btnSelectADs.UseVisualStyleBackColor = True
        '
        'lblNoRefs
        '
        Me.lblNoRefs.AutoSize = True
        Me.lblNoRefs.Location = New System.Drawing.Point(170, 152)
        Me.lblNoRefs.Name = "lblNoRefs"
        Me.lblNoRefs.Size = New System.Drawing.Size(94, 13)
        Me.lblNoRefs.TabIndex = 19
        Me.lblNoRefs.Text = "No. Refs Selected"
        '
        'lblNoTeamCoaches
        '
        Me.lblNoTeamCoaches.AutoSize = True
        Me.lblNoTeamCoaches.Location = New System.Drawing.Point(145, 175)
        Me.lblNoTeamCoaches.Name = "lblNoTeamCoaches"
        Me.lblNoTeamCoaches.Size = New System.Drawing.Size(144, 13)
        Me.lblNoTeamCoaches.TabIndex = 20
        Me.lblNoTeamCoaches.Text = "No. Team Coaches Selected"
        '
        'lblNoADs
        '
        Me.lblNoADs.AutoSize = True
        Me.lblNoADs.Location = New System.Drawing.Point(120, 198)
        Me.lblNoADs.Name = "lblNoADs"
        Me.lblNoADs.Size = New System.Drawing.Size(195, 13)
        Me.lblNoADs.TabIndex = 21
        Me.lblNoADs.Text = "No. School/Club/Group ADs Selected"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(182, 258)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Email Subject"
        '
        'txtEmailSubject
        '
        Me.txtEmailSubject.Location = New System.Drawing.Point(29, 274)
        Me.txtEmailSubject.Name = "txtEmailSubject"
        Me.txtEmailSubject.Size = New System.Drawing.Size(376, 20)
        Me.txtEmailSubject.TabIndex = 23
        '
        'txtAddMessage
        '
        Me.txtAddMessage.Location = New System.Drawing.Point(29, 333)
        Me.txtAddMessage.Multiline = True
        Me.txtAddMessage.Name = "txtAddMessage"
        Me.txtAddMessage.Size = New System.Drawing.Size(376, 150)
        Me.txtAddMessage.TabIndex = 11
        '
        'btnSelectPlayers
        '
        Me.btnSelectPlayers.Location = New System.Drawing.Point(29, 111)
        Me.btnSelectPlayers.Name = "btnSelectPlayers"
        Me.btnSelectPlayers.Size = New System.Drawing.Size(376, 23)
        Me.btnSelectPlayers.TabIndex = 24
        Me.btnSelectPlayers.Text = "Select Players to Receive Email"
        Me.ToolTip1.SetToolTip(Me.btnSelectPlayers, "Select from the Players List")
        Me.btnSelectPlayers.UseVisualStyleBackColor = True
        '
        'lblNoPlayers
        '
        Me.lblNoPlayers.AutoSize = True
        Me.lblNoPlayers.Location = New System.Drawing.Point(170, 225)
        Me.lblNoPlayers.Name = "lblNoPlayers"
        Me.lblNoPlayers.Size = New System.Drawing.Size(106, 13)
        Me.lblNoPlayers.TabIndex = 25
        Me.lblNoPlayers.Text = "No. Players Selected"
        '
        'formEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 536)
        Me.Controls.Add(Me.lblNoPlayers)
        Me.Controls.Add(Me.btnSelectPlayers)
        Me.Controls.Add(Me.txtEmailSubject)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNoADs)
        Me.Controls.Add(Me.lblNoTeamCoaches)
        Me.Controls.Add(Me.lblNoRefs)
        Me.Controls.Add(Me.btnSelectADs)
        Me.Controls.Add(Me.btnSelectCoaches)
        Me.Controls.Add(Me.btnSelectRefs)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtAddMessage)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSend)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formEmail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Group Email Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnHelp As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnSend As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents btnPreview As Button
    Friend WithEvents HP As HelpProvider
    Friend WithEvents btnSelectRefs As Button
    Friend WithEvents btnSelectCoaches As Button
    Friend WithEvents btnSelectADs As Button
    Friend WithEvents lblNoRefs As Label
    Friend WithEvents lblNoTeamCoaches As Label
    Friend WithEvents lblNoADs As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtEmailSubject As TextBox
    Friend WithEvents txtAddMessage As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnSelectPlayers As Button
    Friend WithEvents lblNoPlayers As Label
End Class
