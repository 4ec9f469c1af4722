Namespace JALRIVIA
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTitOrderF
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents chkSepNodesContents As System.Windows.Forms.CheckBox
    Public WithEvents chkHierOn As System.Windows.Forms.CheckBox
    Public WithEvents chkIncAtName As System.Windows.Forms.CheckBox
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents lbSelDsp As System.Windows.Forms.ListBox
    Public WithEvents lbSelOrd As System.Windows.Forms.ListBox
    Public WithEvents frmHier As System.Windows.Forms.GroupBox
    Public WithEvents frmDsp As System.Windows.Forms.GroupBox
    Public WithEvents lblSelDsp As System.Windows.Forms.Label
    Public WithEvents lblAvlDsp As System.Windows.Forms.Label
    Public WithEvents frmOrder As System.Windows.Forms.GroupBox
    Public WithEvents lblSelOrd As System.Windows.Forms.Label
    Public WithEvents lblAvlOrd As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpBtn As System.Windows.Forms.GroupBox
    Friend WithEvents lbAvlOrd As System.Windows.Forms.CheckedListBox
    Friend WithEvents lbAvlDsp As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents chklv As System.Windows.Forms.CheckBox
    Friend WithEvents btnDspUnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnDspSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnOrdUnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnOrdSelectAll As System.Windows.Forms.Button
    Friend WithEvents HP As HelpProvider

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTitOrderF))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkSepNodesContents = New System.Windows.Forms.CheckBox()
        Me.chkHierOn = New System.Windows.Forms.CheckBox()
        Me.chkIncAtName = New System.Windows.Forms.CheckBox()
        Me.lbSelDsp = New System.Windows.Forms.ListBox()
        Me.lbSelOrd = New System.Windows.Forms.ListBox()
        Me.chklv = New System.Windows.Forms.CheckBox()
        Me.frmHier = New System.Windows.Forms.GroupBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.frmDsp = New System.Windows.Forms.GroupBox()
        Me.lbAvlDsp = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnDspUnSelectAll = New System.Windows.Forms.Button()
        Me.btnDspSelectAll = New System.Windows.Forms.Button()
        Me.lblSelDsp = New System.Windows.Forms.Label()
        Me.lblAvlDsp = New System.Windows.Forms.Label()
        Me.frmOrder = New System.Windows.Forms.GroupBox()
        Me.lbAvlOrd = New System.Windows.Forms.CheckedListBox()
        Me.grpBtn = New System.Windows.Forms.GroupBox()
        Me.btnOrdUnSelectAll = New System.Windows.Forms.Button()
        Me.btnOrdSelectAll = New System.Windows.Forms.Button()
        Me.lblSelOrd = New System.Windows.Forms.Label()
        Me.lblAvlOrd = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.frmHier.SuspendLayout()
        Me.frmDsp.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.frmOrder.SuspendLayout()
        Me.grpBtn.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkSepNodesContents
        '
        Me.chkSepNodesContents.BackColor = System.Drawing.SystemColors.Control
        Me.chkSepNodesContents.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSepNodesContents.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSepNodesContents.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSepNodesContents.Location = New System.Drawing.Point(10, 52)
        Me.chkSepNodesContents.Name = "chkSepNodesContents"
        Me.chkSepNodesContents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSepNodesContents.Size = New System.Drawing.Size(169, 15)
        Me.chkSepNodesContents.TabIndex = 18
        Me.chkSepNodesContents.Text = "Separate Nodes and Contents"
        Me.ToolTip1.SetToolTip(Me.chkSepNodesContents, "Split Available Selections into Nodes and Contents")
        Me.chkSepNodesContents.UseVisualStyleBackColor = False
        '
        'chkHierOn
        '
        Me.chkHierOn.BackColor = System.Drawing.SystemColors.Control
        Me.chkHierOn.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHierOn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHierOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHierOn.Location = New System.Drawing.Point(10, 20)
        Me.chkHierOn.Name = "chkHierOn"
        Me.chkHierOn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHierOn.Size = New System.Drawing.Size(47, 15)
        Me.chkHierOn.TabIndex = 17
        Me.chkHierOn.Text = "On"
        Me.ToolTip1.SetToolTip(Me.chkHierOn, "Display Hierarchy or Flat list")
        Me.chkHierOn.UseVisualStyleBackColor = False
        '
        'chkIncAtName
        '
        Me.chkIncAtName.BackColor = System.Drawing.SystemColors.Control
        Me.chkIncAtName.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncAtName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncAtName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncAtName.Location = New System.Drawing.Point(10, 36)
        Me.chkIncAtName.Name = "chkIncAtName"
        Me.chkIncAtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncAtName.Size = New System.Drawing.Size(170, 15)
        Me.chkIncAtName.TabIndex = 16
        Me.chkIncAtName.Text = "Include Attribute Name"
        Me.ToolTip1.SetToolTip(Me.chkIncAtName, "Include Attribute Type and Attribute Value")
        Me.chkIncAtName.UseVisualStyleBackColor = False
        '
        'lbSelDsp
        '
        Me.lbSelDsp.BackColor = System.Drawing.SystemColors.Window
        Me.lbSelDsp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbSelDsp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSelDsp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbSelDsp.ItemHeight = 14
        Me.lbSelDsp.Location = New System.Drawing.Point(207, 35)
        Me.lbSelDsp.Name = "lbSelDsp"
        Me.lbSelDsp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbSelDsp.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbSelDsp.Size = New System.Drawing.Size(180, 270)
        Me.lbSelDsp.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.lbSelDsp, "Selected Display Attributes")
        '
        'lbSelOrd
        '
        Me.lbSelOrd.BackColor = System.Drawing.SystemColors.Window
        Me.lbSelOrd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbSelOrd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSelOrd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbSelOrd.ItemHeight = 14
        Me.lbSelOrd.Location = New System.Drawing.Point(207, 35)
        Me.lbSelOrd.Name = "lbSelOrd"
        Me.lbSelOrd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbSelOrd.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbSelOrd.Size = New System.Drawing.Size(180, 270)
        Me.lbSelOrd.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.lbSelOrd, "Selected Sort/Hierarchy Attributes")
        '
        'chklv
        '
        Me.chklv.BackColor = System.Drawing.SystemColors.Control
        Me.chklv.Cursor = System.Windows.Forms.Cursors.Default
        Me.chklv.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chklv.Location = New System.Drawing.Point(10, 20)
        Me.chklv.Name = "chklv"
        Me.chklv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chklv.Size = New System.Drawing.Size(160, 19)
        Me.chklv.TabIndex = 20
        Me.chklv.Text = "Display Fields in Columns"
        Me.ToolTip1.SetToolTip(Me.chklv, "for Available (non-Hierarchy) menu, and Selected menu")
        Me.chklv.UseVisualStyleBackColor = False
        '
        'frmHier
        '
        Me.frmHier.BackColor = System.Drawing.SystemColors.Control
        Me.frmHier.Controls.Add(Me.chkSepNodesContents)
        Me.frmHier.Controls.Add(Me.chkHierOn)
        Me.frmHier.Controls.Add(Me.chkIncAtName)
        Me.frmHier.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmHier.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmHier.Location = New System.Drawing.Point(212, 371)
        Me.frmHier.Name = "frmHier"
        Me.frmHier.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmHier.Size = New System.Drawing.Size(193, 71)
        Me.frmHier.TabIndex = 15
        Me.frmHier.TabStop = False
        Me.frmHier.Text = "Available Menu Hierarchy"
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.Control
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHelp.Location = New System.Drawing.Point(495, 450)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHelp.Size = New System.Drawing.Size(79, 29)
        Me.btnHelp.TabIndex = 8
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        Me.btnHelp.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(373, 450)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(78, 29)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(249, 450)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(80, 29)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frmDsp
        '
        Me.frmDsp.BackColor = System.Drawing.SystemColors.Control
        Me.frmDsp.Controls.Add(Me.lbAvlDsp)
        Me.frmDsp.Controls.Add(Me.GroupBox1)
        Me.frmDsp.Controls.Add(Me.lbSelDsp)
        Me.frmDsp.Controls.Add(Me.lblSelDsp)
        Me.frmDsp.Controls.Add(Me.lblAvlDsp)
        Me.frmDsp.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmDsp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmDsp.Location = New System.Drawing.Point(415, 0)
        Me.frmDsp.Name = "frmDsp"
        Me.frmDsp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmDsp.Size = New System.Drawing.Size(400, 365)
        Me.frmDsp.TabIndex = 4
        Me.frmDsp.TabStop = False
        Me.frmDsp.Text = "Display Attributes"
        '
        'lbAvlDsp
        '
        Me.lbAvlDsp.CheckOnClick = True
        Me.lbAvlDsp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAvlDsp.Location = New System.Drawing.Point(11, 35)
        Me.lbAvlDsp.Name = "lbAvlDsp"
        Me.lbAvlDsp.Size = New System.Drawing.Size(181, 274)
        Me.lbAvlDsp.TabIndex = 20
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnDspUnSelectAll)
        Me.GroupBox1.Controls.Add(Me.btnDspSelectAll)
        Me.GroupBox1.Location = New System.Drawing.Point(97, 318)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(206, 39)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        '
        'btnDspUnSelectAll
        '
        Me.btnDspUnSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDspUnSelectAll.Location = New System.Drawing.Point(109, 13)
        Me.btnDspUnSelectAll.Name = "btnDspUnSelectAll"
        Me.btnDspUnSelectAll.Size = New System.Drawing.Size(81, 19)
        Me.btnDspUnSelectAll.TabIndex = 3
        Me.btnDspUnSelectAll.Text = "&UnSelect All"
        '
        'btnDspSelectAll
        '
        Me.btnDspSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDspSelectAll.Location = New System.Drawing.Point(17, 13)
        Me.btnDspSelectAll.Name = "btnDspSelectAll"
        Me.btnDspSelectAll.Size = New System.Drawing.Size(80, 19)
        Me.btnDspSelectAll.TabIndex = 2
        Me.btnDspSelectAll.Text = "&Select All"
        '
        'lblSelDsp
        '
        Me.lblSelDsp.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelDsp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSelDsp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelDsp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelDsp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelDsp.Location = New System.Drawing.Point(207, 20)
        Me.lblSelDsp.Name = "lblSelDsp"
        Me.lblSelDsp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelDsp.Size = New System.Drawing.Size(180, 15)
        Me.lblSelDsp.TabIndex = 14
        Me.lblSelDsp.Text = "Selected Attributes"
        Me.lblSelDsp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAvlDsp
        '
        Me.lblAvlDsp.BackColor = System.Drawing.SystemColors.Control
        Me.lblAvlDsp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAvlDsp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAvlDsp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvlDsp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAvlDsp.Location = New System.Drawing.Point(11, 20)
        Me.lblAvlDsp.Name = "lblAvlDsp"
        Me.lblAvlDsp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAvlDsp.Size = New System.Drawing.Size(181, 15)
        Me.lblAvlDsp.TabIndex = 12
        Me.lblAvlDsp.Text = "Available Attributes"
        Me.lblAvlDsp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmOrder
        '
        Me.frmOrder.BackColor = System.Drawing.SystemColors.Control
        Me.frmOrder.Controls.Add(Me.lbAvlOrd)
        Me.frmOrder.Controls.Add(Me.grpBtn)
        Me.frmOrder.Controls.Add(Me.lbSelOrd)
        Me.frmOrder.Controls.Add(Me.lblSelOrd)
        Me.frmOrder.Controls.Add(Me.lblAvlOrd)
        Me.frmOrder.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmOrder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmOrder.Location = New System.Drawing.Point(9, 0)
        Me.frmOrder.Name = "frmOrder"
        Me.frmOrder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmOrder.Size = New System.Drawing.Size(400, 365)
        Me.frmOrder.TabIndex = 1
        Me.frmOrder.TabStop = False
        Me.frmOrder.Text = "Sort Order Attributes"
        '
        'lbAvlOrd
        '
        Me.lbAvlOrd.CheckOnClick = True
        Me.lbAvlOrd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAvlOrd.Location = New System.Drawing.Point(11, 35)
        Me.lbAvlOrd.Name = "lbAvlOrd"
        Me.lbAvlOrd.Size = New System.Drawing.Size(181, 274)
        Me.lbAvlOrd.TabIndex = 15
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnOrdUnSelectAll)
        Me.grpBtn.Controls.Add(Me.btnOrdSelectAll)
        Me.grpBtn.Location = New System.Drawing.Point(97, 318)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(206, 39)
        Me.grpBtn.TabIndex = 14
        Me.grpBtn.TabStop = False
        '
        'btnOrdUnSelectAll
        '
        Me.btnOrdUnSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrdUnSelectAll.Location = New System.Drawing.Point(109, 13)
        Me.btnOrdUnSelectAll.Name = "btnOrdUnSelectAll"
        Me.btnOrdUnSelectAll.Size = New System.Drawing.Size(81, 19)
        Me.btnOrdUnSelectAll.TabIndex = 3
        Me.btnOrdUnSelectAll.Text = "&UnSelect All"
        '
        'btnOrdSelectAll
        '
        Me.btnOrdSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrdSelectAll.Location = New System.Drawing.Point(17, 13)
        Me.btnOrdSelectAll.Name = "btnOrdSelectAll"
        Me.btnOrdSelectAll.Size = New System.Drawing.Size(80, 19)
        Me.btnOrdSelectAll.TabIndex = 2
        Me.btnOrdSelectAll.Text = "&Select All"
        '
        'lblSelOrd
        '
        Me.lblSelOrd.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelOrd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSelOrd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelOrd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelOrd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelOrd.Location = New System.Drawing.Point(207, 20)
        Me.lblSelOrd.Name = "lblSelOrd"
        Me.lblSelOrd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelOrd.Size = New System.Drawing.Size(180, 15)
        Me.lblSelOrd.TabIndex = 13
        Me.lblSelOrd.Text = "Selected Attributes"
        Me.lblSelOrd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAvlOrd
        '
        Me.lblAvlOrd.BackColor = System.Drawing.SystemColors.Control
        Me.lblAvlOrd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAvlOrd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAvlOrd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvlOrd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAvlOrd.Location = New System.Drawing.Point(11, 20)
        Me.lblAvlOrd.Name = "lblAvlOrd"
        Me.lblAvlOrd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAvlOrd.Size = New System.Drawing.Size(181, 15)
        Me.lblAvlOrd.TabIndex = 11
        Me.lblAvlOrd.Text = "Available Attributes"
        Me.lblAvlOrd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.chklv)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(419, 371)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(193, 71)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Non-Hierarchy Menus"
        '
        'frmTitOrderF
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(824, 487)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.frmHier)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.frmDsp)
        Me.Controls.Add(Me.frmOrder)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(175, 85)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTitOrderF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selection Menu: Sort Order & Display Attributes"
        Me.frmHier.ResumeLayout(False)
        Me.frmDsp.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.frmOrder.ResumeLayout(False)
        Me.grpBtn.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
