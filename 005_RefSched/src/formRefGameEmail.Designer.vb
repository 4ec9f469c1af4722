<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formRefGameEmail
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
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSend = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAddMessage = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnPreview = New System.Windows.Forms.Button
        Me.rbIndiv = New System.Windows.Forms.RadioButton
        Me.rbOneEmail = New System.Windows.Forms.RadioButton
        Me.gbEmailMult = New System.Windows.Forms.GroupBox
        Me.gbEmailType = New System.Windows.Forms.GroupBox
        Me.rbInformPostponement = New System.Windows.Forms.RadioButton
        Me.rbOther = New System.Windows.Forms.RadioButton
        Me.rbInformCancelation = New System.Windows.Forms.RadioButton
        Me.rbInformLocation = New System.Windows.Forms.RadioButton
        Me.rbInformDateTime = New System.Windows.Forms.RadioButton
        Me.rbGameRequest = New System.Windows.Forms.RadioButton
        Me.gbEmailTo = New System.Windows.Forms.GroupBox
        Me.lblRefEmail = New System.Windows.Forms.Label
        Me.lblRefName = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.HP = New System.Windows.Forms.HelpProvider
        Me.gbEmailMult.SuspendLayout()
        Me.gbEmailType.SuspendLayout()
        Me.gbEmailTo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(300, 466)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 15
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(220, 466)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "&Cancel"
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(140, 466)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 13
        Me.btnSend.Text = "&Send"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(379, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the type of Email to Send to Ref or Refs, then Click Send to Send Email."
        '
        'txtAddMessage
        '
        Me.txtAddMessage.Location = New System.Drawing.Point(31, 373)
        Me.txtAddMessage.Multiline = True
        Me.txtAddMessage.Name = "txtAddMessage"
        Me.txtAddMessage.Size = New System.Drawing.Size(376, 80)
        Me.txtAddMessage.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(168, 356)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Additional Message"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(60, 466)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 12
        Me.btnPreview.Text = "&Preview"
        '
        'rbIndiv
        '
        Me.rbIndiv.AutoSize = True
        Me.rbIndiv.Location = New System.Drawing.Point(9, 43)
        Me.rbIndiv.Name = "rbIndiv"
        Me.rbIndiv.Size = New System.Drawing.Size(103, 17)
        Me.rbIndiv.TabIndex = 17
        Me.rbIndiv.Text = "Individual Emails"
        Me.rbIndiv.UseVisualStyleBackColor = True
        '
        'rbOneEmail
        '
        Me.rbOneEmail.AutoSize = True
        Me.rbOneEmail.Checked = True
        Me.rbOneEmail.Location = New System.Drawing.Point(9, 21)
        Me.rbOneEmail.Name = "rbOneEmail"
        Me.rbOneEmail.Size = New System.Drawing.Size(99, 17)
        Me.rbOneEmail.TabIndex = 18
        Me.rbOneEmail.TabStop = True
        Me.rbOneEmail.Text = "One Email to All"
        Me.rbOneEmail.UseVisualStyleBackColor = True
        '
        'gbEmailMult
        '
        Me.gbEmailMult.Controls.Add(Me.rbIndiv)
        Me.gbEmailMult.Controls.Add(Me.rbOneEmail)
        Me.gbEmailMult.Location = New System.Drawing.Point(31, 109)
        Me.gbEmailMult.Name = "gbEmailMult"
        Me.gbEmailMult.Size = New System.Drawing.Size(376, 68)
        Me.gbEmailMult.TabIndex = 19
        Me.gbEmailMult.TabStop = False
        Me.gbEmailMult.Text = "Multiple Recipients"
        '
        'gbEmailType
        '
        Me.gbEmailType.Controls.Add(Me.rbInformPostponement)
        Me.gbEmailType.Controls.Add(Me.rbOther)
        Me.gbEmailType.Controls.Add(Me.rbInformCancelation)
        Me.gbEmailType.Controls.Add(Me.rbInformLocation)
        Me.gbEmailType.Controls.Add(Me.rbInformDateTime)
        Me.gbEmailType.Controls.Add(Me.rbGameRequest)
        Me.gbEmailType.Location = New System.Drawing.Point(31, 184)
        Me.gbEmailType.Name = "gbEmailType"
        Me.gbEmailType.Size = New System.Drawing.Size(376, 158)
        Me.gbEmailType.TabIndex = 20
        Me.gbEmailType.TabStop = False
        Me.gbEmailType.Text = "Email Type"
        '
        'rbInformPostponement
        '
        Me.rbInformPostponement.AutoSize = True
        Me.rbInformPostponement.Location = New System.Drawing.Point(9, 111)
        Me.rbInformPostponement.Name = "rbInformPostponement"
        Me.rbInformPostponement.Size = New System.Drawing.Size(209, 17)
        Me.rbInformPostponement.TabIndex = 22
        Me.rbInformPostponement.Text = "Inform Ref about Game Postponement."
        Me.rbInformPostponement.UseVisualStyleBackColor = True
        '
        'rbOther
        '
        Me.rbOther.AutoSize = True
        Me.rbOther.Location = New System.Drawing.Point(9, 131)
        Me.rbOther.Name = "rbOther"
        Me.rbOther.Size = New System.Drawing.Size(51, 17)
        Me.rbOther.TabIndex = 21
        Me.rbOther.Text = "Other"
        Me.rbOther.UseVisualStyleBackColor = True
        '
        'rbInformCancelation
        '
        Me.rbInformCancelation.AutoSize = True
        Me.rbInformCancelation.Location = New System.Drawing.Point(9, 88)
        Me.rbInformCancelation.Name = "rbInformCancelation"
        Me.rbInformCancelation.Size = New System.Drawing.Size(197, 17)
        Me.rbInformCancelation.TabIndex = 20
        Me.rbInformCancelation.Text = "Inform Ref about Game Cancelation."
        Me.rbInformCancelation.UseVisualStyleBackColor = True
        '
        'rbInformLocation
        '
        Me.rbInformLocation.AutoSize = True
        Me.rbInformLocation.Location = New System.Drawing.Point(9, 65)
        Me.rbInformLocation.Name = "rbInformLocation"
        Me.rbInformLocation.Size = New System.Drawing.Size(222, 17)
        Me.rbInformLocation.TabIndex = 19
        Me.rbInformLocation.Text = "Inform Ref about Game Location Change."
        Me.rbInformLocation.UseVisualStyleBackColor = True
        '
        'rbInformDateTime
        '
        Me.rbInformDateTime.AutoSize = True
        Me.rbInformDateTime.Location = New System.Drawing.Point(9, 42)
        Me.rbInformDateTime.Name = "rbInformDateTime"
        Me.rbInformDateTime.Size = New System.Drawing.Size(232, 17)
        Me.rbInformDateTime.TabIndex = 18
        Me.rbInformDateTime.Text = "Inform Ref about Game Data/Time Change."
        Me.rbInformDateTime.UseVisualStyleBackColor = True
        '
        'rbGameRequest
        '
        Me.rbGameRequest.AutoSize = True
        Me.rbGameRequest.Checked = True
        Me.rbGameRequest.Location = New System.Drawing.Point(9, 19)
        Me.rbGameRequest.Name = "rbGameRequest"
        Me.rbGameRequest.Size = New System.Drawing.Size(196, 17)
        Me.rbGameRequest.TabIndex = 17
        Me.rbGameRequest.TabStop = True
        Me.rbGameRequest.Text = "Ask Ref if he/she can do the Game."
        Me.rbGameRequest.UseVisualStyleBackColor = True
        '
        'gbEmailTo
        '
        Me.gbEmailTo.Controls.Add(Me.lblRefEmail)
        Me.gbEmailTo.Controls.Add(Me.lblRefName)
        Me.gbEmailTo.Controls.Add(Me.Label3)
        Me.gbEmailTo.Controls.Add(Me.Label2)
        Me.gbEmailTo.Location = New System.Drawing.Point(31, 34)
        Me.gbEmailTo.Name = "gbEmailTo"
        Me.gbEmailTo.Size = New System.Drawing.Size(376, 68)
        Me.gbEmailTo.TabIndex = 21
        Me.gbEmailTo.TabStop = False
        Me.gbEmailTo.Text = "Email Recipient"
        '
        'lblRefEmail
        '
        Me.lblRefEmail.AutoSize = True
        Me.lblRefEmail.BackColor = System.Drawing.Color.White
        Me.lblRefEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRefEmail.Location = New System.Drawing.Point(70, 44)
        Me.lblRefEmail.Name = "lblRefEmail"
        Me.lblRefEmail.Size = New System.Drawing.Size(41, 15)
        Me.lblRefEmail.TabIndex = 8
        Me.lblRefEmail.Text = "Label4"
        '
        'lblRefName
        '
        Me.lblRefName.AutoSize = True
        Me.lblRefName.BackColor = System.Drawing.Color.White
        Me.lblRefName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRefName.Location = New System.Drawing.Point(70, 23)
        Me.lblRefName.Name = "lblRefName"
        Me.lblRefName.Size = New System.Drawing.Size(41, 15)
        Me.lblRefName.TabIndex = 6
        Me.lblRefName.Text = "Label4"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Ref Email :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Ref Name:"
        '
        'formRefGameEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 503)
        Me.Controls.Add(Me.gbEmailTo)
        Me.Controls.Add(Me.gbEmailType)
        Me.Controls.Add(Me.gbEmailMult)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtAddMessage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSend)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formRefGameEmail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Individual Ref-Game Email Options"
        Me.gbEmailMult.ResumeLayout(False)
        Me.gbEmailMult.PerformLayout()
        Me.gbEmailType.ResumeLayout(False)
        Me.gbEmailType.PerformLayout()
        Me.gbEmailTo.ResumeLayout(False)
        Me.gbEmailTo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAddMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents rbIndiv As System.Windows.Forms.RadioButton
    Friend WithEvents rbOneEmail As System.Windows.Forms.RadioButton
    Friend WithEvents gbEmailMult As System.Windows.Forms.GroupBox
    Friend WithEvents gbEmailType As System.Windows.Forms.GroupBox
    Friend WithEvents rbInformPostponement As System.Windows.Forms.RadioButton
    Friend WithEvents rbOther As System.Windows.Forms.RadioButton
    Friend WithEvents rbInformCancelation As System.Windows.Forms.RadioButton
    Friend WithEvents rbInformLocation As System.Windows.Forms.RadioButton
    Friend WithEvents rbInformDateTime As System.Windows.Forms.RadioButton
    Friend WithEvents rbGameRequest As System.Windows.Forms.RadioButton
    Friend WithEvents gbEmailTo As System.Windows.Forms.GroupBox
    Friend WithEvents lblRefEmail As System.Windows.Forms.Label
    Friend WithEvents lblRefName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
End Class
