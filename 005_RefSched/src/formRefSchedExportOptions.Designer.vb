<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formRefSchedExportOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formRefSchedExportOptions))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.chkAutoReplaceExistingFiles = New System.Windows.Forms.CheckBox()
        Me.chkNotifyNumberOfGames = New System.Windows.Forms.CheckBox()
        Me.chkDefaultDirectory = New System.Windows.Forms.CheckBox()
        Me.chkSelectRefs = New System.Windows.Forms.CheckBox()
        Me.chkSelectFieldsToExport = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(151, 208)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(71, 208)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "&OK"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(231, 208)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 12
        Me.btnHelp.Text = "&Help"
        '
        'chkAutoReplaceExistingFiles
        '
        Me.chkAutoReplaceExistingFiles.Location = New System.Drawing.Point(47, 139)
        Me.chkAutoReplaceExistingFiles.Name = "chkAutoReplaceExistingFiles"
        Me.chkAutoReplaceExistingFiles.Size = New System.Drawing.Size(317, 24)
        Me.chkAutoReplaceExistingFiles.TabIndex = 15
        Me.chkAutoReplaceExistingFiles.Text = "Automatically Replace Existing Ref Schedule Files"
        '
        'chkNotifyNumberOfGames
        '
        Me.chkNotifyNumberOfGames.Location = New System.Drawing.Point(47, 169)
        Me.chkNotifyNumberOfGames.Name = "chkNotifyNumberOfGames"
        Me.chkNotifyNumberOfGames.Size = New System.Drawing.Size(317, 24)
        Me.chkNotifyNumberOfGames.TabIndex = 16
        Me.chkNotifyNumberOfGames.Text = "Show the Number of Games Scheduled for Each Ref"
        '
        'chkDefaultDirectory
        '
        Me.chkDefaultDirectory.Location = New System.Drawing.Point(47, 49)
        Me.chkDefaultDirectory.Name = "chkDefaultDirectory"
        Me.chkDefaultDirectory.Size = New System.Drawing.Size(274, 24)
        Me.chkDefaultDirectory.TabIndex = 17
        Me.chkDefaultDirectory.Text = "Use Default Ref Schedule Directory"
        '
        'chkSelectRefs
        '
        Me.chkSelectRefs.Location = New System.Drawing.Point(47, 79)
        Me.chkSelectRefs.Name = "chkSelectRefs"
        Me.chkSelectRefs.Size = New System.Drawing.Size(274, 24)
        Me.chkSelectRefs.TabIndex = 18
        Me.chkSelectRefs.Text = "Select Refs to Export"
        '
        'chkSelectFieldsToExport
        '
        Me.chkSelectFieldsToExport.Location = New System.Drawing.Point(47, 109)
        Me.chkSelectFieldsToExport.Name = "chkSelectFieldsToExport"
        Me.chkSelectFieldsToExport.Size = New System.Drawing.Size(317, 24)
        Me.chkSelectFieldsToExport.TabIndex = 19
        Me.chkSelectFieldsToExport.Text = "Select Game Fields to Export"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(21, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(335, 37)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Label1"
        '
        'formRefSchedExportOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 251)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkSelectFieldsToExport)
        Me.Controls.Add(Me.chkSelectRefs)
        Me.Controls.Add(Me.chkDefaultDirectory)
        Me.Controls.Add(Me.chkNotifyNumberOfGames)
        Me.Controls.Add(Me.chkAutoReplaceExistingFiles)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formRefSchedExportOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ref Schedule Export Options"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents btnHelp As Button
    Friend WithEvents chkAutoReplaceExistingFiles As CheckBox
    Friend WithEvents chkNotifyNumberOfGames As CheckBox
    Friend WithEvents chkDefaultDirectory As CheckBox
    Friend WithEvents chkSelectRefs As CheckBox
    Friend WithEvents chkSelectFieldsToExport As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents HP As HelpProvider
End Class
