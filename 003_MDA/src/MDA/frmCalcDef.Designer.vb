Namespace MDA
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalcDef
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalcDef))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tAdd = New System.Windows.Forms.TabPage()
        Me.bAddSelect = New System.Windows.Forms.Button()
        Me.lbAddList = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tSubtract = New System.Windows.Forms.TabPage()
        Me.bSubractSubtractSelect = New System.Windows.Forms.Button()
        Me.lbSubtractSubtractList = New System.Windows.Forms.ListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.bSutractAddSelect = New System.Windows.Forms.Button()
        Me.lbSubtractAddList = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tSumSelected = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tSum = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbValue = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbAtr = New System.Windows.Forms.ComboBox()
        Me.tShare = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbMeasure = New System.Windows.Forms.ComboBox()
        Me.lblDim = New System.Windows.Forms.Label()
        Me.cmbDim = New System.Windows.Forms.ComboBox()
        Me.lblBaseElement = New System.Windows.Forms.Label()
        Me.cmbBaseElement = New System.Windows.Forms.ComboBox()
        Me.lblMeasure = New System.Windows.Forms.Label()
        Me.tPercentDifference = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbPDMeasure = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbPDDim = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbPDBaseElement = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tAccum = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbAccumElement = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbAccumDim = New System.Windows.Forms.ComboBox()
        Me.lblAccumElement = New System.Windows.Forms.Label()
        Me.tPercentDiffPreviousPeriod = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbPDPPMeasure = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbPDPPDim = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudPDPPNumPeriodsPrevious = New System.Windows.Forms.NumericUpDown()
        Me.tSumAtributeCombos = New System.Windows.Forms.TabPage()
        Me.lblAtr5 = New System.Windows.Forms.Label()
        Me.lblAtr4 = New System.Windows.Forms.Label()
        Me.lblAtr3 = New System.Windows.Forms.Label()
        Me.lblAtr2 = New System.Windows.Forms.Label()
        Me.lblAtr1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbValue5 = New System.Windows.Forms.ComboBox()
        Me.cmbValue4 = New System.Windows.Forms.ComboBox()
        Me.cmbValue3 = New System.Windows.Forms.ComboBox()
        Me.cmbValue2 = New System.Windows.Forms.ComboBox()
        Me.clbAttributes = New System.Windows.Forms.CheckedListBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbValue1 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tMultiply = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbMultiplyDim = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbMultiplyEleFactor1 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbMultiplyEleFactor2 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtMultiplyConstFactor3 = New System.Windows.Forms.TextBox()
        Me.tDivide = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbDivisionDim = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbDividend = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbDivisor = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtDivisionConstFactor3 = New System.Windows.Forms.TextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.TabControl1.SuspendLayout()
        Me.tAdd.SuspendLayout()
        Me.tSubtract.SuspendLayout()
        Me.tSumSelected.SuspendLayout()
        Me.tSum.SuspendLayout()
        Me.tShare.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tPercentDifference.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tAccum.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tPercentDiffPreviousPeriod.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.nudPDPPNumPeriodsPrevious, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tSumAtributeCombos.SuspendLayout()
        Me.tMultiply.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.tDivide.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tAdd)
        Me.TabControl1.Controls.Add(Me.tSubtract)
        Me.TabControl1.Controls.Add(Me.tSumSelected)
        Me.TabControl1.Controls.Add(Me.tSum)
        Me.TabControl1.Controls.Add(Me.tShare)
        Me.TabControl1.Controls.Add(Me.tPercentDifference)
        Me.TabControl1.Controls.Add(Me.tAccum)
        Me.TabControl1.Controls.Add(Me.tPercentDiffPreviousPeriod)
        Me.TabControl1.Controls.Add(Me.tSumAtributeCombos)
        Me.TabControl1.Controls.Add(Me.tMultiply)
        Me.TabControl1.Controls.Add(Me.tDivide)
        Me.TabControl1.Location = New System.Drawing.Point(10, 12)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(639, 331)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Tag = ""
        '
        'tAdd
        '
        Me.tAdd.Controls.Add(Me.bAddSelect)
        Me.tAdd.Controls.Add(Me.lbAddList)
        Me.tAdd.Controls.Add(Me.Label4)
        Me.tAdd.Location = New System.Drawing.Point(4, 40)
        Me.tAdd.Name = "tAdd"
        Me.tAdd.Size = New System.Drawing.Size(631, 287)
        Me.tAdd.TabIndex = 1
        Me.tAdd.Tag = "1"
        Me.tAdd.Text = "Aggregation"
        Me.tAdd.UseVisualStyleBackColor = True
        '
        'bAddSelect
        '
        Me.bAddSelect.Location = New System.Drawing.Point(6, 258)
        Me.bAddSelect.Name = "bAddSelect"
        Me.bAddSelect.Size = New System.Drawing.Size(124, 23)
        Me.bAddSelect.TabIndex = 2
        Me.bAddSelect.Text = "Select Elements"
        Me.bAddSelect.UseVisualStyleBackColor = True
        '
        'lbAddList
        '
        Me.lbAddList.FormattingEnabled = True
        Me.lbAddList.Location = New System.Drawing.Point(6, 27)
        Me.lbAddList.Name = "lbAddList"
        Me.lbAddList.Size = New System.Drawing.Size(259, 225)
        Me.lbAddList.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Elements to Aggregate"
        '
        'tSubtract
        '
        Me.tSubtract.Controls.Add(Me.bSubractSubtractSelect)
        Me.tSubtract.Controls.Add(Me.lbSubtractSubtractList)
        Me.tSubtract.Controls.Add(Me.Label6)
        Me.tSubtract.Controls.Add(Me.bSutractAddSelect)
        Me.tSubtract.Controls.Add(Me.lbSubtractAddList)
        Me.tSubtract.Controls.Add(Me.Label5)
        Me.tSubtract.Location = New System.Drawing.Point(4, 40)
        Me.tSubtract.Name = "tSubtract"
        Me.tSubtract.Size = New System.Drawing.Size(631, 287)
        Me.tSubtract.TabIndex = 2
        Me.tSubtract.Tag = "2"
        Me.tSubtract.Text = "Subtraction"
        Me.tSubtract.UseVisualStyleBackColor = True
        '
        'bSubractSubtractSelect
        '
        Me.bSubractSubtractSelect.Location = New System.Drawing.Point(278, 258)
        Me.bSubractSubtractSelect.Name = "bSubractSubtractSelect"
        Me.bSubractSubtractSelect.Size = New System.Drawing.Size(124, 23)
        Me.bSubractSubtractSelect.TabIndex = 8
        Me.bSubractSubtractSelect.Text = "Select Elements"
        Me.bSubractSubtractSelect.UseVisualStyleBackColor = True
        '
        'lbSubtractSubtractList
        '
        Me.lbSubtractSubtractList.FormattingEnabled = True
        Me.lbSubtractSubtractList.Location = New System.Drawing.Point(278, 27)
        Me.lbSubtractSubtractList.Name = "lbSubtractSubtractList"
        Me.lbSubtractSubtractList.Size = New System.Drawing.Size(259, 225)
        Me.lbSubtractSubtractList.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(275, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Elements to Subtract"
        '
        'bSutractAddSelect
        '
        Me.bSutractAddSelect.Location = New System.Drawing.Point(6, 258)
        Me.bSutractAddSelect.Name = "bSutractAddSelect"
        Me.bSutractAddSelect.Size = New System.Drawing.Size(124, 23)
        Me.bSutractAddSelect.TabIndex = 5
        Me.bSutractAddSelect.Text = "Select Elements"
        Me.bSutractAddSelect.UseVisualStyleBackColor = True
        '
        'lbSubtractAddList
        '
        Me.lbSubtractAddList.FormattingEnabled = True
        Me.lbSubtractAddList.Location = New System.Drawing.Point(6, 27)
        Me.lbSubtractAddList.Name = "lbSubtractAddList"
        Me.lbSubtractAddList.Size = New System.Drawing.Size(259, 225)
        Me.lbSubtractAddList.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Elements to Add"
        '
        'tSumSelected
        '
        Me.tSumSelected.Controls.Add(Me.Label11)
        Me.tSumSelected.Controls.Add(Me.Label10)
        Me.tSumSelected.Location = New System.Drawing.Point(4, 40)
        Me.tSumSelected.Name = "tSumSelected"
        Me.tSumSelected.Size = New System.Drawing.Size(631, 287)
        Me.tSumSelected.TabIndex = 5
        Me.tSumSelected.Tag = "6"
        Me.tSumSelected.Text = "Sum Selected"
        Me.tSumSelected.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(311, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "(Exclude this Calculation and Calculations defined after this one.)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(443, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Sum All Selected Base Elements, and Calculations Defined before this one, in this dimension."
        '
        'tSum
        '
        Me.tSum.Controls.Add(Me.Label2)
        Me.tSum.Controls.Add(Me.cmbValue)
        Me.tSum.Controls.Add(Me.Label1)
        Me.tSum.Controls.Add(Me.cmbAtr)
        Me.tSum.Location = New System.Drawing.Point(4, 40)
        Me.tSum.Name = "tSum"
        Me.tSum.Size = New System.Drawing.Size(631, 287)
        Me.tSum.TabIndex = 0
        Me.tSum.Tag = "3"
        Me.tSum.Text = "Sum Attribute"
        Me.tSum.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Value:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbValue
        '
        Me.cmbValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValue.Location = New System.Drawing.Point(64, 58)
        Me.cmbValue.Name = "cmbValue"
        Me.cmbValue.Size = New System.Drawing.Size(248, 21)
        Me.cmbValue.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(1, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Attribute:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAtr
        '
        Me.cmbAtr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAtr.Location = New System.Drawing.Point(64, 18)
        Me.cmbAtr.Name = "cmbAtr"
        Me.cmbAtr.Size = New System.Drawing.Size(248, 21)
        Me.cmbAtr.TabIndex = 0
        '
        'tShare
        '
        Me.tShare.Controls.Add(Me.TableLayoutPanel1)
        Me.tShare.Location = New System.Drawing.Point(4, 40)
        Me.tShare.Name = "tShare"
        Me.tShare.Size = New System.Drawing.Size(631, 287)
        Me.tShare.TabIndex = 3
        Me.tShare.Tag = "4"
        Me.tShare.Text = "Share"
        Me.tShare.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.63687!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.36313!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmbMeasure, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDim, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbDim, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBaseElement, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbBaseElement, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMeasure, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(18, 20)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(358, 105)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cmbMeasure
        '
        Me.cmbMeasure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMeasure.FormattingEnabled = True
        Me.cmbMeasure.Location = New System.Drawing.Point(126, 3)
        Me.cmbMeasure.Name = "cmbMeasure"
        Me.cmbMeasure.Size = New System.Drawing.Size(229, 21)
        Me.cmbMeasure.TabIndex = 1
        '
        'lblDim
        '
        Me.lblDim.AutoSize = True
        Me.lblDim.Location = New System.Drawing.Point(3, 29)
        Me.lblDim.Name = "lblDim"
        Me.lblDim.Size = New System.Drawing.Size(102, 13)
        Me.lblDim.TabIndex = 2
        Me.lblDim.Text = "Dimension of Share:"
        '
        'cmbDim
        '
        Me.cmbDim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDim.FormattingEnabled = True
        Me.cmbDim.Location = New System.Drawing.Point(126, 32)
        Me.cmbDim.Name = "cmbDim"
        Me.cmbDim.Size = New System.Drawing.Size(229, 21)
        Me.cmbDim.TabIndex = 3
        '
        'lblBaseElement
        '
        Me.lblBaseElement.AutoSize = True
        Me.lblBaseElement.Location = New System.Drawing.Point(3, 58)
        Me.lblBaseElement.Name = "lblBaseElement"
        Me.lblBaseElement.Size = New System.Drawing.Size(75, 13)
        Me.lblBaseElement.TabIndex = 4
        Me.lblBaseElement.Text = "Base Element:"
        '
        'cmbBaseElement
        '
        Me.cmbBaseElement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaseElement.FormattingEnabled = True
        Me.cmbBaseElement.Location = New System.Drawing.Point(126, 61)
        Me.cmbBaseElement.Name = "cmbBaseElement"
        Me.cmbBaseElement.Size = New System.Drawing.Size(229, 21)
        Me.cmbBaseElement.TabIndex = 5
        '
        'lblMeasure
        '
        Me.lblMeasure.AutoSize = True
        Me.lblMeasure.Location = New System.Drawing.Point(3, 0)
        Me.lblMeasure.Name = "lblMeasure"
        Me.lblMeasure.Size = New System.Drawing.Size(85, 13)
        Me.lblMeasure.TabIndex = 0
        Me.lblMeasure.Text = "Measure to Use:"
        Me.lblMeasure.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tPercentDifference
        '
        Me.tPercentDifference.Controls.Add(Me.TableLayoutPanel2)
        Me.tPercentDifference.Location = New System.Drawing.Point(4, 40)
        Me.tPercentDifference.Name = "tPercentDifference"
        Me.tPercentDifference.Size = New System.Drawing.Size(631, 287)
        Me.tPercentDifference.TabIndex = 4
        Me.tPercentDifference.Tag = "5"
        Me.tPercentDifference.Text = "Percent Difference"
        Me.tPercentDifference.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.42887!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 61.57113!))
        Me.TableLayoutPanel2.Controls.Add(Me.cmbPDMeasure, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbPDDim, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbPDBaseElement, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(18, 20)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(471, 105)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'cmbPDMeasure
        '
        Me.cmbPDMeasure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPDMeasure.FormattingEnabled = True
        Me.cmbPDMeasure.Location = New System.Drawing.Point(183, 3)
        Me.cmbPDMeasure.Name = "cmbPDMeasure"
        Me.cmbPDMeasure.Size = New System.Drawing.Size(247, 21)
        Me.cmbPDMeasure.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(163, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Dimension of Percent Difference:"
        '
        'cmbPDDim
        '
        Me.cmbPDDim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPDDim.FormattingEnabled = True
        Me.cmbPDDim.Location = New System.Drawing.Point(183, 32)
        Me.cmbPDDim.Name = "cmbPDDim"
        Me.cmbPDDim.Size = New System.Drawing.Size(247, 21)
        Me.cmbPDDim.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Base Element:"
        '
        'cmbPDBaseElement
        '
        Me.cmbPDBaseElement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPDBaseElement.FormattingEnabled = True
        Me.cmbPDBaseElement.Location = New System.Drawing.Point(183, 61)
        Me.cmbPDBaseElement.Name = "cmbPDBaseElement"
        Me.cmbPDBaseElement.Size = New System.Drawing.Size(247, 21)
        Me.cmbPDBaseElement.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Measure to Use:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tAccum
        '
        Me.tAccum.Controls.Add(Me.TableLayoutPanel3)
        Me.tAccum.Location = New System.Drawing.Point(4, 40)
        Me.tAccum.Name = "tAccum"
        Me.tAccum.Size = New System.Drawing.Size(631, 287)
        Me.tAccum.TabIndex = 6
        Me.tAccum.Tag = "7"
        Me.tAccum.Text = "Accumulate an Element"
        Me.tAccum.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.40128!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.59872!))
        Me.TableLayoutPanel3.Controls.Add(Me.cmbAccumElement, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbAccumDim, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblAccumElement, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(18, 19)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(471, 105)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'cmbAccumElement
        '
        Me.cmbAccumElement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccumElement.FormattingEnabled = True
        Me.cmbAccumElement.Location = New System.Drawing.Point(198, 3)
        Me.cmbAccumElement.Name = "cmbAccumElement"
        Me.cmbAccumElement.Size = New System.Drawing.Size(247, 21)
        Me.cmbAccumElement.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(165, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Dimension to Accumulate Across:"
        '
        'cmbAccumDim
        '
        Me.cmbAccumDim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccumDim.FormattingEnabled = True
        Me.cmbAccumDim.Location = New System.Drawing.Point(198, 32)
        Me.cmbAccumDim.Name = "cmbAccumDim"
        Me.cmbAccumDim.Size = New System.Drawing.Size(247, 21)
        Me.cmbAccumDim.TabIndex = 3
        '
        'lblAccumElement
        '
        Me.lblAccumElement.AutoSize = True
        Me.lblAccumElement.Location = New System.Drawing.Point(3, 0)
        Me.lblAccumElement.Name = "lblAccumElement"
        Me.lblAccumElement.Size = New System.Drawing.Size(119, 13)
        Me.lblAccumElement.TabIndex = 0
        Me.lblAccumElement.Text = "Element to Accumulate:"
        Me.lblAccumElement.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tPercentDiffPreviousPeriod
        '
        Me.tPercentDiffPreviousPeriod.Controls.Add(Me.TableLayoutPanel4)
        Me.tPercentDiffPreviousPeriod.Location = New System.Drawing.Point(4, 40)
        Me.tPercentDiffPreviousPeriod.Name = "tPercentDiffPreviousPeriod"
        Me.tPercentDiffPreviousPeriod.Size = New System.Drawing.Size(631, 287)
        Me.tPercentDiffPreviousPeriod.TabIndex = 7
        Me.tPercentDiffPreviousPeriod.Tag = "8"
        Me.tPercentDiffPreviousPeriod.Text = "Percent Difference Previous Period"
        Me.tPercentDiffPreviousPeriod.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 42.20532!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 57.79468!))
        Me.TableLayoutPanel4.Controls.Add(Me.cmbPDPPMeasure, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbPDPPDim, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label14, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label15, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.nudPDPPNumPeriodsPrevious, 1, 2)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(18, 20)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(526, 105)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'cmbPDPPMeasure
        '
        Me.cmbPDPPMeasure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPDPPMeasure.FormattingEnabled = True
        Me.cmbPDPPMeasure.Location = New System.Drawing.Point(224, 3)
        Me.cmbPDPPMeasure.Name = "cmbPDPPMeasure"
        Me.cmbPDPPMeasure.Size = New System.Drawing.Size(247, 21)
        Me.cmbPDPPMeasure.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(195, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "(Time) Dimension of Percent Difference:"
        '
        'cmbPDPPDim
        '
        Me.cmbPDPPDim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPDPPDim.FormattingEnabled = True
        Me.cmbPDPPDim.Location = New System.Drawing.Point(224, 32)
        Me.cmbPDPPDim.Name = "cmbPDPPDim"
        Me.cmbPDPPDim.Size = New System.Drawing.Size(247, 21)
        Me.cmbPDPPDim.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(141, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Number of Periods Previous:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Measure to Use:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudPDPPNumPeriodsPrevious
        '
        Me.nudPDPPNumPeriodsPrevious.Location = New System.Drawing.Point(224, 61)
        Me.nudPDPPNumPeriodsPrevious.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudPDPPNumPeriodsPrevious.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPDPPNumPeriodsPrevious.Name = "nudPDPPNumPeriodsPrevious"
        Me.nudPDPPNumPeriodsPrevious.Size = New System.Drawing.Size(51, 20)
        Me.nudPDPPNumPeriodsPrevious.TabIndex = 5
        Me.nudPDPPNumPeriodsPrevious.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'tSumAtributeCombos
        '
        Me.tSumAtributeCombos.Controls.Add(Me.lblAtr5)
        Me.tSumAtributeCombos.Controls.Add(Me.lblAtr4)
        Me.tSumAtributeCombos.Controls.Add(Me.lblAtr3)
        Me.tSumAtributeCombos.Controls.Add(Me.lblAtr2)
        Me.tSumAtributeCombos.Controls.Add(Me.lblAtr1)
        Me.tSumAtributeCombos.Controls.Add(Me.Label18)
        Me.tSumAtributeCombos.Controls.Add(Me.cmbValue5)
        Me.tSumAtributeCombos.Controls.Add(Me.cmbValue4)
        Me.tSumAtributeCombos.Controls.Add(Me.cmbValue3)
        Me.tSumAtributeCombos.Controls.Add(Me.cmbValue2)
        Me.tSumAtributeCombos.Controls.Add(Me.clbAttributes)
        Me.tSumAtributeCombos.Controls.Add(Me.Label16)
        Me.tSumAtributeCombos.Controls.Add(Me.cmbValue1)
        Me.tSumAtributeCombos.Controls.Add(Me.Label17)
        Me.tSumAtributeCombos.Location = New System.Drawing.Point(4, 40)
        Me.tSumAtributeCombos.Name = "tSumAtributeCombos"
        Me.tSumAtributeCombos.Size = New System.Drawing.Size(631, 287)
        Me.tSumAtributeCombos.TabIndex = 8
        Me.tSumAtributeCombos.Tag = "10"
        Me.tSumAtributeCombos.Text = "Sum Attribute Combinations"
        Me.tSumAtributeCombos.UseVisualStyleBackColor = True
        '
        'lblAtr5
        '
        Me.lblAtr5.Location = New System.Drawing.Point(174, 140)
        Me.lblAtr5.Name = "lblAtr5"
        Me.lblAtr5.Size = New System.Drawing.Size(155, 16)
        Me.lblAtr5.TabIndex = 22
        Me.lblAtr5.Text = "Attribute 5"
        Me.lblAtr5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAtr4
        '
        Me.lblAtr4.Location = New System.Drawing.Point(173, 113)
        Me.lblAtr4.Name = "lblAtr4"
        Me.lblAtr4.Size = New System.Drawing.Size(155, 16)
        Me.lblAtr4.TabIndex = 21
        Me.lblAtr4.Text = "Attribute 4"
        Me.lblAtr4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAtr3
        '
        Me.lblAtr3.Location = New System.Drawing.Point(174, 86)
        Me.lblAtr3.Name = "lblAtr3"
        Me.lblAtr3.Size = New System.Drawing.Size(155, 16)
        Me.lblAtr3.TabIndex = 20
        Me.lblAtr3.Text = "Attribute 3"
        Me.lblAtr3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAtr2
        '
        Me.lblAtr2.Location = New System.Drawing.Point(174, 59)
        Me.lblAtr2.Name = "lblAtr2"
        Me.lblAtr2.Size = New System.Drawing.Size(155, 16)
        Me.lblAtr2.TabIndex = 19
        Me.lblAtr2.Text = "Attribute 2"
        Me.lblAtr2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAtr1
        '
        Me.lblAtr1.Location = New System.Drawing.Point(174, 32)
        Me.lblAtr1.Name = "lblAtr1"
        Me.lblAtr1.Size = New System.Drawing.Size(155, 16)
        Me.lblAtr1.TabIndex = 18
        Me.lblAtr1.Text = "Attribute 1"
        Me.lblAtr1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(13, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(155, 16)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "Available Attributes:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbValue5
        '
        Me.cmbValue5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValue5.Location = New System.Drawing.Point(335, 139)
        Me.cmbValue5.Name = "cmbValue5"
        Me.cmbValue5.Size = New System.Drawing.Size(229, 21)
        Me.cmbValue5.TabIndex = 16
        '
        'cmbValue4
        '
        Me.cmbValue4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValue4.Location = New System.Drawing.Point(335, 112)
        Me.cmbValue4.Name = "cmbValue4"
        Me.cmbValue4.Size = New System.Drawing.Size(229, 21)
        Me.cmbValue4.TabIndex = 14
        '
        'cmbValue3
        '
        Me.cmbValue3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValue3.Location = New System.Drawing.Point(335, 85)
        Me.cmbValue3.Name = "cmbValue3"
        Me.cmbValue3.Size = New System.Drawing.Size(229, 21)
        Me.cmbValue3.TabIndex = 12
        '
        'cmbValue2
        '
        Me.cmbValue2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValue2.Location = New System.Drawing.Point(335, 58)
        Me.cmbValue2.Name = "cmbValue2"
        Me.cmbValue2.Size = New System.Drawing.Size(229, 21)
        Me.cmbValue2.TabIndex = 10
        '
        'clbAttributes
        '
        Me.clbAttributes.CheckOnClick = True
        Me.clbAttributes.FormattingEnabled = True
        Me.clbAttributes.Location = New System.Drawing.Point(14, 31)
        Me.clbAttributes.Name = "clbAttributes"
        Me.clbAttributes.Size = New System.Drawing.Size(154, 244)
        Me.clbAttributes.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(334, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(229, 16)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Attribute Values:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbValue1
        '
        Me.cmbValue1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValue1.Location = New System.Drawing.Point(334, 31)
        Me.cmbValue1.Name = "cmbValue1"
        Me.cmbValue1.Size = New System.Drawing.Size(229, 21)
        Me.cmbValue1.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(173, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(155, 16)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Selected Attributes:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tMultiply
        '
        Me.tMultiply.Controls.Add(Me.TableLayoutPanel5)
        Me.tMultiply.Location = New System.Drawing.Point(4, 40)
        Me.tMultiply.Name = "tMultiply"
        Me.tMultiply.Size = New System.Drawing.Size(631, 287)
        Me.tMultiply.TabIndex = 9
        Me.tMultiply.Tag = "11"
        Me.tMultiply.Text = "Multiplication"
        Me.tMultiply.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.59218!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.40782!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label22, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbMultiplyDim, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label19, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbMultiplyEleFactor1, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label20, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbMultiplyEleFactor2, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtMultiplyConstFactor3, 1, 3)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(18, 20)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(370, 105)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 76)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(94, 13)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "Constant Factor 3:"
        '
        'cmbMultiplyDim
        '
        Me.cmbMultiplyDim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMultiplyDim.Enabled = False
        Me.cmbMultiplyDim.FormattingEnabled = True
        Me.cmbMultiplyDim.Location = New System.Drawing.Point(138, 3)
        Me.cmbMultiplyDim.Name = "cmbMultiplyDim"
        Me.cmbMultiplyDim.Size = New System.Drawing.Size(229, 21)
        Me.cmbMultiplyDim.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(90, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Element Factor 1:"
        '
        'cmbMultiplyEleFactor1
        '
        Me.cmbMultiplyEleFactor1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMultiplyEleFactor1.FormattingEnabled = True
        Me.cmbMultiplyEleFactor1.Location = New System.Drawing.Point(138, 28)
        Me.cmbMultiplyEleFactor1.Name = "cmbMultiplyEleFactor1"
        Me.cmbMultiplyEleFactor1.Size = New System.Drawing.Size(229, 21)
        Me.cmbMultiplyEleFactor1.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Element Factor 2:"
        '
        'cmbMultiplyEleFactor2
        '
        Me.cmbMultiplyEleFactor2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMultiplyEleFactor2.FormattingEnabled = True
        Me.cmbMultiplyEleFactor2.Location = New System.Drawing.Point(138, 53)
        Me.cmbMultiplyEleFactor2.Name = "cmbMultiplyEleFactor2"
        Me.cmbMultiplyEleFactor2.Size = New System.Drawing.Size(229, 21)
        Me.cmbMultiplyEleFactor2.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(117, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Dimension of Elements:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMultiplyConstFactor3
        '
        Me.txtMultiplyConstFactor3.Location = New System.Drawing.Point(138, 79)
        Me.txtMultiplyConstFactor3.Name = "txtMultiplyConstFactor3"
        Me.txtMultiplyConstFactor3.Size = New System.Drawing.Size(229, 20)
        Me.txtMultiplyConstFactor3.TabIndex = 7
        Me.txtMultiplyConstFactor3.Text = "1.0"
        '
        'tDivide
        '
        Me.tDivide.Controls.Add(Me.TableLayoutPanel6)
        Me.tDivide.Location = New System.Drawing.Point(4, 40)
        Me.tDivide.Name = "tDivide"
        Me.tDivide.Size = New System.Drawing.Size(631, 287)
        Me.tDivide.TabIndex = 10
        Me.tDivide.Tag = "12"
        Me.tDivide.Text = "Division"
        Me.tDivide.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.59218!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.40782!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label23, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbDivisionDim, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label24, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbDividend, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label25, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbDivisor, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label26, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtDivisionConstFactor3, 1, 3)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(18, 20)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(370, 105)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 76)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(85, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Constant Factor:"
        '
        'cmbDivisionDim
        '
        Me.cmbDivisionDim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDivisionDim.Enabled = False
        Me.cmbDivisionDim.FormattingEnabled = True
        Me.cmbDivisionDim.Location = New System.Drawing.Point(138, 3)
        Me.cmbDivisionDim.Name = "cmbDivisionDim"
        Me.cmbDivisionDim.Size = New System.Drawing.Size(229, 21)
        Me.cmbDivisionDim.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Dividend:"
        '
        'cmbDividend
        '
        Me.cmbDividend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDividend.FormattingEnabled = True
        Me.cmbDividend.Location = New System.Drawing.Point(138, 28)
        Me.cmbDividend.Name = "cmbDividend"
        Me.cmbDividend.Size = New System.Drawing.Size(229, 21)
        Me.cmbDividend.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 50)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(42, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Divisor:"
        '
        'cmbDivisor
        '
        Me.cmbDivisor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDivisor.FormattingEnabled = True
        Me.cmbDivisor.Location = New System.Drawing.Point(138, 53)
        Me.cmbDivisor.Name = "cmbDivisor"
        Me.cmbDivisor.Size = New System.Drawing.Size(229, 21)
        Me.cmbDivisor.TabIndex = 5
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(117, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Dimension of Elements:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDivisionConstFactor3
        '
        Me.txtDivisionConstFactor3.Location = New System.Drawing.Point(138, 79)
        Me.txtDivisionConstFactor3.Name = "txtDivisionConstFactor3"
        Me.txtDivisionConstFactor3.Size = New System.Drawing.Size(229, 20)
        Me.txtDivisionConstFactor3.TabIndex = 7
        Me.txtDivisionConstFactor3.Text = "1.0"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(158, 384)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&Ok"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(292, 384)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(103, 349)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(269, 20)
        Me.txtTitle.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 351)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Calculation Title:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(426, 384)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "&Help"
        '
        'frmCalcDef
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(659, 420)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalcDef"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calculation Definition"
        Me.TabControl1.ResumeLayout(False)
        Me.tAdd.ResumeLayout(False)
        Me.tAdd.PerformLayout()
        Me.tSubtract.ResumeLayout(False)
        Me.tSubtract.PerformLayout()
        Me.tSumSelected.ResumeLayout(False)
        Me.tSumSelected.PerformLayout()
        Me.tSum.ResumeLayout(False)
        Me.tShare.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tPercentDifference.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tAccum.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.tPercentDiffPreviousPeriod.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.nudPDPPNumPeriodsPrevious, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tSumAtributeCombos.ResumeLayout(False)
        Me.tMultiply.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.tDivide.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tSum As System.Windows.Forms.TabPage
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cmbAtr As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbValue As System.Windows.Forms.ComboBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents tAdd As System.Windows.Forms.TabPage
    Friend WithEvents tSubtract As System.Windows.Forms.TabPage
    Friend WithEvents bAddSelect As System.Windows.Forms.Button
    Friend WithEvents lbAddList As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents bSutractAddSelect As System.Windows.Forms.Button
    Friend WithEvents lbSubtractAddList As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bSubractSubtractSelect As System.Windows.Forms.Button
    Friend WithEvents lbSubtractSubtractList As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tShare As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMeasure As System.Windows.Forms.Label
    Friend WithEvents cmbMeasure As System.Windows.Forms.ComboBox
    Friend WithEvents lblDim As System.Windows.Forms.Label
    Friend WithEvents cmbDim As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaseElement As System.Windows.Forms.Label
    Friend WithEvents cmbBaseElement As System.Windows.Forms.ComboBox
    Friend WithEvents tPercentDifference As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbPDMeasure As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbPDDim As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbPDBaseElement As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tSumSelected As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tAccum As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbAccumElement As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbAccumDim As System.Windows.Forms.ComboBox
    Friend WithEvents lblAccumElement As System.Windows.Forms.Label
    Friend WithEvents tPercentDiffPreviousPeriod As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbPDPPMeasure As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbPDPPDim As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudPDPPNumPeriodsPrevious As System.Windows.Forms.NumericUpDown
    Friend WithEvents tSumAtributeCombos As System.Windows.Forms.TabPage
    Friend WithEvents clbAttributes As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbValue1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbValue5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbValue4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbValue3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbValue2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblAtr4 As System.Windows.Forms.Label
    Friend WithEvents lblAtr3 As System.Windows.Forms.Label
    Friend WithEvents lblAtr2 As System.Windows.Forms.Label
    Friend WithEvents lblAtr1 As System.Windows.Forms.Label
    Friend WithEvents lblAtr5 As System.Windows.Forms.Label
    Friend WithEvents tMultiply As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbMultiplyDim As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbMultiplyEleFactor1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbMultiplyEleFactor2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtMultiplyConstFactor3 As System.Windows.Forms.TextBox
    Friend WithEvents tDivide As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmbDivisionDim As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbDividend As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbDivisor As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtDivisionConstFactor3 As System.Windows.Forms.TextBox
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
End Class
End Namespace
