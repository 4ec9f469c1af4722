' Lets the user define a new calculation, or edit an existing one, for the element table Selat by
' choosing a calculation type on a tab and filling that tab's controls. The constructor stores the
' owning frmCalc and the tables. EditCalc, when used, must run before the form loads, because Load
' reads bEditCalc to decide between DisplayCalc (show the stored calculation) and building a
' default title for the selected tab. Most control change events call CreateCalcTitle, which keeps
' regenerating a unique default title until the user types one (bTitleEntered). btnOk_Click checks
' the title, writes the chosen values into the shared Calc and saves it through CalcSaveAdd, or
' generates several calculations for the "Create a Calculation for each Value" choices, then
' closes and makes fCalc reload its list.
Imports EvroVan

Namespace MDA
Public Class frmCalcDef
    ''' <summary>
    ''' Owning form; its LoadCalcs is called after OK so its list shows the added or edited
    ''' calculations.
    ''' </summary>
    Public fCalc As frmCalc
    ''' <summary>
    ''' Set last in the constructor; text and numeric-value handlers test it so no title is built
    ''' while InitializeComponent assigns initial control values.
    ''' </summary>
    Public bInitialized As Boolean = False
    ''' <summary>
    ''' True while several calculations are generated in one OK click; the value-combo handlers then
    ''' skip title rebuilding as the code steps the combo text through each value.
    ''' </summary>
    Public bMultTitles As Boolean = False
    Public Selat As clsMDAEleTab
    Public Selats As clsMDAEleTabs
    Public Calc As New clsCalculation
    ''' <summary>
    ''' Stored version of the calculation being edited; on OK, for Aggregation, Subtraction and
    ''' SumAtributeCombos its ClearOut runs before the new lists are stored under fresh GUID keys.
    ''' </summary>
    Public OriginalCalc As clsCalculation
    Public bEditCalc As Boolean = False
    ''' <summary>
    ''' One-based position of the calculation in Selat.Calcs; a new one gets Count + 1. IsTitleOk
    ''' and CreateEletab also add it to NElmtNonCalc to locate this calculation among the table's
    ''' elements.
    ''' </summary>
    Public ICalcIndex As Integer
    ''' <summary>
    ''' Compared with Selats.IMeasDim to decide whether the measure-based tabs are shown, and used
    ''' to skip one dimension position on the accumulate tab.
    ''' </summary>
    Public ICalcDim As Integer
    ''' <summary>
    ''' Once true, CreateCalcTitle returns at once, so a typed or stored title is never overwritten
    ''' by a generated one.
    ''' </summary>
    Public bTitleEntered As Boolean = False
    ''' <summary>
    ''' Selat attribute field index of the attribute chosen in cmbAtr; attribute fields start at
    ''' index 3, so the first combo item is field 3.
    ''' </summary>
    Public IAtrFld As Integer
    ''' <summary>
    ''' Attribute names for the five lblAtr/cmbValue slots, kept in slots 1 to 5; slot 0 stays
    ''' unused, which is why Array.IndexOf later searches from 1.
    ''' </summary>
    Public SumAtributeCombos(5) As String
    ''' <summary>
    ''' Number of filled slots in SumAtributeCombos, from 0 to 5; slots above it are empty strings.
    ''' </summary>
    Public NSumAtributeCombos As Integer

    Public Sub New(ByVal fCalcI As frmCalc, ByVal SelatI As clsMDAEleTab, ByVal SelatsI As clsMDAEleTabs)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        fCalc = fCalcI
        Selat = SelatI
        Selats = SelatsI

        ' Only after this point do the guarded change handlers start rebuilding the title.
        bInitialized = True
    End Sub
    Private Sub frmCalcDef_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If bEditCalc = False Then
            ' A new calculation goes after every existing one, so its index is one past the
            ' current count.
            ICalcIndex = Selat.Calcs.Count() + 1
            Text = "Add New " & GSubs.Sing(Selat.Desc) & " Calculation "
        End If

        ' An edited calculation keeps its stored title while the menus and tabs are filled.
        If bEditCalc Then bTitleEntered = True
        ' Must come before DisplayCalc, which sets SelectedIndex on the combos this fills.
        SetupCalcTypeMenus()

        If bEditCalc Then
            DisplayCalc()
        Else
            ' Each tab's Tag holds its CalcType, so the selected tab decides the type of a new
            ' calculation.
            Calc.IType = CType(Me.TabControl1.SelectedTab.Tag, CalcType)
            CreateCalcTitle()
        End If
    End Sub
    ''' <summary>
    ''' Switching tabs changes the calculation type, then rebuilds the default title and shows any
    ''' stored settings for the new type.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Calc.IType = CType(Me.TabControl1.SelectedTab.Tag, CalcType)
        CreateCalcTitle()
        DisplayCalc()
    End Sub

    Private Sub cmbAtr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAtr.SelectedIndexChanged
        Dim i As Integer

        ' The offset of 3 matches SetupCalcTypeMenus, which lists attribute fields 3 to NAtFlds -
        ' 1 in cmbAtr.
        IAtrFld = cmbAtr.SelectedIndex + 3
        cmbValue.Items.Clear()
        ' Item layout is relied on elsewhere: real values at indices 0 to NAtVal - 1, "All
        ' Base_Elements" at index NAtVal, then the "Create" choice only for a new calculation.
        ' With 4 values, index 4 is "All" and index 5 is "Create".
        For i = 1 To Selat.NAtVal(IAtrFld)
            cmbValue.Items.Add(Selat.AtVal(i, IAtrFld))
        Next
        cmbValue.Items.Add("All Base_Elements")
        If bEditCalc = False Then
            cmbValue.Items.Add("Create a Calculation for each Value (except null)")
        End If
        ' Selecting index 0 raises cmbValue_SelectedIndexChanged, which also rebuilds the title.
        cmbValue.SelectedIndex = 0

        CreateCalcTitle()

    End Sub

    Private Sub cmbValue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbValue.SelectedIndexChanged, _
    cmbValue1.SelectedIndexChanged, cmbValue2.SelectedIndexChanged, cmbValue3.SelectedIndexChanged, _
        cmbValue4.SelectedIndexChanged, cmbValue5.SelectedIndexChanged
        ' Skipped while CreateSumAtributeComboCalc changes combo text during generation, so the
        ' title of the calculation being built is not replaced.
        If bMultTitles Then Exit Sub
        CreateCalcTitle()
    End Sub

    Private Sub txtTitle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTitle.KeyPress
        ' Any key, even an editing key, marks the title as user-owned and stops automatic titles
        ' for the rest of the session.
        bTitleEntered = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Leaves without saving; Selat.Calcs and the stored lists are untouched.
        Dispose()
    End Sub
    ''' <summary>
    ''' Returns False with IProblem 2 for a title over 40 characters, or IProblem 1 when another
    ''' element already has it. Title is ByRef and trimmed, so the caller's string, including
    ''' txtTitle.Text when passed directly, gets the trimmed value.
    ''' </summary>
    Private Function IsTitleOk(ByRef Title As String, ByRef IProblem As Integer) As Boolean
        Dim i As Integer
        Dim TitleOk As Boolean = True

        IProblem = 0
        Title = Title.Trim
        If Title.Length > 40 Then
            IProblem = 2
            Return False
        End If

        ' Elements 1 to NElmtNonCalc are plain elements and those after them are calculations in
        ' order, so i - NElmtNonCalc is a calculation index. Matching is exact and case-sensitive.
        For i = 1 To Selat.NElmt
            If Selat.IDFullTitle(i).Trim = Title Then
                ' When editing, a match is allowed only at this calculation's own position: with
                ' NElmtNonCalc = 10 and ICalcIndex = 3, a match at element 13 passes, while a
                ' match at 12 or at 5 fails.
                If bEditCalc = False Then
                    TitleOk = False
                ElseIf i <= Selat.NElmtNonCalc Then
                    TitleOk = False
                ElseIf i - Selat.NElmtNonCalc <> ICalcIndex Then
                    TitleOk = False
                End If
                If TitleOk = False Then
                    IProblem = 1
                    Exit For
                End If
            End If
        Next

        Return TitleOk
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim IProblem As Integer
        Dim i As Integer
        Dim CalcOK As Boolean = True

        ' txtTitle.Text is passed ByRef, so it is trimmed before the title is stored below.
        If IsTitleOk(txtTitle.Text, IProblem) = False Then
            If IProblem = 1 Then
                MessageBox.Show("The Calculation Title '" & txtTitle.Text & "' is already being used by a different " & _
                GSubs.Sing(Selat.Desc) & ".", "Title already used.")
            Else
                MessageBox.Show("Maximum Title length of 40 characters exceeded.", "Maximum Title Length Exceeded.")
            End If
            Exit Sub
        End If
        ' The original's stored data is cleared before new GUID keys are created, so lists saved
        ' under the old keys are not left behind.
        If Not OriginalCalc Is Nothing Then
            If OriginalCalc.IType = CalcType.Aggregation Or _
                 OriginalCalc.IType = CalcType.Subtraction Or _
                 OriginalCalc.IType = CalcType.SumAtributeCombos Then
                OriginalCalc.ClearOut(Selat.cnn)
            End If
        End If
        Calc.Title = txtTitle.Text
        Select Case Calc.IType
            Case CalcType.Aggregation
                ' Each save stores the selected element list under a new GUID key held in Value1;
                ' DisplayCalc later reads it back with GetAggElements.
                Calc.Value1 = System.Guid.NewGuid.ToString
                Calc.PutAggElements(Selat, Calc.Value1.Trim, Calc.List)
            Case CalcType.Subtraction
                ' Subtraction keeps two lists under separate keys: Value1 for the elements to add
                ' (List), Value2 for the elements to subtract (List2).
                Calc.Value1 = System.Guid.NewGuid.ToString
                Calc.PutAggElements(Selat, Calc.Value1.Trim, Calc.List)
                Calc.Value2 = System.Guid.NewGuid.ToString
                Calc.PutAggElements(Selat, Calc.Value2.Trim, Calc.List2)
            Case CalcType.SumAtribute
                Calc.List.Clear()
                ' An index below NAtVal means a real attribute value was chosen, per the item
                ' layout built in cmbAtr_SelectedIndexChanged.
                If cmbValue.SelectedIndex < Selat.NAtVal(IAtrFld) Then
                    Calc.Value1 = cmbAtr.Text
                    Calc.Value2 = cmbValue.Text
                ElseIf cmbValue.Text.StartsWith("All") Then
                    Calc.Value1 = "MDA_Element_Type"
                    Calc.Value2 = "Base_Element"
                ElseIf cmbValue.Text.StartsWith("Create") Then
                    ' Saves one calculation per value itself; CalcOK = False keeps the current
                    ' Calc from being added a second time below.
                    CreateSumAtributeCalc()
                    bMultTitles = False
                    CalcOK = False
                End If
            Case CalcType.SumAtributeCombos
                Calc.List3.Clear()
                ' This path always saves inside CreateSumAtributeComboCalc, generating one or many
                ' calculations, so CalcOK is cleared.
                CreateSumAtributeComboCalc()
                bMultTitles = False
                CalcOK = False
            Case CalcType.Share
                ' The measure, dimension and base element are stored as one-based list positions;
                ' DisplayCalc subtracts 1 again to restore them.
                Calc.Value1 = cmbMeasure.SelectedIndex + 1
                Calc.Value2 = cmbDim.SelectedIndex + 1
                Calc.Value3 = cmbBaseElement.SelectedIndex + 1
            Case CalcType.PercentDifference
                Calc.Value1 = cmbPDMeasure.SelectedIndex + 1
                Calc.Value2 = cmbPDDim.SelectedIndex + 1
                Calc.Value3 = cmbPDBaseElement.SelectedIndex + 1
            Case CalcType.PercentDifferencePerviousPeriod
                Calc.Value1 = cmbPDPPMeasure.SelectedIndex + 1
                Calc.Value2 = cmbPDPPDim.SelectedIndex + 1
                Calc.Value3 = nudPDPPNumPeriodsPrevious.Value
            Case CalcType.AccumAnElement
                Calc.Value1 = cmbAccumElement.SelectedIndex + 1
                ' cmbAccumDim leaves out this table's own dimension, so positions at or past
                ' ICalcDim move up one. With ICalcDim = 2, list index 1 gives i = 2, stored as 3.
                i = cmbAccumDim.SelectedIndex + 1
                If i >= ICalcDim Then i = i + 1
                Calc.Value2 = i.ToString
            Case CalcType.Multilply
                Calc.Value1 = cmbMultiplyDim.SelectedIndex + 1
                Calc.Value2 = cmbMultiplyEleFactor1.SelectedIndex + 1
                Calc.Value3 = cmbMultiplyEleFactor2.SelectedIndex + 1
                ' The constant factor is stored as typed; DisplayCalc falls back to "1.0" when it
                ' is not numeric.
                Calc.Value4 = txtMultiplyConstFactor3.Text
            Case CalcType.Division
                Calc.Value1 = cmbDivisionDim.SelectedIndex + 1
                Calc.Value2 = cmbDividend.SelectedIndex + 1
                Calc.Value3 = cmbDivisor.SelectedIndex + 1
                Calc.Value4 = txtDivisionConstFactor3.Text
        End Select
        If CalcOK = True Then
            Call CalcSaveAdd()
        End If
        ' Closes first, then makes the owner reload so the saved calculations appear.
        Me.Close()
        fCalc.LoadCalcs()
    End Sub
    ''' <summary>
    ''' In edit mode the values are copied into the existing item at ICalcIndex and flagged bEdited;
    ''' otherwise Calc itself is added and flagged bAdded.
    ''' </summary>
    Private Sub CalcSaveAdd()
        If bEditCalc Then
            Calc.bEdited = True
            Calc.CopyTo(Selat.Calcs.Item(ICalcIndex))
        Else
            Calc.bAdded = True
            Selat.Calcs.Add(Calc)
        End If
    End Sub
    ''' <summary>
    ''' Generates one SumAtribute calculation for each value of the chosen attribute, skipping
    ''' values equal to "null" in any letter case. The "Create" choice exists only for new
    ''' calculations, so every one goes through the add branch of CalcSaveAdd. btnOk_Click resets
    ''' bMultTitles afterwards.
    ''' </summary>
    Private Sub CreateSumAtributeCalc()
        Dim i As Integer
        Dim AtFld As Integer
        AtFld = cmbAtr.SelectedIndex + 3
        bMultTitles = True

        For i = 1 To Selat.NAtVal(AtFld)
            If Selat.AtVal(i, AtFld).ToLower <> "null" Then
                ' A fresh object per value, so each added calculation is separate from the one
                ' before it.
                Calc = New clsCalculation
                Calc.IType = CalcType.SumAtribute
                Calc.Value1 = cmbAtr.Text
                Calc.Value2 = Selat.AtVal(i, AtFld)
                Calc.Title = "Total " & Calc.Value1 & ": " & Calc.Value2
                ' Makes the title unique against elements already in Selat before saving, e.g. an
                ' existing "Total Region: East" gives "Total Region: East 1".
                MakeUniqueTitle(Calc.Title)
                CalcSaveAdd()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Recursive builder for attribute-combination totals. It walks the filled slots, and at the
    ''' first slot showing "Create" it sets that combo to each of its values in turn and calls
    ''' itself with a fresh Calc. Each inner call either reaches the next "Create" slot or builds
    ''' and saves one calculation. Two "Create" slots with 3 and 2 non-null values give 6
    ''' calculations.
    ''' </summary>
    Private Sub CreateSumAtributeComboCalc()
        Dim i, j, IAtr As Integer
        Dim lbl As Label = Nothing
        Dim cmb As ComboBox = Nothing

        Calc.IType = CalcType.SumAtributeCombos
        Calc.List.Clear()
        Calc.List2.Clear()
        Calc.Title = "Total "
        For i = 1 To NSumAtributeCombos
            Call GetAtrComboLabelIndex(i, lbl, cmb, IAtr)
            If cmb.Text.StartsWith("Create") Then
                bMultTitles = True
                ' Stops at Count - 2 so the last item, the "Create" choice itself, is not used as
                ' a value.
                For j = 0 To cmb.Items.Count - 2
                    ' Setting Text moves the selection, and so raises the value-combo handler;
                    ' bMultTitles, set just above, stops it rebuilding the title.
                    cmb.Text = cmb.Items(j).ToString
                    If cmb.Items(j).ToString.ToLower <> "null" Then
                        Calc = New clsCalculation
                        Call CreateSumAtributeComboCalc()
                    End If
                Next
                ' Puts the combo back on "Create" and returns, so this outer call does not also
                ' save a calculation of its own.
                cmb.SelectedIndex = cmb.Items.Count - 1
                Exit Sub
            Else
                ' List holds attribute names and List2 the chosen values, paired by position.
                Calc.List.Add(SumAtributeCombos(i))
                Calc.List2.Add(cmb.Text)
                Calc.Title &= " " & cmb.Text
            End If
        Next

        MakeUniqueTitle(Calc.Title)

        ' Both lists are stored through the connection under new GUID keys; DisplayCalc reads them
        ' back with GetAtrComboValues.
        Calc.Value1 = System.Guid.NewGuid.ToString
        Calc.PutAtrComboValues(Selat.cnn, Calc.Value1.Trim, Calc.List)
        Calc.Value2 = System.Guid.NewGuid.ToString
        Calc.PutAtrComboValues(Selat.cnn, Calc.Value2.Trim, Calc.List2)

        Call CalcSaveAdd()
    End Sub
    ''' <summary>
    ''' Opens an element picker with the current aggregation list preselected. Unless cancelled
    ''' (ICancel = 0), List is rebuilt from the picked rows' IDs in pick order and the list box is
    ''' redrawn.
    ''' </summary>
    Private Sub bAddSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAddSelect.Click
        Dim EleTab As clsMDAEleTab = Nothing
        Dim i, j, ISelItem As Integer

        Call CreateEletab(EleTab)
        EleTab.OverRideHeading = "Select " & GSubs.Plrl(Selat.Desc) & " to Aggregate for " & txtTitle.Text
        For i = 1 To Calc.List.Count
            ISelItem = CInt(Calc.List(i - 1))
            ' FindCalcIDPos turns each stored ID into a row position in the picker; i keeps the
            ' selection order.
            EleTab.AddSel(EleTab.FindCalcIDPos(ISelItem), i)
        Next
        EleTab.Present(1)
        If EleTab.ICancel = 0 Then
            Calc.List.Clear()

            For i = 1 To EleTab.Nse
                j = EleTab.Ise(i)
                Calc.List.Add(EleTab.ID(j))
            Next
            Call DisplayCalc()
        End If

    End Sub

    ''' <summary>
    ''' Same picker flow, filling List, the elements that Subtraction adds together.
    ''' </summary>
    Private Sub bSutractAddSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSutractAddSelect.Click
        Dim EleTab As clsMDAEleTab = Nothing
        Dim i, j, ISelItem As Integer

        Call CreateEletab(EleTab)
        EleTab.OverRideHeading = "Select " & GSubs.Plrl(Selat.Desc) & " to Aggregate for " & txtTitle.Text
        For i = 1 To Calc.List.Count
            ISelItem = CInt(Calc.List(i - 1))
            EleTab.AddSel(EleTab.FindCalcIDPos(ISelItem), i)
        Next
        EleTab.Present(1)
        If EleTab.ICancel = 0 Then
            Calc.List.Clear()

            For i = 1 To EleTab.Nse
                j = EleTab.Ise(i)
                Calc.List.Add(EleTab.ID(j))
            Next
            Call DisplayCalc()
        End If

    End Sub

    ''' <summary>
    ''' Same picker flow for List2, the elements Subtraction takes away.
    ''' </summary>
    Private Sub bSubractSubtractSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSubractSubtractSelect.Click
        Dim EleTab As clsMDAEleTab = Nothing
        Dim i, j, ISelItem As Integer

        Call CreateEletab(EleTab)
        EleTab.OverRideHeading = "Select " & GSubs.Plrl(Selat.Desc) & " to Subtract for " & txtTitle.Text
        For i = 1 To Calc.List2.Count
            ISelItem = CInt(Calc.List2(i - 1))
            EleTab.AddSel(EleTab.FindCalcIDPos(ISelItem), i)
        Next
        EleTab.Present(1)
        If EleTab.ICancel = 0 Then
            Calc.List2.Clear()

            For i = 1 To EleTab.Nse
                j = EleTab.Ise(i)
                Calc.List2.Add(EleTab.ID(j))
            Next
            Call DisplayCalc()
        End If
    End Sub


    Private Sub cmbDim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDim.SelectedIndexChanged
        ' A new dimension changes which base elements can be chosen for a Share calculation.
        Call LoadShareBaseElements()
    End Sub

    Private Sub cmbBaseElement_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBaseElement.SelectedIndexChanged
        Call CreateCalcTitle()
    End Sub

    Private Sub cmbAccumDim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAccumDim.SelectedIndexChanged
        Call CreateCalcTitle()
    End Sub

    Private Sub cmbAccumElement_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAccumElement.SelectedIndexChanged
        Call CreateCalcTitle()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help file of the element table at the "Calculation Types" index entry.
        HP.HelpNamespace = Selat.Helpfile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Calculation Types")

    End Sub

    Private Sub cmbPDPPMeasure_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPDPPMeasure.SelectedIndexChanged
        Call CreateCalcTitle()
    End Sub

    Private Sub cmbPDPPDim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPDPPDim.SelectedIndexChanged
        Call CreateCalcTitle()
    End Sub

    Private Sub nudPDPPNumPeriodsPrevious_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPDPPNumPeriodsPrevious.ValueChanged
        If bInitialized Then Call CreateCalcTitle()
    End Sub

    ''' <summary>
    ''' Runs before the check state changes. Unchecking removes the attribute's slot and moves later
    ''' slots down with their chosen values: slots A, B, C with A removed become B, C, and slot 3 is
    ''' cleared. Checking calls SelectAttribute and cancels the check when the attribute could not
    ''' be added.
    ''' </summary>
    Private Sub clbAttributes_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbAttributes.ItemCheck
        Dim i, j As Integer
        Dim Attribute As String

        Attribute = clbAttributes.Items(e.Index)
        If e.CurrentValue = CheckState.Checked Then
            For i = 1 To NSumAtributeCombos
                If SumAtributeCombos(i) = Attribute Then
                    For j = i To NSumAtributeCombos - 1
                        SetAtrCombo(j, SumAtributeCombos(j + 1), GetAtrValue(j + 1))
                        SumAtributeCombos(j) = SumAtributeCombos(j + 1)
                    Next
                    ClearAtrCombo(NSumAtributeCombos)
                    SumAtributeCombos(NSumAtributeCombos) = ""
                    NSumAtributeCombos -= 1
                End If
            Next
            CreateCalcTitle()
        Else
            SelectAttribute(Attribute)
            ' The search starts at index 1 because slot 0 is never used; -1 means the five-slot
            ' limit refused the attribute.
            If Array.IndexOf(SumAtributeCombos, Attribute, 1) = -1 Then e.NewValue = CheckState.Unchecked
        End If
    End Sub

    Private Sub cmbMultiplyEleFactor2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMultiplyEleFactor2.SelectedIndexChanged
        CreateCalcTitle()
    End Sub

    Private Sub cmbMultiplyEleFactor1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMultiplyEleFactor1.SelectedIndexChanged
        CreateCalcTitle()
    End Sub

    Private Sub txtMultiplyConstFactor3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMultiplyConstFactor3.TextChanged
        If bInitialized Then Call CreateCalcTitle()
    End Sub

    Private Sub cmbDividend_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDividend.SelectedIndexChanged
        CreateCalcTitle()
    End Sub

    Private Sub cmbDivisor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDivisor.SelectedIndexChanged
        CreateCalcTitle()
    End Sub

    Private Sub txtDivisionConstFactor3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDivisionConstFactor3.TextChanged
        If bInitialized Then Call CreateCalcTitle()
    End Sub
    ''' <summary>
    ''' Counts stored calculations of one type; CreateCalcTitle uses it to number default titles
    ''' such as "Aggregation 3".
    ''' </summary>
    Public Function CountCalcType(ByVal ICalType As CalcType) As Integer
        Dim i As Integer
        Dim CalcItem As Object
        For Each CalcItem In Selat.Calcs
            If CType(CalcItem, clsCalculation).IType = ICalType Then
                i += 1
            End If
        Next
        Return i
    End Function
    ''' <summary>
    ''' Must be called before the form is shown, since Load reads bEditCalc. Changes go to the copy
    ''' in Calc and reach the stored item only through CalcSaveAdd.
    ''' </summary>
    Public Sub EditCalc(ByVal ECalcI As clsCalculation, ByVal IECalcIndexI As Integer)
        bEditCalc = True
        ICalcIndex = IECalcIndexI
        ECalcI.CopyTo(Calc)
        ECalcI.CopyTo(OriginalCalc)
        Me.Text = "Edit " & GSubs.Sing(Selat.Desc) & " Calculation: " & ECalcI.Title
    End Sub
    ''' <summary>
    ''' Builds a default title for the current type, trying suffix j = 2, 3 and so on until
    ''' IsTitleOk accepts it. With two aggregations already stored, the first try is "Aggregation
    ''' 3"; if that name is taken, "Aggregation 4" follows.
    ''' </summary>
    Public Sub CreateCalcTitle()
        Dim i, j, IAtr As Integer
        Dim lbl As Label = Nothing
        Dim cmb As ComboBox = Nothing
        Dim bAtrCombo As Boolean = False

        If bTitleEntered Then Exit Sub
        Do
            j += 1
            ' Enabled by default; only the "Create" choices disable it, as each generated
            ' calculation then gets its own title.
            txtTitle.Enabled = True
            Select Case Calc.IType
                Case CalcType.Aggregation
                    Calc.Title = "Aggregation " & (CountCalcType(Calc.IType) + j).ToString
                Case CalcType.Subtraction
                    Calc.Title = "Subtraction " & (CountCalcType(Calc.IType) + j).ToString
                Case CalcType.SumAtribute
                    If cmbValue.SelectedIndex < Selat.NAtVal(IAtrFld) Then
                        If j = 1 Then
                            Calc.Title = "Total " & cmbAtr.Text & ": " & cmbValue.Text
                        Else
                            Calc.Title = "Total " & cmbAtr.Text & ": " & cmbValue.Text & " " & j.ToString
                        End If
                    ElseIf cmbValue.Text.StartsWith("All") Then
                        If j = 1 Then
                            Calc.Title = "All " & GSubs.Plrl(cmbAtr.Text)
                        Else
                            Calc.Title = "All " & GSubs.Plrl(cmbAtr.Text) & j.ToString
                        End If
                        txtTitle.Text = Calc.Title
                    ElseIf cmbValue.Text.StartsWith("Create") Then
                        If j = 1 Then
                            Calc.Title = "Total " & cmbAtr.Text & ": {for each Value}"
                        Else
                            Calc.Title = "Total " & cmbAtr.Text & ": {for each Value} " & j.ToString
                        End If
                        txtTitle.Text = Calc.Title
                        txtTitle.Enabled = False
                    End If
                Case CalcType.SumAtributeCombos
                    ' One part per filled slot; a slot on "Create" adds "{all <plural label>}" and
                    ' disables the title box.
                    Calc.Title = "Total "
                    For i = 1 To NSumAtributeCombos
                        Call GetAtrComboLabelIndex(i, lbl, cmb, IAtr)
                        If cmb.Text.StartsWith("Create") Then
                            bAtrCombo = True
                            Calc.Title &= "{all " & GSubs.Plrl(lbl.Text) & "} "
                        Else
                            Calc.Title &= cmb.Text & " "
                        End If
                    Next
                    If j > 1 Then Calc.Title &= j.ToString
                    txtTitle.Text = Calc.Title
                    If bAtrCombo Then txtTitle.Enabled = False
                Case CalcType.Share
                    If j = 1 Then
                        Calc.Title = cmbMeasure.Text & " Share of " & cmbBaseElement.Text
                    Else
                        Calc.Title = cmbMeasure.Text & " Share of " & cmbBaseElement.Text & " " & j.ToString
                    End If
                Case CalcType.PercentDifference
                    If j = 1 Then
                        Calc.Title = cmbPDMeasure.Text & " % Dif from " & cmbPDBaseElement.Text
                    Else
                        Calc.Title = cmbPDMeasure.Text & " % Dif from " & cmbPDBaseElement.Text & " " & j.ToString
                    End If
                Case CalcType.PercentDifferencePerviousPeriod
                    If j = 1 Then
                        Calc.Title = cmbPDPPMeasure.Text & " % Dif from " & nudPDPPNumPeriodsPrevious.Value.ToString & _
                            GSubs.SingPlrl(" Period", nudPDPPNumPeriodsPrevious.Value) & " Previous"
                    Else
                        Calc.Title = cmbPDPPMeasure.Text & " % Dif from " & nudPDPPNumPeriodsPrevious.Value.ToString & _
                            GSubs.SingPlrl(" Period", nudPDPPNumPeriodsPrevious.Value) & " Previous " & j.ToString
                    End If
                Case CalcType.SumAllSelected
                    If j = 1 Then
                        Calc.Title = "Sum Selected " & Selat.Desc
                    Else
                        Calc.Title = "Sum Selected " & Selat.Desc & " " & j.ToString
                    End If
                Case CalcType.AccumAnElement
                    If j = 1 Then
                        Calc.Title = "Accum " & cmbAccumElement.Text & " Across " & cmbAccumDim.Text
                    Else
                        Calc.Title = "Accum " & cmbAccumElement.Text & " Across " & cmbAccumDim.Text & " " & j.ToString
                    End If
                Case CalcType.Multilply
                    Calc.Title = cmbMultiplyEleFactor1.Text
                    ' cmbMultiplyEleFactor2 has one extra "Unused" item at the end, so its index
                    ' equals factor 1's item count exactly when "Unused" is chosen, and the second
                    ' factor is then left out.
                    If cmbMultiplyEleFactor2.SelectedIndex <> cmbMultiplyEleFactor1.Items.Count Then
                        Calc.Title &= " * " & cmbMultiplyEleFactor2.Text
                    End If
                    ' A constant of 1 adds nothing, so it is left out of the title.
                    If GSubs.ValDbl(txtMultiplyConstFactor3.Text) <> 1 Then
                        Calc.Title &= " * " & txtMultiplyConstFactor3.Text
                    End If
                    If j > 1 Then
                        Calc.Title &= " " & j.ToString
                    End If
                Case CalcType.Division
                    Calc.Title = cmbDividend.Text
                    If cmbDivisor.SelectedIndex <> cmbDividend.Items.Count Then
                        Calc.Title &= " / " & cmbDivisor.Text
                    End If
                    If GSubs.ValDbl(txtDivisionConstFactor3.Text) <> 1 Then
                        Calc.Title &= " * " & txtDivisionConstFactor3.Text
                    End If
                    If j > 1 Then
                        Calc.Title &= " " & j.ToString
                    End If
                Case Else
                    Calc.Title = "Calculation " & (Selat.Calcs.Count() + j).ToString
            End Select
            ' Keeps the 40-character limit that IsTitleOk enforces. A clashing cut title is
            ' shortened to 37 characters plus " " and j, so a suffix of up to two digits still
            ' fits.
            If Calc.Title.Length > 40 Then
                Calc.Title = Calc.Title.Substring(0, 40)
                ' i is reused here only to receive IsTitleOk's problem code.
                If IsTitleOk(Calc.Title, i) = False Then
                    Calc.Title = Strings.Left(Calc.Title, Math.Min(Calc.Title.Length, 37)) & " " & j.ToString
                End If
            End If
            txtTitle.Text = Calc.Title
        Loop Until IsTitleOk(txtTitle.Text, i) = True

    End Sub
    ''' <summary>
    ''' Shows Calc on the tab for its type and loads that tab's controls from it. Stored lists are
    ''' read by GUID key only when the in-memory list is empty, so picks not yet saved are kept. Any
    ''' exception leaves the controls partly filled and asks for the calculation to be redefined.
    ''' </summary>
    Public Sub DisplayCalc()
        Dim i, j As Integer
        Dim Ati As Object
        Dim SelTab As TabPage

        Try
            For Each SelTab In TabControl1.TabPages
                If CInt(SelTab.Tag) = Calc.IType Then
                    ' If this changes the tab, TabControl1_SelectedIndexChanged runs and calls
                    ' DisplayCalc again; because Load sets bTitleEntered before the first call,
                    ' the stored title survives that re-entry.
                    TabControl1.SelectTab(SelTab)
                    Exit For
                End If
            Next
            txtTitle.Text = Calc.Title

            If Calc.IType = CalcType.Aggregation Then
                If Calc.List.Count = 0 Then
                    Calc.GetAggElements(Selat, Calc.Value1.Trim, Calc.List)
                End If

                lbAddList.Items.Clear()
                For Each Ati In Calc.List
                    ' An ID that no longer maps to an element is skipped rather than failing the
                    ' whole display.
                    Try
                        lbAddList.Items.Add(Selat.IDFullTitle(CInt(Ati)))
                    Catch
                    End Try
                Next
            ElseIf Calc.IType = CalcType.Subtraction Then
                If Calc.List.Count = 0 Then
                    Calc.GetAggElements(Selat, Calc.Value1.Trim, Calc.List)
                End If

                lbSubtractAddList.Items.Clear()
                For Each Ati In Calc.List
                    Try
                        lbSubtractAddList.Items.Add(Selat.IDFullTitle(CInt(Ati)))
                    Catch
                    End Try
                Next
                If Calc.List2.Count = 0 Then
                    Calc.GetAggElements(Selat, Calc.Value2.Trim, Calc.List2)
                End If

                lbSubtractSubtractList.Items.Clear()
                For Each Ati In Calc.List2
                    Try
                        lbSubtractSubtractList.Items.Add(Selat.IDFullTitle(CInt(Ati)))
                    Catch
                    End Try
                Next

            ElseIf Calc.IType = CalcType.SumAtribute Then
                If Calc.Value1.Length > 0 Then
                    Try
                        ' Order matters: selecting the attribute refills cmbValue through its
                        ' change handler, and only then can SetValue find the stored value.
                        SetAtr(Calc.Value1)
                        SetValue(Calc.Value2)
                    Catch
                        cmbAtr.SelectedIndex = 0
                        cmbValue.SelectedIndex = 0
                    End Try
                End If
            ElseIf Calc.IType = CalcType.SumAtributeCombos Then
                If Calc.List.Count = 0 Then
                    Calc.GetAtrComboValues(Selat.cnn, Calc.Value1.Trim, Calc.List)
                End If
                If Calc.List2.Count = 0 Then
                    Calc.GetAtrComboValues(Selat.cnn, Calc.Value2.Trim, Calc.List2)
                End If
                ' Refills the slots from the stored attribute names and values and ticks each
                ' attribute in clbAttributes; the ItemCheck that follows finds the attribute
                ' already in a slot and keeps it.
                If Calc.List.Count > 0 Then
                    NSumAtributeCombos = Calc.List.Count
                    For j = 0 To Calc.List.Count - 1
                        SumAtributeCombos(j + 1) = Calc.List(j).ToString
                        Try
                            SetAtrCombo(j + 1, Calc.List(j).ToString, Calc.List2(j).ToString)
                        Catch
                            NSumAtributeCombos = 0
                            clbAttributes.SelectedItems.Clear()
                        End Try
                        For i = 0 To clbAttributes.Items.Count - 1
                            If SumAtributeCombos(j + 1) = clbAttributes.Items(i).ToString Then
                                SelectAttribute(SumAtributeCombos(j + 1))
                                clbAttributes.SetItemChecked(i, True)
                            End If
                        Next
                    Next
                End If
            ElseIf Calc.IType = CalcType.Share Then
                cmbMeasure.SelectedIndex = GSubs.ValIntRange(Calc.Value1, 1, cmbMeasure.Items.Count) - 1

                ' An empty Value2 means no dimension was stored, so the list position of
                ' Selats.IBrnDim, at least 0, is used.
                If Calc.Value2.Trim.Length = 0 Then
                    i = Math.Max(Selats.IBrnDim - 1, 0)
                Else
                    i = GSubs.ValIntRange(Calc.Value2, 1, cmbDim.Items.Count) - 1
                End If

                cmbDim.SelectedIndex = i
                Call LoadShareBaseElements()
            ElseIf Calc.IType = CalcType.PercentDifference Then
                cmbPDMeasure.SelectedIndex = GSubs.ValIntRange(Calc.Value1, 1, cmbPDMeasure.Items.Count) - 1
                cmbPDDim.SelectedIndex = GSubs.ValIntRange(Calc.Value2, 1, cmbPDDim.Items.Count) - 1
                Call LoadPDBaseElements()
            ElseIf Calc.IType = CalcType.PercentDifferencePerviousPeriod Then
                cmbPDPPMeasure.SelectedIndex = GSubs.ValIntRange(Calc.Value1, 1, cmbMeasure.Items.Count) - 1
                If Calc.Value2.Trim.Length = 0 Then
                    ' With no stored dimension, the one-based Selats.ITimeDim becomes a list
                    ' position.
                    i = Selats.ITimeDim - 1
                Else
                    i = GSubs.ValIntRange(Calc.Value2, 1, cmbPDPPDim.Items.Count) - 1
                End If
                cmbPDPPDim.SelectedIndex = i
                nudPDPPNumPeriodsPrevious.Value = GSubs.ValIntRange(Calc.Value3, 1, nudPDPPNumPeriodsPrevious.Maximum)
            ElseIf Calc.IType = CalcType.AccumAnElement Then
                cmbAccumElement.SelectedIndex = GSubs.ValIntRange(Calc.Value1, 1, cmbAccumElement.Items.Count) - 1

                ' Reverses the shift made in btnOk_Click: with ICalcDim = 2, a stored 3 gives i =
                ' 2, then 1, the list position that skips this table's own dimension.
                i = GSubs.ValIntRange(Calc.Value2, 1, cmbAccumDim.Items.Count + 1) - 1
                If i > ICalcDim - 1 Then i = i - 1
                cmbAccumDim.SelectedIndex = i
            ElseIf Calc.IType = CalcType.Multilply Then
                ' The multiply dimension is the measure dimension whenever Selats.IMeasDim is set;
                ' the stored Value1 is used only otherwise.
                i = Selats.IMeasDim - 1
                If i < 0 Then i = GSubs.ValIntRange(Calc.Value1, 1, cmbMultiplyDim.Items.Count) - 1
                cmbMultiplyDim.SelectedIndex = i
                cmbMultiplyEleFactor1.SelectedIndex = GSubs.ValIntRange(Calc.Value2, 1, cmbMultiplyEleFactor1.Items.Count) - 1
                cmbMultiplyEleFactor2.SelectedIndex = GSubs.ValIntRange(Calc.Value3, 1, cmbMultiplyEleFactor2.Items.Count) - 1
                ' Empty Value1 and Value2 mark a calculation never saved, so the second factor
                ' starts at index 1 instead of the first element again.
                If Calc.Value1 = "" And Calc.Value2 = "" And cmbMultiplyEleFactor2.Items.Count > 1 Then

                    cmbMultiplyEleFactor2.SelectedIndex = 1
                End If

                ' A missing or non-numeric constant becomes "1.0", which CreateCalcTitle leaves
                ' out of the title.
                If (IsNumeric(Calc.Value4)) Then
                    txtMultiplyConstFactor3.Text = Calc.Value4
                Else
                    txtMultiplyConstFactor3.Text = "1.0"
                End If
            ElseIf Calc.IType = CalcType.Division Then
                i = Selats.IMeasDim - 1
                If i < 0 Then i = GSubs.ValIntRange(Calc.Value1, 1, cmbDivisionDim.Items.Count) - 1
                cmbDivisionDim.SelectedIndex = i
                cmbDividend.SelectedIndex = GSubs.ValIntRange(Calc.Value2, 1, cmbDividend.Items.Count) - 1
                cmbDivisor.SelectedIndex = GSubs.ValIntRange(Calc.Value3, 1, cmbDivisor.Items.Count) - 1
                If Calc.Value1 = "" And Calc.Value2 = "" And cmbDivisor.Items.Count > 1 Then

                    cmbDivisor.SelectedIndex = 1
                End If

                If (IsNumeric(Calc.Value4)) Then
                    txtDivisionConstFactor3.Text = Calc.Value4
                Else
                    txtDivisionConstFactor3.Text = "1.0"
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Calculation must be redefined.", "Display Calculation Exception")
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Selects the first cmbAtr item whose text matches exactly; with no match the selection is
    ''' left as it was.
    ''' </summary>
    Public Sub SetAtr(ByVal strAtr As String)
        Dim i As Integer

        For i = 0 To cmbAtr.Items.Count - 1
            If cmbAtr.Items(i).ToString = strAtr Then
                cmbAtr.SelectedIndex = i
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills slot icmb (1 to 5): sets its label to the attribute name, loads that attribute's
    ''' values, adds the "Create" choice for a new calculation, selects strVal if present, or index
    ''' 0 when strVal is empty, then rebuilds the title.
    ''' </summary>
    Public Sub SetAtrCombo(ByVal icmb As Integer, ByVal strAtr As String, ByVal strVal As String)
        Dim j, IAtr As Integer
        Dim lbl As Label = Nothing
        Dim cmb As ComboBox = Nothing

        Call GetAtrComboLabelIndex(icmb, lbl, cmb, IAtr)

        lbl.Text = strAtr
        ' Looked up again after the label changes, because GetAtrComboLabelIndex matched the
        ' label's previous text; when titles repeat, the last matching field wins.
        For j = 3 To Selat.NAtFlds - 1
            If lbl.Text = Selat.AtFldTit(j) Then
                IAtr = j
            End If
        Next

        cmb.Items.Clear()

        For j = 1 To Selat.NAtVal(IAtr)
            cmb.Items.Add(Selat.AtVal(j, IAtr))
        Next
        If bEditCalc = False Then
            cmb.Items.Add("Create a Calculation for each Value (except null)")
        End If
        For j = 0 To cmb.Items.Count - 1
            If cmb.Items(j).ToString = strVal Then
                cmb.SelectedIndex = j
                Exit For
            End If
        Next
        If strVal.Length = 0 Then
            cmb.SelectedIndex = 0
        End If
        CreateCalcTitle()

    End Sub

    ''' <summary>
    ''' Returns the current text of slot icmb's value combo.
    ''' </summary>
    Public Function GetAtrValue(ByVal icmb As Integer) As String
        Dim i As Integer
        Dim lbl As Label = Nothing
        Dim cmb As ComboBox = Nothing

        Call GetAtrComboLabelIndex(icmb, lbl, cmb, i)

        Return cmb.Text

    End Function

    ''' <summary>
    ''' Empties slot icmb so it shows no attribute or values.
    ''' </summary>
    Public Sub ClearAtrCombo(ByVal icmb As Integer)
        Dim i As Integer
        Dim lbl As Label = Nothing
        Dim cmb As ComboBox = Nothing

        Call GetAtrComboLabelIndex(icmb, lbl, cmb, i)

        lbl.Text = ""
        cmb.Items.Clear()

    End Sub

    ''' <summary>
    ''' Maps slot numbers 1 to 4 to their label and combo pair and any other number to pair 5, then
    ''' sets IAtr to the attribute field whose title equals the label text. IAtr is left as passed
    ''' when no title matches.
    ''' </summary>
    Public Sub GetAtrComboLabelIndex(ByVal icmb As Integer, ByRef lbl As Label, ByRef cmb As ComboBox, ByRef IAtr As Integer)
        Dim j As Integer
        Select Case icmb
            Case 1
                lbl = lblAtr1
                cmb = cmbValue1
            Case 2
                lbl = lblAtr2
                cmb = cmbValue2
            Case 3
                lbl = lblAtr3
                cmb = cmbValue3
            Case 4
                lbl = lblAtr4
                cmb = cmbValue4
            Case Else
                lbl = lblAtr5
                cmb = cmbValue5
        End Select
        For j = 3 To Selat.NAtFlds - 1
            If lbl.Text = Selat.AtFldTit(j) Then
                IAtr = j
            End If
        Next
    End Sub

