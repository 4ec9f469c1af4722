Namespace MDA
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExcelExport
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

    Friend WithEvents grpBtn As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnUnSelectAll As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbSelected As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents clbAgg As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents clbAggGrp As System.Windows.Forms.CheckedListBox
    Friend WithEvents grpOkCancel As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents clbColumns As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkJustNum As System.Windows.Forms.CheckBox
    Friend WithEvents nudDecPlc As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDecPlc As System.Windows.Forms.Label
    Friend WithEvents chkTotalsOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExcelExport))
        Me.grpBtn = New System.Windows.Forms.GroupBox()
        Me.btnUnSelectAll = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.clbColumns = New System.Windows.Forms.CheckedListBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbSelected = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.clbAgg = New System.Windows.Forms.CheckedListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.clbAggGrp = New System.Windows.Forms.CheckedListBox()
        Me.grpOkCancel = New System.Windows.Forms.GroupBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.chkJustNum = New System.Windows.Forms.CheckBox()
        Me.nudDecPlc = New System.Windows.Forms.NumericUpDown()
        Me.lblDecPlc = New System.Windows.Forms.Label()
        Me.chkTotalsOnly = New System.Windows.Forms.CheckBox()
        Me.grpBtn.SuspendLayout()
        Me.grpOkCancel.SuspendLayout()
        CType(Me.nudDecPlc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnUnSelectAll)
        Me.grpBtn.Controls.Add(Me.btnSelectAll)
        Me.grpBtn.Location = New System.Drawing.Point(120, 215)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(173, 42)
        Me.grpBtn.TabIndex = 0
        Me.grpBtn.TabStop = False
        '
        'btnUnSelectAll
        '
        Me.btnUnSelectAll.Location = New System.Drawing.Point(92, 14)
        Me.btnUnSelectAll.Name = "btnUnSelectAll"
        Me.btnUnSelectAll.Size = New System.Drawing.Size(63, 20)
        Me.btnUnSelectAll.TabIndex = 3
        Me.btnUnSelectAll.Text = "&UnSel All"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(19, 14)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(63, 20)
        Me.btnSelectAll.TabIndex = 2
        Me.btnSelectAll.Text = "&Select All"
        '
        'clbColumns
        '
        Me.clbColumns.CheckOnClick = True
        Me.clbColumns.Location = New System.Drawing.Point(17, 42)
        Me.clbColumns.Name = "clbColumns"
        Me.clbColumns.Size = New System.Drawing.Size(180, 139)
        Me.clbColumns.TabIndex = 3
        Me.clbColumns.ThreeDCheckBoxes = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 14)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Available"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbSelected
        '
        Me.lbSelected.Location = New System.Drawing.Point(217, 42)
        Me.lbSelected.Name = "lbSelected"
        Me.lbSelected.Size = New System.Drawing.Size(180, 134)
        Me.lbSelected.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(217, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 14)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Selected"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(383, 14)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Select the Columns to Export"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'clbAgg
        '
        Me.clbAgg.CheckOnClick = True
        Me.clbAgg.Location = New System.Drawing.Point(220, 284)
        Me.clbAgg.Name = "clbAgg"
        Me.clbAgg.Size = New System.Drawing.Size(173, 34)
        Me.clbAgg.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(220, 263)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(173, 14)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Aggregate Columns"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 263)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(173, 14)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Aggregate Grouping Columns"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'clbAggGrp
        '
        Me.clbAggGrp.CheckOnClick = True
        Me.clbAggGrp.Location = New System.Drawing.Point(20, 284)
        Me.clbAggGrp.Name = "clbAggGrp"
        Me.clbAggGrp.Size = New System.Drawing.Size(173, 109)
        Me.clbAggGrp.TabIndex = 13
        '
        'grpOkCancel
        '
        Me.grpOkCancel.Controls.Add(Me.btnHelp)
        Me.grpOkCancel.Controls.Add(Me.btnCancel)
        Me.grpOkCancel.Controls.Add(Me.btnOK)
        Me.grpOkCancel.Location = New System.Drawing.Point(59, 430)
        Me.grpOkCancel.Name = "grpOkCancel"
        Me.grpOkCancel.Size = New System.Drawing.Size(294, 42)
        Me.grpOkCancel.TabIndex = 15
        Me.grpOkCancel.TabStop = False
        '
        'btnHelp
        '
        Me.btnHelp.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnHelp.Location = New System.Drawing.Point(189, 15)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(63, 20)
        Me.btnHelp.TabIndex = 4
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(116, 15)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(62, 20)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(42, 15)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(63, 20)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "&OK"
        '
        'chkJustNum
        '
        Me.chkJustNum.Checked = True
        Me.chkJustNum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkJustNum.Location = New System.Drawing.Point(220, 381)
        Me.chkJustNum.Name = "chkJustNum"
        Me.chkJustNum.Size = New System.Drawing.Size(127, 14)
        Me.chkJustNum.TabIndex = 16
        Me.chkJustNum.Text = "Just Numeric Fields"
        '
        'nudDecPlc
        '
        Me.nudDecPlc.Location = New System.Drawing.Point(220, 401)
        Me.nudDecPlc.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDecPlc.Name = "nudDecPlc"
        Me.nudDecPlc.Size = New System.Drawing.Size(27, 20)
        Me.nudDecPlc.TabIndex = 17
        Me.nudDecPlc.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblDecPlc
        '
        Me.lblDecPlc.Location = New System.Drawing.Point(253, 402)
        Me.lblDecPlc.Name = "lblDecPlc"
        Me.lblDecPlc.Size = New System.Drawing.Size(114, 14)
        Me.lblDecPlc.TabIndex = 18
        Me.lblDecPlc.Text = "Decimal Places"
        '
        'chkTotalsOnly
        '
        Me.chkTotalsOnly.Location = New System.Drawing.Point(220, 361)
        Me.chkTotalsOnly.Name = "chkTotalsOnly"
        Me.chkTotalsOnly.Size = New System.Drawing.Size(127, 13)
        Me.chkTotalsOnly.TabIndex = 19
        Me.chkTotalsOnly.Text = "Output Totals Only"
        '
        'ExcelExport
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(493, 556)
        Me.Controls.Add(Me.chkTotalsOnly)
        Me.Controls.Add(Me.lblDecPlc)
        Me.Controls.Add(Me.nudDecPlc)
        Me.Controls.Add(Me.chkJustNum)
        Me.Controls.Add(Me.grpOkCancel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.clbAggGrp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.clbAgg)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbSelected)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.clbColumns)
        Me.Controls.Add(Me.grpBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HP.SetHelpKeyword(Me, "Excel Export")
        Me.HP.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HP.SetHelpString(Me, "Excel Export")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExcelExport"
        Me.HP.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Excel Export Specifications"
        Me.grpBtn.ResumeLayout(False)
        Me.grpOkCancel.ResumeLayout(False)
        CType(Me.nudDecPlc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
