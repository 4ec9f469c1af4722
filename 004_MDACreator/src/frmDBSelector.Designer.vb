<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDBSelector
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbExcelFile As System.Windows.Forms.RadioButton
    Friend WithEvents rbSqlServer As System.Windows.Forms.RadioButton
    Friend WithEvents rbOracle As System.Windows.Forms.RadioButton
    Friend WithEvents rbAccess As System.Windows.Forms.RadioButton
    Public WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents rbMySql As System.Windows.Forms.RadioButton
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HPx As System.Windows.Forms.HelpProvider
    Public WithEvents btnDirections As System.Windows.Forms.Button

    Friend WithEvents rbSaveFile As System.Windows.Forms.RadioButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDBSelector))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbExcelFile = New System.Windows.Forms.RadioButton()
        Me.rbSqlServer = New System.Windows.Forms.RadioButton()
        Me.rbOracle = New System.Windows.Forms.RadioButton()
        Me.rbAccess = New System.Windows.Forms.RadioButton()
        Me.rbSaveFile = New System.Windows.Forms.RadioButton()
        Me.rbMySql = New System.Windows.Forms.RadioButton()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.HPx = New System.Windows.Forms.HelpProvider()
        Me.btnDirections = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSelect.Location = New System.Drawing.Point(28, 175)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelect.Size = New System.Drawing.Size(57, 33)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "&OK"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbExcelFile)
        Me.GroupBox1.Controls.Add(Me.rbSqlServer)
        Me.GroupBox1.Controls.Add(Me.rbOracle)
        Me.GroupBox1.Controls.Add(Me.rbAccess)
        Me.GroupBox1.Controls.Add(Me.rbSaveFile)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(27, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(275, 140)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data Source Type"
        '
        'rbExcelFile
        '
        Me.rbExcelFile.AutoSize = True
        Me.rbExcelFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbExcelFile.Location = New System.Drawing.Point(18, 68)
        Me.rbExcelFile.Name = "rbExcelFile"
        Me.rbExcelFile.Size = New System.Drawing.Size(70, 17)
        Me.rbExcelFile.TabIndex = 4
        Me.rbExcelFile.Text = "Excel File"
        Me.rbExcelFile.UseVisualStyleBackColor = True
        '
        'rbSqlServer
        '
        Me.rbSqlServer.AutoSize = True
        Me.rbSqlServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSqlServer.Location = New System.Drawing.Point(18, 45)
        Me.rbSqlServer.Name = "rbSqlServer"
        Me.rbSqlServer.Size = New System.Drawing.Size(123, 17)
        Me.rbSqlServer.TabIndex = 3
        Me.rbSqlServer.Text = "Sql Server Database"
        Me.rbSqlServer.UseVisualStyleBackColor = True
        '
        'rbOracle
        '
        Me.rbOracle.AutoSize = True
        Me.rbOracle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOracle.Location = New System.Drawing.Point(18, 91)
        Me.rbOracle.Name = "rbOracle"
        Me.rbOracle.Size = New System.Drawing.Size(105, 17)
        Me.rbOracle.TabIndex = 2
        Me.rbOracle.Text = "Oracle Database"
        Me.rbOracle.UseVisualStyleBackColor = True
        '
        'rbAccess
        '
        Me.rbAccess.AutoSize = True
        Me.rbAccess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAccess.Location = New System.Drawing.Point(18, 22)
        Me.rbAccess.Name = "rbAccess"
        Me.rbAccess.Size = New System.Drawing.Size(109, 17)
        Me.rbAccess.TabIndex = 1
        Me.rbAccess.Text = "Access Database"
        Me.rbAccess.UseVisualStyleBackColor = True
        '
        'rbSaveFile
        '
        Me.rbSaveFile.AutoSize = True
        Me.rbSaveFile.Checked = True
        Me.rbSaveFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSaveFile.Location = New System.Drawing.Point(18, 114)
        Me.rbSaveFile.Name = "rbSaveFile"
        Me.rbSaveFile.Size = New System.Drawing.Size(159, 17)
        Me.rbSaveFile.TabIndex = 0
        Me.rbSaveFile.TabStop = True
        Me.rbSaveFile.Text = "Element Table Definition File"
        Me.rbSaveFile.UseVisualStyleBackColor = True
        '
        'rbMySql
        '
        Me.rbMySql.AutoSize = True
        Me.rbMySql.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMySql.Location = New System.Drawing.Point(193, 12)
        Me.rbMySql.Name = "rbMySql"
        Me.rbMySql.Size = New System.Drawing.Size(103, 17)
        Me.rbMySql.TabIndex = 5
        Me.rbMySql.Text = "MySql Database"
        Me.rbMySql.UseVisualStyleBackColor = True
        Me.rbMySql.Visible = False
        '
        'bCancel
        '
        Me.bCancel.BackColor = System.Drawing.SystemColors.Control
        Me.bCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.bCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bCancel.Location = New System.Drawing.Point(85, 175)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bCancel.Size = New System.Drawing.Size(72, 33)
        Me.bCancel.TabIndex = 2
        Me.bCancel.Text = "&Cancel"
        Me.bCancel.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.Control
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHelp.Location = New System.Drawing.Point(229, 175)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHelp.Size = New System.Drawing.Size(72, 33)
        Me.btnHelp.TabIndex = 6
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'btnDirections
        '
        Me.btnDirections.BackColor = System.Drawing.SystemColors.Control
        Me.btnDirections.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDirections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDirections.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDirections.Location = New System.Drawing.Point(157, 175)
        Me.btnDirections.Name = "btnDirections"
        Me.btnDirections.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDirections.Size = New System.Drawing.Size(72, 33)
        Me.btnDirections.TabIndex = 7
        Me.btnDirections.Text = "&Directions"
        Me.btnDirections.UseVisualStyleBackColor = False
        '
        'frmDBSelector
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(329, 226)
        Me.Controls.Add(Me.btnDirections)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.rbMySql)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSelect)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBSelector"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Data Source"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