#Region "  controls  "
    ''' <summary>
    ''' Selects the first cmbValue item whose text matches exactly; with no match the selection is
    ''' left as it was.
    ''' </summary>
    Public Sub SetValue(ByVal strValue As String)
        Dim i As Integer

        For i = 0 To cmbValue.Items.Count - 1
            If cmbValue.Items(i).ToString = strValue Then
                cmbValue.SelectedIndex = i
                Exit Sub
            End If
        Next

    End Sub

#End Region

#Region "  Eletab  "
    ''' <summary>
    ''' Builds the element picker used by the aggregation and subtraction buttons. It loads only
    ''' rows whose ID is below NElmtNonCalc + ICalcIndex; with 10 plain elements and ICalcIndex 3,
    ''' IDs up to 12. The second column is the description field, and calculations are switched off
    ''' inside the picker.
    ''' </summary>
    Public Sub CreateEletab(ByRef EleTab As clsMDAEleTab)
        Dim sSSQL As String
        Dim myOleDbDataAdapter As OleDb.OleDbDataAdapter
        Dim dt As System.Data.DataTable
        Dim NCol, i As Integer
        Dim sFldDesc(), sFldName() As String
        Dim Iwidth() As Integer

        sSSQL = "Select * from [" & Selat.TableNameOnly & "]  Where " & _
            Selat.TableNameOnly & "_ID < " & (Selat.NElmtNonCalc + ICalcIndex).ToString

        myOleDbDataAdapter = New OleDb.OleDbDataAdapter(sSSQL, Selat.cnn)
        dt = New System.Data.DataTable
        myOleDbDataAdapter.Fill(dt)

        EleTab = New clsMDAEleTab
        EleTab.bDateTrunc = True
        EleTab.bSaveHierInfo = True
        EleTab.bMDABtnVisible = False


        EleTab.IDimNumber = Selat.IDimNumber

        NCol = dt.Columns.Count

        ReDim sFldDesc(1)
        ' Field names are kept one-based: sFldName(i) holds column i - 1, and index 0 is unused.
        ReDim sFldName(NCol + 1)

        sFldDesc(1) = dt.Columns(1).ColumnName
        For i = 1 To NCol
            sFldName(i) = dt.Columns(i - 1).ColumnName
        Next
        ReDim Iwidth(NCol)
        EleTab.TabSetup(Selat.cnn, dt, "", Selat.TableNameOnly, Selat.TableNameOnly & "_ID", 1, sFldDesc, NCol, sFldName, Iwidth)
        EleTab.Helpfile = Selat.Helpfile
        EleTab.IHelpOn = 1

        EleTab.CalculationsOn = False
    End Sub
