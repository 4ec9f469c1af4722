<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOracleConnection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbDatabaseLocation As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDSN As System.Windows.Forms.TextBox
    Friend WithEvents lblCatalog As System.Windows.Forms.Label
    Friend WithEvents txtCatalog As System.Windows.Forms.TextBox
    Friend WithEvents gbAuth As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOracleConnection))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbDatabaseLocation = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDSN = New System.Windows.Forms.TextBox()
        Me.lblCatalog = New System.Windows.Forms.Label()
        Me.txtCatalog = New System.Windows.Forms.TextBox()
        Me.gbAuth = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.gbDatabaseLocation.SuspendLayout()
        Me.gbAuth.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDatabaseLocation
        '
        Me.gbDatabaseLocation.Controls.Add(Me.Label1)
        Me.gbDatabaseLocation.Controls.Add(Me.txtDSN)
        Me.gbDatabaseLocation.Controls.Add(Me.lblCatalog)
        Me.gbDatabaseLocation.Controls.Add(Me.txtCatalog)
        Me.gbDatabaseLocation.Location = New System.Drawing.Point(15, 8)
        Me.gbDatabaseLocation.Name = "gbDatabaseLocation"
        Me.gbDatabaseLocation.Size = New System.Drawing.Size(338, 80)
        Me.gbDatabaseLocation.TabIndex = 0
        Me.gbDatabaseLocation.TabStop = False
        Me.gbDatabaseLocation.Text = "Database Location"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 14)
        Me.Label1.Text = "Data Source:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDSN
        '
        Me.txtDSN.Location = New System.Drawing.Point(148, 19)
        Me.txtDSN.Name = "txtDSN"
        Me.txtDSN.Size = New System.Drawing.Size(184, 20)
        Me.txtDSN.TabIndex = 1
        '
        'lblCatalog
        '
        Me.lblCatalog.Location = New System.Drawing.Point(10, 48)
        Me.lblCatalog.Name = "lblCatalog"
        Me.lblCatalog.Size = New System.Drawing.Size(131, 14)
        Me.lblCatalog.Text = "Catalog:"
        Me.lblCatalog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCatalog
        '
        Me.txtCatalog.Location = New System.Drawing.Point(148, 45)
        Me.txtCatalog.Name = "txtCatalog"
        Me.txtCatalog.Size = New System.Drawing.Size(184, 20)
        Me.txtCatalog.TabIndex = 2
        '
        'gbAuth
        '
        Me.gbAuth.Controls.Add(Me.Label2)
        Me.gbAuth.Controls.Add(Me.txtUsername)
        Me.gbAuth.Controls.Add(Me.Label3)
        Me.gbAuth.Controls.Add(Me.txtPassword)
        Me.gbAuth.Location = New System.Drawing.Point(15, 94)
        Me.gbAuth.Name = "gbAuth"
        Me.gbAuth.Size = New System.Drawing.Size(338, 80)
        Me.gbAuth.TabIndex = 3
        Me.gbAuth.TabStop = False
        Me.gbAuth.Text = "Oracle Authentication"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 14)
        Me.Label2.Text = "Username:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(148, 19)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(184, 20)
        Me.txtUsername.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 14)
        Me.Label3.Text = "Password:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(148, 45)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(184, 20)
        Me.txtPassword.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(113, 186)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(62, 20)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "&OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(193, 186)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(62, 20)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        '
        'frmOracleConnection
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(369, 220)
        Me.Controls.Add(Me.gbDatabaseLocation)
        Me.Controls.Add(Me.gbAuth)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOracleConnection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Oracle Database Connection"
        Me.gbDatabaseLocation.ResumeLayout(False)
        Me.gbDatabaseLocation.PerformLayout()
        Me.gbAuth.ResumeLayout(False)
        Me.gbAuth.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
