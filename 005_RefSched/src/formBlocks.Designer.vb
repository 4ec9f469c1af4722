<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formBlocks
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formBlocks))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.lblSNP = New System.Windows.Forms.Label()
        Me.lblSP = New System.Windows.Forms.Label()
        Me.lblSB = New System.Windows.Forms.Label()
        Me.lblTNP = New System.Windows.Forms.Label()
        Me.lblTP = New System.Windows.Forms.Label()
        Me.lblTB = New System.Windows.Forms.Label()
        Me.lblONP = New System.Windows.Forms.Label()
        Me.lblOP = New System.Windows.Forms.Label()
        Me.lblOB = New System.Windows.Forms.Label()
        Me.lblRNP = New System.Windows.Forms.Label()
        Me.lblRP = New System.Windows.Forms.Label()
        Me.lblRB = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddlBlockType = New System.Windows.Forms.ComboBox()
        Me.ddlBlockSubject = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRefsBlocked = New System.Windows.Forms.Label()
        Me.btnBlocks = New System.Windows.Forms.Button()
        Me.grpBtn = New System.Windows.Forms.GroupBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.grpBtn.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnClearAll)
        Me.GroupBox1.Controls.Add(Me.lblSNP)
        Me.GroupBox1.Controls.Add(Me.lblSP)
        Me.GroupBox1.Controls.Add(Me.lblSB)
        Me.GroupBox1.Controls.Add(Me.lblTNP)
        Me.GroupBox1.Controls.Add(Me.lblTP)
        Me.GroupBox1.Controls.Add(Me.lblTB)
        Me.GroupBox1.Controls.Add(Me.lblONP)
        Me.GroupBox1.Controls.Add(Me.lblOP)
        Me.GroupBox1.Controls.Add(Me.lblOB)
        Me.GroupBox1.Controls.Add(Me.lblRNP)
        Me.GroupBox1.Controls.Add(Me.lblRP)
        Me.GroupBox1.Controls.Add(Me.lblRB)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ddlBlockType)
        Me.GroupBox1.Controls.Add(Me.ddlBlockSubject)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblRefsBlocked)
        Me.GroupBox1.Controls.Add(Me.btnBlocks)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(332, 322)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Blocks and Preferences"
        '
        'btnClearAll
        '
        Me.btnClearAll.Location = New System.Drawing.Point(26, 150)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(281, 23)
        Me.btnClearAll.TabIndex = 33
        Me.btnClearAll.Text = "Clear All Blocks and Preferences"
        Me.ToolTip1.SetToolTip(Me.btnClearAll, "for this Ref")
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'lblSNP
        '
        Me.lblSNP.BackColor = System.Drawing.Color.White
        Me.lblSNP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSNP.Location = New System.Drawing.Point(230, 130)
        Me.lblSNP.Name = "lblSNP"
        Me.lblSNP.Size = New System.Drawing.Size(49, 13)
        Me.lblSNP.TabIndex = 32
        '
        'lblSP
        '
        Me.lblSP.BackColor = System.Drawing.Color.White
        Me.lblSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSP.Location = New System.Drawing.Point(152, 130)
        Me.lblSP.Name = "lblSP"
        Me.lblSP.Size = New System.Drawing.Size(49, 13)
        Me.lblSP.TabIndex = 31
        '
        'lblSB
        '
        Me.lblSB.BackColor = System.Drawing.Color.White
        Me.lblSB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSB.Location = New System.Drawing.Point(83, 130)
        Me.lblSB.Name = "lblSB"
        Me.lblSB.Size = New System.Drawing.Size(49, 13)
        Me.lblSB.TabIndex = 30
        '
        'lblTNP
        '
        Me.lblTNP.BackColor = System.Drawing.Color.White
        Me.lblTNP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTNP.Location = New System.Drawing.Point(230, 104)
        Me.lblTNP.Name = "lblTNP"
        Me.lblTNP.Size = New System.Drawing.Size(49, 13)
        Me.lblTNP.TabIndex = 29
        '
        'lblTP
        '
        Me.lblTP.BackColor = System.Drawing.Color.White
        Me.lblTP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTP.Location = New System.Drawing.Point(153, 104)
        Me.lblTP.Name = "lblTP"
        Me.lblTP.Size = New System.Drawing.Size(49, 13)
        Me.lblTP.TabIndex = 28
        '
        'lblTB
        '
        Me.lblTB.BackColor = System.Drawing.Color.White
        Me.lblTB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTB.Location = New System.Drawing.Point(83, 104)
        Me.lblTB.Name = "lblTB"
        Me.lblTB.Size = New System.Drawing.Size(49, 13)
        Me.lblTB.TabIndex = 27
        '
        'lblONP
        '
        Me.lblONP.BackColor = System.Drawing.Color.White
        Me.lblONP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblONP.Location = New System.Drawing.Point(230, 77)
        Me.lblONP.Name = "lblONP"
        Me.lblONP.Size = New System.Drawing.Size(49, 13)
        Me.lblONP.TabIndex = 26
        '
        'lblOP
        '
        Me.lblOP.BackColor = System.Drawing.Color.White
        Me.lblOP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOP.Location = New System.Drawing.Point(152, 78)
        Me.lblOP.Name = "lblOP"
        Me.lblOP.Size = New System.Drawing.Size(49, 13)
        Me.lblOP.TabIndex = 25
        '
        'lblOB
        '
        Me.lblOB.BackColor = System.Drawing.Color.White
        Me.lblOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOB.Location = New System.Drawing.Point(83, 78)
        Me.lblOB.Name = "lblOB"
        Me.lblOB.Size = New System.Drawing.Size(49, 13)
        Me.lblOB.TabIndex = 24
        '
        'lblRNP
        '
        Me.lblRNP.BackColor = System.Drawing.Color.White
        Me.lblRNP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRNP.Location = New System.Drawing.Point(230, 52)
        Me.lblRNP.Name = "lblRNP"
        Me.lblRNP.Size = New System.Drawing.Size(49, 13)
        Me.lblRNP.TabIndex = 23
        '
        'lblRP
        '
        Me.lblRP.BackColor = System.Drawing.Color.White
        Me.lblRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRP.Location = New System.Drawing.Point(152, 52)
        Me.lblRP.Name = "lblRP"
        Me.lblRP.Size = New System.Drawing.Size(49, 13)
        Me.lblRP.TabIndex = 22
        '
        'lblRB
        '
        Me.lblRB.BackColor = System.Drawing.Color.White
        Me.lblRB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRB.Location = New System.Drawing.Point(83, 52)
        Me.lblRB.Name = "lblRB"
        Me.lblRB.Size = New System.Drawing.Size(49, 13)
        Me.lblRB.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(227, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Not Preferred"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(149, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Preferred"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(83, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Blocked"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(41, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Sites:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(32, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Teams:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Orgs:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(42, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Refs:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 285)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Results:"
        '
        'ddlBlockType
        '
        Me.ddlBlockType.FormattingEnabled = True
        Me.ddlBlockType.Location = New System.Drawing.Point(138, 214)
        Me.ddlBlockType.Name = "ddlBlockType"
        Me.ddlBlockType.Size = New System.Drawing.Size(121, 21)
        Me.ddlBlockType.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.ddlBlockType, "Block or Preference Type")
        '
        'ddlBlockSubject
        '
        Me.ddlBlockSubject.FormattingEnabled = True
        Me.ddlBlockSubject.Location = New System.Drawing.Point(138, 190)
        Me.ddlBlockSubject.Name = "ddlBlockSubject"
        Me.ddlBlockSubject.Size = New System.Drawing.Size(121, 21)
        Me.ddlBlockSubject.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ddlBlockSubject, "Block or Preference Subject")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(79, 217)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Set Type:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(67, 193)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Set Subject:"
        '
        'lblRefsBlocked
        '
        Me.lblRefsBlocked.AutoSize = True
        Me.lblRefsBlocked.Location = New System.Drawing.Point(67, 285)
        Me.lblRefsBlocked.Name = "lblRefsBlocked"
        Me.lblRefsBlocked.Size = New System.Drawing.Size(81, 13)
        Me.lblRefsBlocked.TabIndex = 8
        Me.lblRefsBlocked.Text = "No New Blocks"
        '
        'btnBlocks
        '
        Me.btnBlocks.Location = New System.Drawing.Point(25, 245)
        Me.btnBlocks.Name = "btnBlocks"
        Me.btnBlocks.Size = New System.Drawing.Size(281, 23)
        Me.btnBlocks.TabIndex = 7
        Me.btnBlocks.Text = "Select Subjects"
        Me.ToolTip1.SetToolTip(Me.btnBlocks, "Checked when Game is Saved")
        Me.btnBlocks.UseVisualStyleBackColor = True
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnHelp)
        Me.grpBtn.Controls.Add(Me.cmdClose)
        Me.grpBtn.Location = New System.Drawing.Point(12, 350)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(332, 42)
        Me.grpBtn.TabIndex = 42
        Me.grpBtn.TabStop = False
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(440, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(10, 22)
        Me.btnHelp.TabIndex = 28
        Me.btnHelp.Text = "Help"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(124, 14)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 22)
        Me.cmdClose.TabIndex = 25
        Me.cmdClose.Text = "Close"
        '
        'formBlocks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(356, 414)
        Me.Controls.Add(Me.grpBtn)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formBlocks"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ref - Block: Other Refs, Organizations, Teams, or Sites"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpBtn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ddlBlockType As System.Windows.Forms.ComboBox
    Friend WithEvents ddlBlockSubject As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRefsBlocked As System.Windows.Forms.Label
    Friend WithEvents btnBlocks As System.Windows.Forms.Button
    Friend WithEvents lblRP As System.Windows.Forms.Label
    Friend WithEvents lblRB As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblSNP As System.Windows.Forms.Label
    Friend WithEvents lblSP As System.Windows.Forms.Label
    Friend WithEvents lblSB As System.Windows.Forms.Label
    Friend WithEvents lblTNP As System.Windows.Forms.Label
    Friend WithEvents lblTP As System.Windows.Forms.Label
    Friend WithEvents lblTB As System.Windows.Forms.Label
    Friend WithEvents lblONP As System.Windows.Forms.Label
    Friend WithEvents lblOP As System.Windows.Forms.Label
    Friend WithEvents lblOB As System.Windows.Forms.Label
    Friend WithEvents lblRNP As System.Windows.Forms.Label
    Friend WithEvents grpBtn As System.Windows.Forms.GroupBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