#End Region

    ''' <summary>
    ''' Fills the Share base-element combo from the table of the dimension chosen in cmbDim. It
    ''' reselects the stored one-based Value3 when that is a valid position, otherwise index 0, then
    ''' rebuilds the title.
    ''' </summary>
    Public Sub LoadShareBaseElements()
        Dim i As Integer
        Dim j As Integer = 0
        Dim BEleTab As clsMDAEleTab

        BEleTab = Selats.Itm(cmbDim.SelectedIndex + 1)
        cmbBaseElement.Items.Clear()
        For i = 1 To BEleTab.NElmt
            cmbBaseElement.Items.Add(BEleTab.IDFullTitle(i))
        Next
        j = 0
        If IsNumeric(Calc.Value3) Then
            j = Convert.ToInt32(Calc.Value3) - 1
            If j < 0 Or j >= cmbBaseElement.Items.Count Then j = 0
        End If
        cmbBaseElement.SelectedIndex = j
        CreateCalcTitle()
    End Sub

    ''' <summary>
    ''' Same as LoadShareBaseElements, for the percent-difference tab and cmbPDDim.
    ''' </summary>
    Public Sub LoadPDBaseElements()
        Dim i As Integer
        Dim j As Integer = 0
        Dim BEleTab As clsMDAEleTab

        BEleTab = Selats.Itm(cmbPDDim.SelectedIndex + 1)
        cmbPDBaseElement.Items.Clear()
        For i = 1 To BEleTab.NElmt
            cmbPDBaseElement.Items.Add(BEleTab.IDFullTitle(i))
        Next
        j = 0
        If IsNumeric(Calc.Value3) Then
            j = Convert.ToInt32(Calc.Value3) - 1
            If j < 0 Or j >= cmbPDBaseElement.Items.Count Then j = 0
        End If
        cmbPDBaseElement.SelectedIndex = j
        CreateCalcTitle()
    End Sub

    ''' <summary>
    ''' Shows or hides tabs and fills every type's controls before any calculation is shown. The
    ''' attribute tabs need more than three attribute fields. The Share, percent-difference,
    ''' multiply and divide controls are filled only when ICalcDim equals the measure dimension.
    ''' Element lists stop at NEleNonCalcs, the plain elements plus the calculations before this
    ''' one.
    ''' </summary>
    Public Sub SetupCalcTypeMenus()
        Dim i As Integer
        Dim NEleNonCalcs As Integer = Selat.NElmtNonCalc + ICalcIndex - 1
        Dim Selat1 As clsMDAEleTab = Nothing
        Dim LoopTab As clsMDAEleTab

        cmbAtr.Items.Clear()
        If Selat.NAtFlds > 3 Then
            If TabControl1.TabPages.Contains(tSum) = False Then TabControl1.TabPages.Add(tSum)
            For i = 3 To Selat.NAtFlds - 1
                cmbAtr.Items.Add(Selat.AtFldTit(i))
            Next
            cmbAtr.SelectedIndex = 0
        ElseIf TabControl1.TabPages.Contains(tSum) Then
            TabControl1.TabPages.Remove(tSum)
        End If

        clbAttributes.Items.Clear()
        If Selat.NAtFlds > 3 Then
            If TabControl1.TabPages.Contains(tSumAtributeCombos) = False Then TabControl1.TabPages.Add(tSumAtributeCombos)
            For i = 3 To Selat.NAtFlds - 1
                clbAttributes.Items.Add(Selat.AtFldTit(i))
            Next
        ElseIf TabControl1.TabPages.Contains(tSumAtributeCombos) Then
            TabControl1.TabPages.Remove(tSumAtributeCombos)
        End If

        ' All five attribute slots start empty; DisplayCalc or SelectAttribute fills them later.
        For i = 1 To 5
            ClearAtrCombo(i)
        Next

        lblAccumElement.Text = GSubs.Sing(Selat.Desc) & " to Accumulate:"

        cmbAccumElement.Items.Clear()
        For i = 1 To NEleNonCalcs
            cmbAccumElement.Items.Add(Selat.IDFullTitle(i))
        Next
        cmbAccumElement.SelectedIndex = 0

        cmbAccumDim.Items.Clear()
        ' This table's own dimension is left out, which is the reason for the index shift around
        ' ICalcDim.
        For Each LoopTab In Selats.colEleTabs
            If LoopTab.Desc <> Selat.Desc Then
                cmbAccumDim.Items.Add(LoopTab.Desc)
            End If
        Next
        cmbAccumDim.SelectedIndex = 0

        If Selats.IMeasDim = ICalcDim Then
            If TabControl1.TabPages.Contains(tShare) = False Then TabControl1.TabPages.Add(tShare)
            If TabControl1.TabPages.Contains(tPercentDifference) = False Then TabControl1.TabPages.Add(tPercentDifference)
            If TabControl1.TabPages.Contains(tPercentDiffPreviousPeriod) = False Then TabControl1.TabPages.Add(tPercentDiffPreviousPeriod)

            Selat1 = Selats.Itm(Selats.IMeasDim)
            cmbMeasure.Items.Clear()
            For i = 1 To NEleNonCalcs
                cmbMeasure.Items.Add(Selat1.IDFullTitle(i))
            Next
            cmbMeasure.SelectedIndex = 0
            cmbDim.Items.Clear()
            For Each LoopTab In Selats.colEleTabs
                cmbDim.Items.Add(LoopTab.Desc)
            Next
            cmbDim.SelectedIndex = 0
            ' IBrnDim is one-based, and 0 means none, in which case the first dimension stays
            ' selected.
            If Selats.IBrnDim > 0 Then cmbDim.SelectedIndex = Selats.IBrnDim - 1
            cmbPDMeasure.Items.Clear()
            For i = 1 To NEleNonCalcs
                cmbPDMeasure.Items.Add(Selat1.IDFullTitle(i))
            Next
            cmbPDMeasure.SelectedIndex = 0
            cmbPDDim.Items.Clear()
            For Each LoopTab In Selats.colEleTabs
                cmbPDDim.Items.Add(LoopTab.Desc)
            Next
            cmbPDDim.SelectedIndex = 0
            cmbPDPPMeasure.Items.Clear()
            For i = 1 To NEleNonCalcs
                cmbPDPPMeasure.Items.Add(Selat1.IDFullTitle(i))
            Next
            cmbPDPPMeasure.SelectedIndex = 0
            cmbPDPPDim.Items.Clear()
            For Each LoopTab In Selats.colEleTabs
                cmbPDPPDim.Items.Add(LoopTab.Desc)
            Next
            cmbPDPPDim.SelectedIndex = 0

            cmbMultiplyDim.Items.Clear()
            For Each LoopTab In Selats.colEleTabs
                cmbMultiplyDim.Items.Add(LoopTab.Desc)
            Next
            cmbMultiplyDim.SelectedIndex = Selats.IMeasDim - 1

            cmbMultiplyEleFactor1.Items.Clear()
            cmbMultiplyEleFactor2.Items.Clear()
            For i = 1 To NEleNonCalcs
                cmbMultiplyEleFactor1.Items.Add(Selat1.IDFullTitle(i))
                cmbMultiplyEleFactor2.Items.Add(Selat1.IDFullTitle(i))
            Next
            ' Only the second factor can be "Unused"; CreateCalcTitle detects it by comparing
            ' against factor 1's item count.
            cmbMultiplyEleFactor2.Items.Add("Unused")
            cmbMultiplyEleFactor1.SelectedIndex = 0
            cmbMultiplyEleFactor2.SelectedIndex = 0
            If cmbMultiplyEleFactor2.Items.Count > 1 Then
                cmbMultiplyEleFactor2.SelectedIndex = 1
            End If
            txtMultiplyConstFactor3.Text = "1.0"

            cmbDivisionDim.Items.Clear()
            For Each LoopTab In Selats.colEleTabs
                cmbDivisionDim.Items.Add(LoopTab.Desc)
            Next
            cmbDivisionDim.SelectedIndex = Selats.IMeasDim - 1

            cmbDividend.Items.Clear()
            cmbDivisor.Items.Clear()
            For i = 1 To NEleNonCalcs
                cmbDividend.Items.Add(Selat1.IDFullTitle(i))
                cmbDivisor.Items.Add(Selat1.IDFullTitle(i))
            Next
            cmbDividend.SelectedIndex = 0
            cmbDivisor.SelectedIndex = 0
            If cmbDivisor.Items.Count > 1 Then
                cmbDivisor.SelectedIndex = 1
            End If
            txtDivisionConstFactor3.Text = "1.0"

        Else
            If TabControl1.TabPages.Contains(tShare) Then TabControl1.TabPages.Remove(tShare)
            If TabControl1.TabPages.Contains(tPercentDifference) Then TabControl1.TabPages.Remove(tPercentDifference)
            If TabControl1.TabPages.Contains(tPercentDiffPreviousPeriod) Then TabControl1.TabPages.Remove(tPercentDiffPreviousPeriod)
            If TabControl1.TabPages.Contains(tMultiply) Then TabControl1.TabPages.Remove(tMultiply)
            If TabControl1.TabPages.Contains(tDivide) Then TabControl1.TabPages.Remove(tDivide)
        End If
    End Sub
    ''' <summary>
    ''' Adds an attribute to the next free slot and loads its values, unless five are already chosen
    ''' or it is already in a slot. The limit matches the five label and combo pairs and slots 1 to
    ''' 5 of SumAtributeCombos.
    ''' </summary>
    Private Sub SelectAttribute(ByVal AtrSelected As String)
        Dim i As Integer

        If clbAttributes.SelectedItems.Count() = 5 Or NSumAtributeCombos = 5 Then
            MsgBox("Max number of Attributes already Selected.", MsgBoxStyle.Information, "Max Attributes Already Selected.")
            Exit Sub
        End If

        For i = 1 To NSumAtributeCombos
            If SumAtributeCombos(i) = AtrSelected Then Exit Sub
        Next

        NSumAtributeCombos += 1
        SumAtributeCombos(NSumAtributeCombos) = AtrSelected
        Call SetAtrCombo(NSumAtributeCombos, AtrSelected, "")
    End Sub
    ''' <summary>
    ''' Works on Calc.Title, cutting it to 37 characters and adding " " and a counter until
    ''' IsTitleOk accepts it. Each try starts from the previous result, so a short "Total Region:
    ''' East" goes to "Total Region: East 1", then "Total Region: East 1 2".
    ''' </summary>
    Private Sub MakeUniqueTitle(ByRef Title As String)
        Dim i, IProblem As Integer
        i = 0
        Do While IsTitleOk(Calc.Title, IProblem) = False
            i += 1
            Calc.Title = Strings.Left(Calc.Title, Math.Min(Calc.Title.Length, 37)) & " " & i.ToString
        Loop
    End Sub
End Class
End Namespace
