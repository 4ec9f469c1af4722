Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class formSiteSchedExportOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.chkSelectFieldsToExport = New System.Windows.Forms.CheckBox()
        Me.chkSelectSites = New System.Windows.Forms.CheckBox()
        Me.chkDefaultDirectory = New System.Windows.Forms.CheckBox()
        Me.chkNotifyNumberOfGames = New System.Windows.Forms.CheckBox()
        Me.chkAutoReplaceExistingFiles = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'chkSelectFieldsToExport
        '
        Me.chkSelectFieldsToExport.Location = New System.Drawing.Point(27, 138)
        Me.chkSelectFieldsToExport.Name = "chkSelectFieldsToExport"
        Me.chkSelectFieldsToExport.Size = New System.Drawing.Size(317, 24)
        Me.chkSelectFieldsToExport.TabIndex = 27
        Me.chkSelectFieldsToExport.Text = "Select Game Fields to Export"
        '
        'chkSelectSites
        '
        Me.chkSelectSites.Location = New System.Drawing.Point(27, 108)
        Me.chkSelectSites.Name = "chkSelectSites"
        Me.chkSelectSites.Size = New System.Drawing.Size(274, 24)
        Me.chkSelectSites.TabIndex = 26
        Me.chkSelectSites.Text = "Select Sites to Export"
        '
        'chkDefaultDirectory
        '
        Me.chkDefaultDirectory.Location = New System.Drawing.Point(27, 78)
        Me.chkDefaultDirectory.Name = "chkDefaultDirectory"
        Me.chkDefaultDirectory.Size = New System.Drawing.Size(274, 24)
        Me.chkDefaultDirectory.TabIndex = 25
        Me.chkDefaultDirectory.Text = "Use Default Site Schedule Directory"
        '
        'chkNotifyNumberOfGames
        '
        Me.chkNotifyNumberOfGames.Location = New System.Drawing.Point(27, 198)
        Me.chkNotifyNumberOfGames.Name = "chkNotifyNumberOfGames"
        Me.chkNotifyNumberOfGames.Size = New System.Drawing.Size(317, 24)
        Me.chkNotifyNumberOfGames.TabIndex = 24
        Me.chkNotifyNumberOfGames.Text = "Show the Number of Games Scheduled for Each Site"
        '
        'chkAutoReplaceExistingFiles
        '
        Me.chkAutoReplaceExistingFiles.Location = New System.Drawing.Point(27, 168)
        Me.chkAutoReplaceExistingFiles.Name = "chkAutoReplaceExistingFiles"
        Me.chkAutoReplaceExistingFiles.Size = New System.Drawing.Size(317, 24)
        Me.chkAutoReplaceExistingFiles.TabIndex = 23
        Me.chkAutoReplaceExistingFiles.Text = "Automatically Replace Existing Site Schedule Files"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(226, 237)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 22
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(146, 237)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(66, 237)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "&OK"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(30, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(306, 56)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Label1"
        '
        'formSiteSchedExportOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 288)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkSelectFieldsToExport)
        Me.Controls.Add(Me.chkSelectSites)
        Me.Controls.Add(Me.chkDefaultDirectory)
        Me.Controls.Add(Me.chkNotifyNumberOfGames)
        Me.Controls.Add(Me.chkAutoReplaceExistingFiles)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formSiteScheduleExportOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Site Schedule Export Options"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkSelectFieldsToExport As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelectSites As System.Windows.Forms.CheckBox
    Friend WithEvents chkDefaultDirectory As System.Windows.Forms.CheckBox
    Friend WithEvents chkNotifyNumberOfGames As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoReplaceExistingFiles As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
End Class
