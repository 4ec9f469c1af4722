<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExcelExport2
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
        Me.clbColumns = New System.Windows.Forms.CheckedListBox()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnUnSelectAll = New System.Windows.Forms.Button()
        Me.grpTextOutput = New System.Windows.Forms.GroupBox()
        Me.rbFixed = New System.Windows.Forms.RadioButton()
        Me.rbComma = New System.Windows.Forms.RadioButton()
        Me.rbTab = New System.Windows.Forms.RadioButton()
        Me.rbHtml = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.grpTextOutput.SuspendLayout()
        Me.SuspendLayout()
        '
        'clbColumns
        '
        Me.clbColumns.CheckOnClick = True
        Me.clbColumns.Location = New System.Drawing.Point(12, 12)
        Me.clbColumns.Name = "clbColumns"
        Me.clbColumns.Size = New System.Drawing.Size(220, 304)
        Me.clbColumns.TabIndex = 0
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(245, 12)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(110, 23)
        Me.btnSelectAll.TabIndex = 1
        Me.btnSelectAll.Text = "Select &All"
        '
        'btnUnSelectAll
        '
        Me.btnUnSelectAll.Location = New System.Drawing.Point(245, 41)
        Me.btnUnSelectAll.Name = "btnUnSelectAll"
        Me.btnUnSelectAll.Size = New System.Drawing.Size(110, 23)
        Me.btnUnSelectAll.TabIndex = 2
        Me.btnUnSelectAll.Text = "&UnSelect All"
        '
        'grpTextOutput
        '
        Me.grpTextOutput.Controls.Add(Me.rbFixed)
        Me.grpTextOutput.Controls.Add(Me.rbComma)
        Me.grpTextOutput.Controls.Add(Me.rbTab)
        Me.grpTextOutput.Controls.Add(Me.rbHtml)
        Me.grpTextOutput.Location = New System.Drawing.Point(245, 80)
        Me.grpTextOutput.Name = "grpTextOutput"
        Me.grpTextOutput.Size = New System.Drawing.Size(150, 120)
        Me.grpTextOutput.TabIndex = 3
        Me.grpTextOutput.TabStop = False
        Me.grpTextOutput.Text = "Text Output"
        '
        'rbFixed
        '
        Me.rbFixed.Checked = True
        Me.rbFixed.Location = New System.Drawing.Point(10, 20)
        Me.rbFixed.Name = "rbFixed"
        Me.rbFixed.Size = New System.Drawing.Size(135, 20)
        Me.rbFixed.TabIndex = 0
        Me.rbFixed.TabStop = True
        Me.rbFixed.Text = "Fixed Width Columns"
        '
        'rbComma
        '
        Me.rbComma.Location = New System.Drawing.Point(10, 44)
        Me.rbComma.Name = "rbComma"
        Me.rbComma.Size = New System.Drawing.Size(135, 20)
        Me.rbComma.TabIndex = 1
        Me.rbComma.Text = "Comma Delimited"
        '
        'rbTab
        '
        Me.rbTab.Location = New System.Drawing.Point(10, 68)
        Me.rbTab.Name = "rbTab"
        Me.rbTab.Size = New System.Drawing.Size(135, 20)
        Me.rbTab.TabIndex = 2
        Me.rbTab.Text = "Tab Delimited"
        '
        'rbHtml
        '
        Me.rbHtml.Location = New System.Drawing.Point(10, 92)
        Me.rbHtml.Name = "rbHtml"
        Me.rbHtml.Size = New System.Drawing.Size(135, 20)
        Me.rbHtml.TabIndex = 3
        Me.rbHtml.Text = "Html Table"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(80, 330)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "&OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(165, 330)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(250, 330)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 6
        Me.btnHelp.Text = "&Help"
        '
        'ExcelExport2
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(407, 368)
        Me.Controls.Add(Me.clbColumns)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.btnUnSelectAll)
        Me.Controls.Add(Me.grpTextOutput)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExcelExport2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Export Fields"
        Me.grpTextOutput.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents clbColumns As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnUnSelectAll As System.Windows.Forms.Button
    Friend WithEvents grpTextOutput As System.Windows.Forms.GroupBox
    Friend WithEvents rbFixed As System.Windows.Forms.RadioButton
    Friend WithEvents rbComma As System.Windows.Forms.RadioButton
    Friend WithEvents rbTab As System.Windows.Forms.RadioButton
    Friend WithEvents rbHtml As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
End Class
