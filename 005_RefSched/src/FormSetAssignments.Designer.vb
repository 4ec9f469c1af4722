<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class formSetAssignments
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formSetAssignments))
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnSetAssignments = New System.Windows.Forms.Button()
        Me.cmbRef = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbAssignments = New System.Windows.Forms.GroupBox()
        Me.gbAssignmentValues = New System.Windows.Forms.GroupBox()
        Me.dtpPaidOnorBefore = New System.Windows.Forms.DateTimePicker()
        Me.btnRefGamesPaidOnorBefore = New System.Windows.Forms.Button()
        Me.btnPaidNotPaidTotals = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.gbAutoAssign = New System.Windows.Forms.GroupBox()
        Me.lblNoAsss = New System.Windows.Forms.Label()
        Me.lblNoRefs = New System.Windows.Forms.Label()
        Me.chkAllAsss = New System.Windows.Forms.CheckBox()
        Me.btnAsssToAutoAssign = New System.Windows.Forms.Button()
        Me.chkAllRefs = New System.Windows.Forms.CheckBox()
        Me.btnRefsToUse = New System.Windows.Forms.Button()
        Me.btnAutoAssign = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbResults = New System.Windows.Forms.GroupBox()
        Me.lblResults = New System.Windows.Forms.Label()
        Me.gbExcelReports = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkNot = New System.Windows.Forms.CheckBox()
        Me.ddlSetFunctionType = New System.Windows.Forms.ComboBox()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gbAssignments.SuspendLayout()
        Me.gbAssignmentValues.SuspendLayout()
        Me.gbAutoAssign.SuspendLayout()
        Me.gbResults.SuspendLayout()
        Me.gbExcelReports.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(268, 522)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(188, 522)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(108, 522)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "&OK"
        '
        'btnSetAssignments
        '
        Me.btnSetAssignments.Location = New System.Drawing.Point(74, 78)
        Me.btnSetAssignments.Name = "btnSetAssignments"
        Me.btnSetAssignments.Size = New System.Drawing.Size(277, 23)
        Me.btnSetAssignments.TabIndex = 3
        Me.btnSetAssignments.Text = "Set Selected Assignments to 'Selected Ref'"
        Me.ToolTip1.SetToolTip(Me.btnSetAssignments, "Select Assignment to Set to Selected Ref")
        Me.btnSetAssignments.UseVisualStyleBackColor = True
        '
        'cmbRef
        '
        Me.cmbRef.FormattingEnabled = True
        Me.cmbRef.Location = New System.Drawing.Point(150, 51)
        Me.cmbRef.Name = "cmbRef"
        Me.cmbRef.Size = New System.Drawing.Size(201, 21)
        Me.cmbRef.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(76, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Selected Ref:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(76, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(267, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Assign/Change Selected Assignments to Selected Ref."
        '
        'gbAssignments
        '
        Me.gbAssignments.Controls.Add(Me.Label1)
        Me.gbAssignments.Controls.Add(Me.Label2)
        Me.gbAssignments.Controls.Add(Me.btnSetAssignments)
        Me.gbAssignments.Controls.Add(Me.cmbRef)
        Me.gbAssignments.Location = New System.Drawing.Point(13, 131)
        Me.gbAssignments.Name = "gbAssignments"
        Me.gbAssignments.Size = New System.Drawing.Size(425, 131)
        Me.gbAssignments.TabIndex = 1
        Me.gbAssignments.TabStop = False
        Me.gbAssignments.Text = "Set/Change Assignments"
        '
        'gbAssignmentValues
        '
        Me.gbAssignmentValues.Controls.Add(Me.Label4)
        Me.gbAssignmentValues.Controls.Add(Me.btnSelect)
        Me.gbAssignmentValues.Controls.Add(Me.ddlSetFunctionType)
        Me.gbAssignmentValues.Controls.Add(Me.chkNot)
        Me.gbAssignmentValues.Controls.Add(Me.Label3)
        Me.gbAssignmentValues.Controls.Add(Me.dtpPaidOnorBefore)
        Me.gbAssignmentValues.Controls.Add(Me.btnRefGamesPaidOnorBefore)
        Me.gbAssignmentValues.Location = New System.Drawing.Point(13, 268)
        Me.gbAssignmentValues.Name = "gbAssignmentValues"
        Me.gbAssignmentValues.Size = New System.Drawing.Size(425, 105)
        Me.gbAssignmentValues.TabIndex = 2
        Me.gbAssignmentValues.TabStop = False
        Me.gbAssignmentValues.Text = "Set Assignment Flags"
        '
        'dtpPaidOnorBefore
        '
        Me.dtpPaidOnorBefore.CustomFormat = "MM/dd/yy"
        Me.dtpPaidOnorBefore.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPaidOnorBefore.Location = New System.Drawing.Point(294, 67)
        Me.dtpPaidOnorBefore.Name = "dtpPaidOnorBefore"
        Me.dtpPaidOnorBefore.Size = New System.Drawing.Size(120, 20)
        Me.dtpPaidOnorBefore.TabIndex = 7
        '
        'btnRefGamesPaidOnorBefore
        '
        Me.btnRefGamesPaidOnorBefore.Location = New System.Drawing.Point(11, 64)
        Me.btnRefGamesPaidOnorBefore.Name = "btnRefGamesPaidOnorBefore"
        Me.btnRefGamesPaidOnorBefore.Size = New System.Drawing.Size(277, 23)
        Me.btnRefGamesPaidOnorBefore.TabIndex = 6
        Me.btnRefGamesPaidOnorBefore.Text = "Set All Assignments as Paid On or Before:"
        Me.ToolTip1.SetToolTip(Me.btnRefGamesPaidOnorBefore, "Set All Assignments On or Before Date as Paid")
        Me.btnRefGamesPaidOnorBefore.UseVisualStyleBackColor = True
        '
        'btnPaidNotPaidTotals
        '
        Me.btnPaidNotPaidTotals.Location = New System.Drawing.Point(74, 17)
        Me.btnPaidNotPaidTotals.Name = "btnPaidNotPaidTotals"
        Me.btnPaidNotPaidTotals.Size = New System.Drawing.Size(277, 23)
        Me.btnPaidNotPaidTotals.TabIndex = 10
        Me.btnPaidNotPaidTotals.Text = "Export Assignments Paid Report"
        Me.ToolTip1.SetToolTip(Me.btnPaidNotPaidTotals, "Export Assignments Paid/Not Paid to Excel")
        Me.btnPaidNotPaidTotals.UseVisualStyleBackColor = True
        '
        'gbAutoAssign
        '
        Me.gbAutoAssign.Controls.Add(Me.lblNoAsss)
        Me.gbAutoAssign.Controls.Add(Me.lblNoRefs)
        Me.gbAutoAssign.Controls.Add(Me.chkAllAsss)
        Me.gbAutoAssign.Controls.Add(Me.btnAsssToAutoAssign)
        Me.gbAutoAssign.Controls.Add(Me.chkAllRefs)
        Me.gbAutoAssign.Controls.Add(Me.btnRefsToUse)
        Me.gbAutoAssign.Controls.Add(Me.btnAutoAssign)
        Me.gbAutoAssign.Location = New System.Drawing.Point(13, 7)
        Me.gbAutoAssign.Name = "gbAutoAssign"
        Me.gbAutoAssign.Size = New System.Drawing.Size(424, 118)
        Me.gbAutoAssign.TabIndex = 0
        Me.gbAutoAssign.TabStop = False
        Me.gbAutoAssign.Text = "Auto Assign"
        '
        'lblNoAsss
        '
        Me.lblNoAsss.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblNoAsss.AutoSize = True
        Me.lblNoAsss.Location = New System.Drawing.Point(13, 54)
        Me.lblNoAsss.Name = "lblNoAsss"
        Me.lblNoAsss.Size = New System.Drawing.Size(63, 13)
        Me.lblNoAsss.TabIndex = 6
        Me.lblNoAsss.Text = "All Selected"
        '
        'lblNoRefs
        '
        Me.lblNoRefs.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblNoRefs.AutoSize = True
        Me.lblNoRefs.Location = New System.Drawing.Point(13, 24)
        Me.lblNoRefs.Name = "lblNoRefs"
        Me.lblNoRefs.Size = New System.Drawing.Size(63, 13)
        Me.lblNoRefs.TabIndex = 5
        Me.lblNoRefs.Text = "All Selected"
        '
        'chkAllAsss
        '
        Me.chkAllAsss.AutoSize = True
        Me.chkAllAsss.Checked = True
        Me.chkAllAsss.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllAsss.Location = New System.Drawing.Point(221, 53)
        Me.chkAllAsss.Name = "chkAllAsss"
        Me.chkAllAsss.Size = New System.Drawing.Size(132, 17)
        Me.chkAllAsss.TabIndex = 4
        Me.chkAllAsss.Text = "Select All Assignments"
        Me.chkAllAsss.UseVisualStyleBackColor = True
        '
        'btnAsssToAutoAssign
        '
        Me.btnAsssToAutoAssign.Enabled = False
        Me.btnAsssToAutoAssign.Location = New System.Drawing.Point(95, 49)
        Me.btnAsssToAutoAssign.Name = "btnAsssToAutoAssign"
        Me.btnAsssToAutoAssign.Size = New System.Drawing.Size(120, 23)
        Me.btnAsssToAutoAssign.TabIndex = 3
        Me.btnAsssToAutoAssign.Text = "Select Assignments"
        Me.ToolTip1.SetToolTip(Me.btnAsssToAutoAssign, "Fill Selected Assignments with Selected Refs without Date conflicts")
        Me.btnAsssToAutoAssign.UseVisualStyleBackColor = True
        '
        'chkAllRefs
        '
        Me.chkAllRefs.AutoSize = True
        Me.chkAllRefs.Checked = True
        Me.chkAllRefs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllRefs.Location = New System.Drawing.Point(221, 23)
        Me.chkAllRefs.Name = "chkAllRefs"
        Me.chkAllRefs.Size = New System.Drawing.Size(95, 17)
        Me.chkAllRefs.TabIndex = 2
        Me.chkAllRefs.Text = "Select All Refs"
        Me.chkAllRefs.UseVisualStyleBackColor = True
        '
        'btnRefsToUse
        '
        Me.btnRefsToUse.Enabled = False
        Me.btnRefsToUse.Location = New System.Drawing.Point(95, 19)
        Me.btnRefsToUse.Name = "btnRefsToUse"
        Me.btnRefsToUse.Size = New System.Drawing.Size(120, 23)
        Me.btnRefsToUse.TabIndex = 1
        Me.btnRefsToUse.Text = "Select Refs"
        Me.ToolTip1.SetToolTip(Me.btnRefsToUse, "Fill Selected UnAssigned Assignments with Refs without Date conflicts")
        Me.btnRefsToUse.UseVisualStyleBackColor = True
        '
        'btnAutoAssign
        '
        Me.btnAutoAssign.Location = New System.Drawing.Point(95, 78)
        Me.btnAutoAssign.Name = "btnAutoAssign"
        Me.btnAutoAssign.Size = New System.Drawing.Size(277, 23)
        Me.btnAutoAssign.TabIndex = 0
        Me.btnAutoAssign.Text = "Auto Assign Specified Unassigned Assignments"
        Me.ToolTip1.SetToolTip(Me.btnAutoAssign, "Fill Selected Assignments with Selected Refs without Date conflicts")
        Me.btnAutoAssign.UseVisualStyleBackColor = True
        '
        'gbResults
        '
        Me.gbResults.Controls.Add(Me.lblResults)
        Me.gbResults.Location = New System.Drawing.Point(13, 438)
        Me.gbResults.Name = "gbResults"
        Me.gbResults.Size = New System.Drawing.Size(425, 70)
        Me.gbResults.TabIndex = 6
        Me.gbResults.TabStop = False
        Me.gbResults.Text = "Results"
        '
        'lblResults
        '
        Me.lblResults.Location = New System.Drawing.Point(37, 18)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(348, 37)
        Me.lblResults.TabIndex = 6
        Me.lblResults.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbExcelReports
        '
        Me.gbExcelReports.Controls.Add(Me.btnPaidNotPaidTotals)
        Me.gbExcelReports.Location = New System.Drawing.Point(13, 382)
        Me.gbExcelReports.Name = "gbExcelReports"
        Me.gbExcelReports.Size = New System.Drawing.Size(425, 50)
        Me.gbExcelReports.TabIndex = 7
        Me.gbExcelReports.TabStop = False
        Me.gbExcelReports.Text = "Excel Reports"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(153, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Set Selected Assignments as: ("
        '
        'chkNot
        '
        Me.chkNot.AutoSize = True
        Me.chkNot.Location = New System.Drawing.Point(182, 27)
        Me.chkNot.Name = "chkNot"
        Me.chkNot.Size = New System.Drawing.Size(43, 17)
        Me.chkNot.TabIndex = 11
        Me.chkNot.Text = "Not"
        Me.chkNot.UseVisualStyleBackColor = True
        '
        'ddlSetFunctionType
        '
        Me.ddlSetFunctionType.FormattingEnabled = True
        Me.ddlSetFunctionType.Items.AddRange(New Object() {"Notified", "Confirmed", "Reminded", "Paid"})
        Me.ddlSetFunctionType.Location = New System.Drawing.Point(251, 25)
        Me.ddlSetFunctionType.Name = "ddlSetFunctionType"
        Me.ddlSetFunctionType.Size = New System.Drawing.Size(82, 21)
        Me.ddlSetFunctionType.TabIndex = 13
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(339, 24)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(63, 23)
        Me.btnSelect.TabIndex = 14
        Me.btnSelect.Text = "Select"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(230, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = ")"
        '
        'formSetAssignments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 561)
        Me.Controls.Add(Me.gbExcelReports)
        Me.Controls.Add(Me.gbResults)
        Me.Controls.Add(Me.gbAutoAssign)
        Me.Controls.Add(Me.gbAssignmentValues)
        Me.Controls.Add(Me.gbAssignments)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formSetAssignments"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set/Change Ref Assignments"
        Me.gbAssignments.ResumeLayout(False)
        Me.gbAssignments.PerformLayout()
        Me.gbAssignmentValues.ResumeLayout(False)
        Me.gbAssignmentValues.PerformLayout()
        Me.gbAutoAssign.ResumeLayout(False)
        Me.gbAutoAssign.PerformLayout()
        Me.gbResults.ResumeLayout(False)
        Me.gbExcelReports.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHelp As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents btnSetAssignments As Button
    Friend WithEvents cmbRef As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents gbAssignments As GroupBox
    Friend WithEvents gbAssignmentValues As GroupBox
    Friend WithEvents HP As HelpProvider
    Friend WithEvents dtpPaidOnorBefore As DateTimePicker
    Friend WithEvents btnRefGamesPaidOnorBefore As Button
    Friend WithEvents gbAutoAssign As GroupBox
    Friend WithEvents btnAutoAssign As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents gbResults As GroupBox
    Friend WithEvents lblResults As Label
    Friend WithEvents chkAllAsss As CheckBox
    Friend WithEvents btnAsssToAutoAssign As Button
    Friend WithEvents chkAllRefs As CheckBox
    Friend WithEvents btnRefsToUse As Button
    Friend WithEvents lblNoAsss As Label
    Friend WithEvents lblNoRefs As Label
    Friend WithEvents btnPaidNotPaidTotals As Button
    Friend WithEvents gbExcelReports As GroupBox
    Friend WithEvents btnSelect As Button
    Friend WithEvents ddlSetFunctionType As ComboBox
    Friend WithEvents chkNot As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
End Class
