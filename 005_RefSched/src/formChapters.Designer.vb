<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formChapters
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formChapters))
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnStatus = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblChapterID = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ddlChapters = New System.Windows.Forms.ComboBox()
        Me.txtChapterCode = New System.Windows.Forms.TextBox()
        Me.lblCurrentChapter = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(161, 182)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(75, 23)
        Me.btnSelect.TabIndex = 25
        Me.btnSelect.Text = "&Select"
        Me.ToolTip1.SetToolTip(Me.btnSelect, "Select Displayed Chapter as Current Chapter")
        Me.btnSelect.Visible = False
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(407, 183)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 22)
        Me.btnHelp.TabIndex = 46
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Show Help")
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(303, 182)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 44
        Me.btnOk.Text = "&Close"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnClear)
        Me.GroupBox1.Controls.Add(Me.btnStatus)
        Me.GroupBox1.Controls.Add(Me.btnAdd)
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Controls.Add(Me.btnDelete)
        Me.GroupBox1.Controls.Add(Me.lblChapterID)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.ddlChapters)
        Me.GroupBox1.Controls.Add(Me.txtChapterCode)
        Me.GroupBox1.Controls.Add(Me.lblCurrentChapter)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(500, 161)
        Me.GroupBox1.TabIndex = 48
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Chapters"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(410, 105)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 58
        Me.btnClear.Text = "&Clear"
        Me.ToolTip1.SetToolTip(Me.btnClear, "Clear Displayed Chapter")
        '
        'btnStatus
        '
        Me.btnStatus.Location = New System.Drawing.Point(16, 105)
        Me.btnStatus.Name = "btnStatus"
        Me.btnStatus.Size = New System.Drawing.Size(75, 23)
        Me.btnStatus.TabIndex = 57
        Me.btnStatus.Text = "&Status"
        Me.ToolTip1.SetToolTip(Me.btnStatus, "Show Contents Summary of Current Chapter")
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(115, 105)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 56
        Me.btnAdd.Text = "&Add"
        Me.ToolTip1.SetToolTip(Me.btnAdd, "Add a New Chapter")
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(214, 105)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 55
        Me.btnSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Save the changed Chapter Code for Displayed Chapter")
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(313, 105)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 54
        Me.btnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Delete Displayed Chapter")
        '
        'lblChapterID
        '
        Me.lblChapterID.AutoSize = True
        Me.lblChapterID.BackColor = System.Drawing.Color.White
        Me.lblChapterID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblChapterID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChapterID.Location = New System.Drawing.Point(448, 60)
        Me.lblChapterID.Name = "lblChapterID"
        Me.lblChapterID.Size = New System.Drawing.Size(15, 15)
        Me.lblChapterID.TabIndex = 53
        Me.lblChapterID.Text = "0"
        Me.lblChapterID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblChapterID, "Chapter ID Number")
        Me.lblChapterID.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(346, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 23)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Chapter_ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(2, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(147, 23)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Chapter_Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ddlChapters
        '
        Me.ddlChapters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlChapters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlChapters.FormattingEnabled = True
        Me.ddlChapters.Location = New System.Drawing.Point(155, 27)
        Me.ddlChapters.Name = "ddlChapters"
        Me.ddlChapters.Size = New System.Drawing.Size(256, 21)
        Me.ddlChapters.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.ddlChapters, "Existing Chapters")
        '
        'txtChapterCode
        '
        Me.txtChapterCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChapterCode.Location = New System.Drawing.Point(155, 57)
        Me.txtChapterCode.MaxLength = 12
        Me.txtChapterCode.Name = "txtChapterCode"
        Me.txtChapterCode.Size = New System.Drawing.Size(170, 20)
        Me.txtChapterCode.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.txtChapterCode, "Existing or New Chapter Code")
        '
        'lblCurrentChapter
        '
        Me.lblCurrentChapter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentChapter.Location = New System.Drawing.Point(11, 25)
        Me.lblCurrentChapter.Name = "lblCurrentChapter"
        Me.lblCurrentChapter.Size = New System.Drawing.Size(138, 23)
        Me.lblCurrentChapter.TabIndex = 50
        Me.lblCurrentChapter.Text = "Current Chapter:"
        Me.lblCurrentChapter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'formChapters
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(539, 217)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HP.SetHelpKeyword(Me, "Preferences")
        Me.HP.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HP.SetHelpString(Me, "Preferences")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formChapters"
        Me.HP.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Management of Chapters"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnOk As Button
    Friend WithEvents btnHelp As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnClear As Button
    Friend WithEvents btnStatus As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents btnDelete As Button
    Friend WithEvents lblChapterID As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents ddlChapters As ComboBox
    Friend WithEvents txtChapterCode As TextBox
    Friend WithEvents lblCurrentChapter As Label
End Class
