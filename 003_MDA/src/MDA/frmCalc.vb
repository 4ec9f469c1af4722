Imports EvroVan

Namespace MDA
Public Class frmCalc

    Public SelAts As clsMDAEleTabs
    Public Selat As clsMDAEleTab
    Public et As clsMDAEleTab
    Public NDim As Integer
    Public IDim As Integer
    Public I As Integer
    Public ICalcDimFlg() As Integer
    Public NseCan() As Integer

    Private Sub frmCalc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' form load event
        Dim tp As TabPage
        Dim iCalc As Integer
        Dim Calc As clsCalculation
        ' remove any Tab pages remaining in control
        If TabControl1.Controls.Count > 0 Then
            For iCalc = TabControl1.Controls.Count - 1 To 0 Step -1
                TabControl1.Controls.RemoveAt(iCalc)
            Next
        End If
        ' for each dimension add a tab page and a chart control to the Tab control
        NDim = 0
        ' Adding the first tab page selects it and raises SelectedIndexChanged on Mono (not on
        ' Windows) before ICalcDimFlg exists; the handler is attached once the pages are in.
        RemoveHandler TabControl1.SelectedIndexChanged, AddressOf TabControl1_SelectedIndexChanged
        For Each et In SelAts.colEleTabs
            NDim = NDim + 1
            ' add tab page and chart parameters
            tp = New TabPage(et.Desc)
            tp.ToolTipText = "Select " & GSubs.Plrl(et.Desc)
            TabControl1.Controls.Add(tp)
            If et.Desc = Selat.Desc Then
                IDim = NDim
            End If
            ' set initial state for calculations, added and edited
            For Each Calc In et.Calcs
                Calc.bAdded = False
                Calc.bEdited = False
            Next
        Next  ' next dimension to be loaded
        ' Both arrays run from 0 to NDim; btnOk indexes ICalcDimFlg by IDimNumber, so that number
        ' must fall in this range.
        ReDim Me.ICalcDimFlg(NDim)
        ReDim Me.NseCan(NDim)
        AddHandler TabControl1.SelectedIndexChanged, AddressOf TabControl1_SelectedIndexChanged
        Resize_Redraw()
        ' IDim counts from 1, while SelectTab takes a 0-based index.
        TabControl1.SelectTab(IDim - 1)
        '' initialize the calculation listbox
        LoadCalcs()
        ' show warning alert msg
        If SelAts.bFlagChangeHistoryMessage Then
            MessageBox.Show("Deleting or Altering Existing Calculations, can potentially alter the 'Change History' of previous plots displayed during this session.", "Potential Change History Alteration Message.")
            ' The warning is shown once, then the shared flag is cleared.
            SelAts.bFlagChangeHistoryMessage = False
        End If
    End Sub

    Private Sub frmCalc_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Resize_Redraw()
    End Sub
    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' switch dimensions
        Selat = SelAts.Itm(TabControl1.SelectedIndex + 1)
        LoadCalcs()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Abandon calculations
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' close
        For Each et In SelAts.colEleTabs
            If ICalcDimFlg(et.IDimNumber) = 1 Then
                ' Only dimensions whose list was loaded in this dialog are saved.
                et.PutCalcs(False)
            End If
        Next
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' add a new calculation
        Dim frmcd As New frmCalcDef(Me, Selat, SelAts)
        ' set calculation as first, last, next - will be for dimension linked chart
        frmcd.ICalcDim = TabControl1.SelectedIndex + 1
        frmcd.ShowDialog()
        frmcd.Dispose()
        Selat.PutCalcs(True)
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        ' edit curent calculation definition
        Dim ICalc As Integer
        If Me.GetCalcIndex(ICalc) Then
            Dim frmcd As New frmCalcDef(Me, Selat, SelAts)
            ' set calculation as first, last, next - will be for dimension linked chart, depends on their are non Yr subset levels
            frmcd.ICalcDim = TabControl1.SelectedIndex + 1
            ' The listbox index counts from 0, while Calcs counts from 1.
            frmcd.EditCalc(Selat.Calcs(ICalc + 1), ICalc + 1)
            frmcd.ShowDialog()
            frmcd.Dispose()
            Selat.PutCalcs(False)
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' remove currnet calculation definition
        ' we need to take care to ensure that any calculations further on that reference this calculation, need to be corrected
        ' we will go through any or multiply calcs and redifine them if necessary
        Dim Calc As clsCalculation
        Dim ICalc As Integer
        Dim NCalcID As Integer
        Dim NElmtID As Integer
        Dim NElmtIDO As Integer
        Dim I As Integer
        Dim J As Integer
        Dim ElmtID As Integer
        If GetCalcIndex(ICalc) Then
            ' assume calc exists
            NCalcID = ICalc + 1
            ' Calculations follow the non-calculation elements, so with 10 non-calculation
            ' elements, deleting calculation 3 removes element 13.
            Calc = Selat.Calcs(NCalcID)
            ' clear old relalship tables for restricted subtraction calculations (used to get actuals)
            ' assume it's an aggregate or subtract
            If Calc.IType = CalcType.Aggregation Or Calc.IType = CalcType.Subtraction Or Calc.IType = CalcType.SumAtributeCombos Then
                ' The relationship tables are cleared while the calculation is still held, before
                ' it leaves the collection.
                Calc.ClearOut(Selat.cnn)
            End If
            ' take it out of the collection
            Selat.Calcs.Remove(NCalcID)
            ' clean up
            NElmtID = Selat.NElmtNonCalc + NCalcID
            ' remove this elements from any m=selections or deselection
            If NElmtID <= Selat.NElmt Then
                ' NElmtIDO is set only inside this test, so the renumbering below compares against
                ' its earlier value otherwise.
                NElmtIDO = Selat.FindCalcIDPos(NElmtID)
                If Selat.IseF(NElmtIDO) Then
                    For I = 1 To Selat.Nse
                        If Selat.Ise(I) = NElmtIDO Then
                            Selat.RemSel(I)
                            Exit For
                        End If
                    Next
                End If
            End If
            ' to reflect change in position of the elements, lower the reference index by one for any element that's higher than the deleted calculations element index, and set IseF flags to false
            For J = 1 To Selat.Nse
                If Selat.Ise(J) > NElmtIDO Then
                    Selat.IseF(Selat.Ise(J)) = False
                    Selat.Ise(J) = Selat.Ise(J) - 1
                End If
            Next
            ' now set IsF flags to true for all selected elements
            For J = 1 To Selat.Nse
                If Selat.Ise(J) >= NElmtIDO Then
                    Selat.IseF(Selat.Ise(J)) = True
                End If
            Next
            ' now if the dimension is a triangle dimension, we need to correct any =,/ *-refs in calcs the other way
            If Selat.IDimNumber = SelAts.IMeasDim Then
                ' After the removal, index NCalcID holds the calculation that followed the deleted
                ' one, so only later calculations are checked.
                For I = NCalcID To Selat.Calcs.Count
                    Calc = Selat.Calcs(I)
                    If Calc.IType = CalcType.Share Or Calc.IType = CalcType.PercentDifference Or Calc.IType = CalcType.PercentDifferencePerviousPeriod Or Calc.IType = CalcType.AccumAnElement Then
                        ElmtID = GSubs.ValInt(Calc.Value1)
                        If ElmtID >= NElmtID Then
                            Calc.Value1 = (ElmtID - 1).ToString
                        End If
                    ElseIf Calc.IType = CalcType.Multilply Or Calc.IType = CalcType.Division Then
                        ElmtID = GSubs.ValInt(Calc.Value2)
                        If ElmtID >= NElmtID Then
                            Calc.Value2 = (ElmtID - 1).ToString
                        End If
                        ElmtID = GSubs.ValInt(Calc.Value3)
                        If ElmtID >= NElmtID Then
                            Calc.Value3 = (ElmtID - 1).ToString
                        End If
                    End If
                Next I
            End If
            ' The element lists of later aggregation, subtraction and attribute-combo calculations
            ' are rebuilt after this save, from the renumbered values.
            Selat.PutCalcs(False)
            For I = NCalcID To Selat.Calcs.Count
                Calc = Selat.Calcs(I)
                If Calc.IType = CalcType.Aggregation Then
                    Calc.GetAggElements(Selat, Calc.Value1.Trim, Calc.List)
                ElseIf Calc.IType = CalcType.Subtraction Then
                    Calc.GetAggElements(Selat, Calc.Value1.Trim, Calc.List)
                    Calc.GetAggElements(Selat, Calc.Value2.Trim, Calc.List2)
                ElseIf Calc.IType = CalcType.SumAtributeCombos Then
                    Calc.GetAtrComboValues(Selat.cnn, Calc.Value1.Trim, Calc.List)
                    Calc.GetAtrComboValues(Selat.cnn, Calc.Value2.Trim, Calc.List2)
                End If
            Next
            LoadCalcs()
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Help file help
        HP.HelpNamespace = Selat.Helpfile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Calculations")
    End Sub

    Public Sub LoadCalcs()
        ' load the listbox with the calculations of this dimension
        Dim Calc As clsCalculation
        ' Marks the current dimension as visited, for the save in btnOk.
        ICalcDimFlg(TabControl1.SelectedIndex + 1) = 1
        Me.Text = GSubs.Sing(Selat.Desc) & " Calculations"
        lbCalcs.Items.Clear()
        If Selat.Calcs.Count > 0 Then
            For Each Calc In Selat.Calcs
                ' put the calc title in the listbox
                lbCalcs.Items.Add(Calc.Title)
            Next
        End If
    End Sub
    Public Sub Resize_Redraw()
        ' resize or redraw - allow for Tabdefinitions
        Dim Optop As Integer
        TabControl1.SetBounds(Me.ClientRectangle.Left, Me.ClientRectangle.Top, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        Optop = 0
        If TabControl1.Controls.Count > 0 Then
            ' The group box starts two tab-header heights down, below the headers, and is placed
            ' only once a tab exists.
            Optop = TabControl1.GetTabRect(0).Height * 2
            GroupBox1.SetBounds(0, Optop, TabControl1.Width, TabControl1.Height - Optop)
            GroupBox1.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Returns the 0-based listbox index in Index, even when the result is False. With exactly one
    ''' calculation, that calculation is selected without asking.
    ''' </summary>
    Public Function GetCalcIndex(ByRef Index As Integer) As Boolean
        ' Sets IsOK depending on calc conditions
        ' if only 1 calculation, sets ListBox with calc 1 selected 
        Dim isOK As Boolean
        isOK = False
        If lbCalcs.Items.Count <= 0 Then
            MessageBox.Show("No Calculations are currently Defined.", "No Calculations Defined")
        ElseIf lbCalcs.Items.Count = 1 Then
            lbCalcs.SelectedIndex = 0
            isOK = True
        ElseIf lbCalcs.SelectedIndex < 0 Then
            MessageBox.Show("No Calculation is currently Selected.", "No Calculation Selected")
        Else
            isOK = True
        End If
        Index = lbCalcs.SelectedIndex
        Return isOK
    End Function
End Class
End Namespace
