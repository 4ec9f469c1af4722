<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formRefSchedPrintOptions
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkNotifyConfirmSent = New System.Windows.Forms.CheckBox()
        Me.chkSelectRefs = New System.Windows.Forms.CheckBox()
        Me.chkDefaultDirectory = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.chkLandscape = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(331, 56)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Label1"
        '
        'chkNotifyConfirmSent
        '
        Me.chkNotifyConfirmSent.Location = New System.Drawing.Point(19, 136)
        Me.chkNotifyConfirmSent.Name = "chkNotifyConfirmSent"
        Me.chkNotifyConfirmSent.Size = New System.Drawing.Size(349, 24)
        Me.chkNotifyConfirmSent.TabIndex = 41
        Me.chkNotifyConfirmSent.Text = "Notify with Confirmation Notice before Printing each Schedule"
        '
        'chkSelectRefs
        '
        Me.chkSelectRefs.Location = New System.Drawing.Point(19, 106)
        Me.chkSelectRefs.Name = "chkSelectRefs"
        Me.chkSelectRefs.Size = New System.Drawing.Size(274, 24)
        Me.chkSelectRefs.TabIndex = 40
        Me.chkSelectRefs.Text = "Select Ref Schedules to Print"
        '
        'chkDefaultDirectory
        '
        Me.chkDefaultDirectory.Location = New System.Drawing.Point(19, 76)
        Me.chkDefaultDirectory.Name = "chkDefaultDirectory"
        Me.chkDefaultDirectory.Size = New System.Drawing.Size(274, 24)
        Me.chkDefaultDirectory.TabIndex = 39
        Me.chkDefaultDirectory.Text = "Use Default Ref Schedule Directory"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(236, 210)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 38
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(156, 210)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 37
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(76, 210)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 36
        Me.btnOK.Text = "&OK"
        '
        'chkLandscape
        '
        Me.chkLandscape.Location = New System.Drawing.Point(19, 166)
        Me.chkLandscape.Name = "chkLandscape"
        Me.chkLandscape.Size = New System.Drawing.Size(349, 24)
        Me.chkLandscape.TabIndex = 43
        Me.chkLandscape.Text = "Print Paper - Landscape"
        '
        'formRefSchedPrintOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 252)
        Me.Controls.Add(Me.chkLandscape)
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
        Me.Name = "formRefSchedPrintOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Ref Schedules Options"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkNotifyConfirmSent As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelectRefs As System.Windows.Forms.CheckBox
    Friend WithEvents chkDefaultDirectory As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents chkLandscape As System.Windows.Forms.CheckBox
End Class
