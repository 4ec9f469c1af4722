<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formCreatePlayers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formCreatePlayers))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbAddPlayers = New System.Windows.Forms.GroupBox()
        Me.lblNumberOfTeams = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSelectPlayers = New System.Windows.Forms.Button()
        Me.btnCreatePlayers = New System.Windows.Forms.Button()
        Me.nudPlayers3 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.gbBottomBtns = New System.Windows.Forms.GroupBox()
        Me.gbAddPlayers.SuspendLayout()
        CType(Me.nudPlayers3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBottomBtns.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(128, 16)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(18, 16)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 14
        Me.btnOk.Text = "&Ok"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(238, 16)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 53
        Me.btnHelp.Text = "&Help"
        '
        'gbAddPlayers
        '
        Me.gbAddPlayers.Controls.Add(Me.lblNumberOfTeams)
        Me.gbAddPlayers.Controls.Add(Me.Label8)
        Me.gbAddPlayers.Controls.Add(Me.btnSelectPlayers)
        Me.gbAddPlayers.Controls.Add(Me.btnCreatePlayers)
        Me.gbAddPlayers.Controls.Add(Me.nudPlayers3)
        Me.gbAddPlayers.Controls.Add(Me.Label7)
        Me.gbAddPlayers.Location = New System.Drawing.Point(65, 23)
        Me.gbAddPlayers.Name = "gbAddPlayers"
        Me.gbAddPlayers.Size = New System.Drawing.Size(230, 199)
        Me.gbAddPlayers.TabIndex = 54
        Me.gbAddPlayers.TabStop = False
        Me.gbAddPlayers.Text = "Create Players for each Team"
        '
        'lblNumberOfTeams
        '
        Me.lblNumberOfTeams.AutoSize = True
        Me.lblNumberOfTeams.Location = New System.Drawing.Point(168, 53)
        Me.lblNumberOfTeams.Name = "lblNumberOfTeams"
        Me.lblNumberOfTeams.Size = New System.Drawing.Size(13, 13)
        Me.lblNumberOfTeams.TabIndex = 65
        Me.lblNumberOfTeams.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 13)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "Number of Teams Selected:"
        '
        'btnSelectPlayers
        '
        Me.btnSelectPlayers.Location = New System.Drawing.Point(20, 27)
        Me.btnSelectPlayers.Name = "btnSelectPlayers"
        Me.btnSelectPlayers.Size = New System.Drawing.Size(191, 23)
        Me.btnSelectPlayers.TabIndex = 54
        Me.btnSelectPlayers.Text = "Select Teams to Add Players to"
        Me.btnSelectPlayers.UseVisualStyleBackColor = True
        '
        'btnCreatePlayers
        '
        Me.btnCreatePlayers.Location = New System.Drawing.Point(57, 162)
        Me.btnCreatePlayers.Name = "btnCreatePlayers"
        Me.btnCreatePlayers.Size = New System.Drawing.Size(116, 23)
        Me.btnCreatePlayers.TabIndex = 21
        Me.btnCreatePlayers.Text = "&Create Players"
        '
        'nudPlayers3
        '
        Me.nudPlayers3.Location = New System.Drawing.Point(84, 128)
        Me.nudPlayers3.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudPlayers3.Name = "nudPlayers3"
        Me.nudPlayers3.Size = New System.Drawing.Size(60, 20)
        Me.nudPlayers3.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(18, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(186, 39)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Add this many Player to each Selected Team:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbBottomBtns
        '
        Me.gbBottomBtns.Controls.Add(Me.btnHelp)
        Me.gbBottomBtns.Controls.Add(Me.btnOk)
        Me.gbBottomBtns.Controls.Add(Me.btnCancel)
        Me.gbBottomBtns.Location = New System.Drawing.Point(12, 248)
        Me.gbBottomBtns.Name = "gbBottomBtns"
        Me.gbBottomBtns.Size = New System.Drawing.Size(331, 49)
        Me.gbBottomBtns.TabIndex = 55
        Me.gbBottomBtns.TabStop = False
        '
        'formCreatePlayers
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(361, 342)
        Me.Controls.Add(Me.gbBottomBtns)
        Me.Controls.Add(Me.gbAddPlayers)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formCreatePlayers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Players Menu"
        Me.gbAddPlayers.ResumeLayout(false)
        Me.gbAddPlayers.PerformLayout
        CType(Me.nudPlayers3,System.ComponentModel.ISupportInitialize).EndInit
        Me.gbBottomBtns.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents gbAddPlayers As System.Windows.Forms.GroupBox
    Friend WithEvents btnCreatePlayers As System.Windows.Forms.Button
    Friend WithEvents nudPlayers3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents gbBottomBtns As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumberOfTeams As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnSelectPlayers As System.Windows.Forms.Button
End Class
