' Lets the user choose which table columns to export to Excel, which of them to aggregate, which
' sort levels get subtotals, whether only totals are written, and how many decimal places are
' used. Setup must run before the form is shown: it copies the stored choices from the shared
' clsETEleTab into the lists, and Load reads Selat as well. Checking a column in clbColumns fires
' clbColumns_ItemCheck, which keeps lbSelected and clbAgg in step. btnOK_Click writes the final
' choices back into Selat as 1-based index arrays.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports System.Math
Imports System.Windows.Forms


Public Class frmExcelExport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Class-level loop counters shared by several handlers. clbColumns_ItemCheck declares its own
    ''' i, so loops here that call SetItemChecked keep their counter when that event fires.
    ''' </summary>
    Dim i, j, IOk As Integer
    Public blnEECancel As Boolean
    Public Selat As clsETEleTab

    ''' <summary>
    ''' Centres two or three equally wide buttons in grpOkCancel, with a gap of half a button width.
    ''' Example: width 80 with IHelpOn 1 gives k=3 and a span of 3*80+2*40=320; in a 400-wide group
    ''' OK sits at 40, Cancel at 160 and Help at 280.
    ''' </summary>
    Private Sub Export_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        blnEECancel = False
        Dim d As Integer
        d = btnOK.Width \ 2
        Dim k As Integer
        k = 2 + Selat.IHelpOn
        btnOK.Left = (grpOkCancel.Width - (k * btnOK.Width + (k - 1) * d)) \ 2
        btnCancel.Left = btnOK.Left + btnOK.Width + d
        ' Help is placed using btnOK.Width, so all three buttons are assumed to be the same width.
        btnHelp.Left = btnCancel.Left + btnOK.Width + d

        If Selat.IHelpOn Then
            btnHelp.Visible = True
        Else
            btnHelp.Visible = False
        End If
    End Sub
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim j As Integer
        j = clbColumns.Items.Count
        For i = 1 To j
            clbColumns.SetItemChecked(i - 1, True)
        Next
    End Sub
    Private Sub btnUnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnSelectAll.Click
        Dim j As Integer
        j = clbColumns.Items.Count
        For i = 1 To j
            clbColumns.SetItemChecked(i - 1, False)
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        blnEECancel = True
    End Sub
    ''' <summary>
    ''' The order of lbSelected, not the order of the columns, decides the order of IEESel and so
    ''' the export column order. Each title is matched to its 1-based position in TabTits.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim s As String

        Selat.NEESel = 0

        For i = 1 To lbSelected.Items.Count
            s = lbSelected.Items(i - 1).ToString
            For j = 1 To Selat.NTabTits
                If Selat.TabTits(j) = s Then
                    Selat.NEESel += 1
                    Selat.IEESel(Selat.NEESel) = j
                End If
            Next
        Next
        ' NEESel is already 0 at this point. Answering No leaves the form open without a
        ' DialogResult, so the user can go on choosing.
        If Selat.NEESel = 0 Then
            If MessageBox.Show("No Fields are selected." & Chr(13) & Chr(10) & "Do you want to select all Fields?", "No Fields Selected.", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.Yes Then
                For j = 1 To Selat.NTabTits
                    Selat.NEESel += 1
                    Selat.IEESel(Selat.NEESel) = j
                Next
            Else
                Exit Sub
            End If
        End If

        Selat.NAgg = 0
        For i = 1 To clbAgg.Items.Count
            If clbAgg.GetItemChecked(i - 1) Then
                For j = 1 To Selat.NTabTits
                    If (clbAgg.Items(i - 1) = Selat.TabTits(j)) Then
                        Selat.NAgg += 1
                        Selat.IAgg(Selat.NAgg) = j
                    End If
                Next
            End If
        Next
        ' Stores list positions, not TabTits indices: 1 is Grand Total and position k+1 is the
        ' k-th sort attribute added in Setup.
        Selat.NAggGrp = 0
        For i = 1 To clbAggGrp.Items.Count
            If clbAggGrp.GetItemChecked(i - 1) Then
                Selat.NAggGrp += 1
                Selat.IAggGrp(Selat.NAggGrp) = i
            End If
        Next
        '   If Totals Only is checked, then must have an aggregate.
        If Selat.NAgg = 0 And ((chkTotalsOnly.Checked = True)) Then
            ' The form stays open here, so the user must press OK again. The totals option and the
            ' decimal places are saved only on the path that closes the form.
            MessageBox.Show("No Aggregate Fields are selected, but Totals Only option has been checked." & Chr(13) & Chr(10) & _
                            "This will not result in any records.  Totals Only option will be reset.", "No Aggregate Fields Selected.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            chkTotalsOnly.Checked = False
        Else
            Selat.bTotalsOnly = chkTotalsOnly.Checked
            Selat.NEEDecPlc = CInt(nudDecPlc.Value)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Order matters here. Columns are checked before aggregates are restored, because each check
    ''' fills lbSelected and clbAgg through ItemCheck, and the aggregate loop can only tick titles
    ''' that already exist in clbAgg.
    ''' </summary>
    Public Sub Setup(ByRef et As clsETEleTab)
        Selat = et
        blnEECancel = False
        chkTotalsOnly.Checked = Selat.bTotalsOnly
        chkJustNum.Checked = Selat.bEEJustNum
        nudDecPlc.Value = Selat.NEEDecPlc

        clbAggGrp.Items.Clear()
        clbAggGrp.Items.Add("Grand Total", False)

        ' The group list holds NAtrSrt items: Grand Total plus NAtrSrt-1 sort attribute titles.
        For i = 1 To Selat.NAtrSrt - 1
            clbAggGrp.Items.Add(Selat.AtFldTit(Selat.IAtrSrt(i)), False)
        Next
        ' Clamps stored group choices to the last list position. For example, with NAtrSrt=3 a
        ' stored IAggGrp of 5 becomes 3, which ticks the second sort title.
        If Selat.NAggGrp > Selat.NAtrSrt Then Selat.NAggGrp = Selat.NAtrSrt
        For i = 1 To Selat.NAggGrp
            If Selat.IAggGrp(i) > Selat.NAtrSrt Then Selat.IAggGrp(i) = Selat.NAtrSrt
            clbAggGrp.SetItemChecked(Selat.IAggGrp(i) - 1, True)
        Next

        For i = 1 To Selat.NTabTits
            clbColumns.Items.Add(Selat.TabTits(i), False)
        Next
        ' With no stored selection, every column is checked in table order. Otherwise the stored
        ' indices are checked in IEESel order, which rebuilds lbSelected in the previous export
        ' order. Indices outside 1..item count are skipped.
        If Selat.NEESel = 0 Then
            For i = 1 To Selat.NTabTits
                clbColumns.SetItemChecked(i - 1, True)
            Next
        Else
            For i = 1 To Selat.NEESel
                If Selat.IEESel(i) <= clbColumns.Items.Count And _
                Selat.IEESel(i) > 0 Then clbColumns.SetItemChecked(Selat.IEESel(i) - 1, True)
            Next
        End If

        For i = 1 To Selat.NAgg
            For j = 1 To clbAgg.Items.Count
                If clbAgg.Items(j - 1) = Selat.TabTits(Selat.IAgg(i)) Then
                    'now set this to selected
                    clbAgg.SetItemChecked(j - 1, True)
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes. So an item not yet in CheckedItems is being
    ''' checked, and one already in it is being unchecked.
    ''' </summary>
    Private Sub clbColumns_ItemCheck(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.ItemCheckEventArgs) _
                                    Handles clbColumns.ItemCheck
        'check to see if item that was checked is in listbox for additive fields
        'if so, then need to add it, otherwise take it off

        Dim i, k, inarrind As Integer
        Dim item As Object
        Dim bItemMatch As Boolean


        inarrind = e.Index + 1
        bItemMatch = True

        For Each item In clbColumns.CheckedItems
            If item = clbColumns.Items(e.Index) Then
                bItemMatch = False
            End If
        Next

        If bItemMatch = True Then
            k = 0
            For i = 1 To lbSelected.Items.Count
                If clbColumns.Items(e.Index) = lbSelected.Items(i - 1) Then
                    k = 1
                End If
            Next
            If k = 0 Then
                lbSelected.Items.Add(clbColumns.Items(e.Index))
                ' e.Index is used as a DT column index, so clbColumns must list titles in
                ' DT.Columns order. The column is offered for aggregation when chkJustNum is off,
                ' or when its type code from ISetFldTyp is 1 or 3.
                If (Not chkJustNum.Checked) Or ISetFldTyp(Selat.DT.Columns(inarrind - 1).DataType.Name) = 1 _
                   Or ISetFldTyp(Selat.DT.Columns(inarrind - 1).DataType.Name) = 3 Then clbAgg.Items.Add(clbColumns.Items(e.Index), False)
            End If
        Else
            k = 0
            For i = 1 To lbSelected.Items.Count
                If clbColumns.Items(e.Index) = lbSelected.Items(i - 1) Then
                    k = 1
                End If
            Next
            If k = 1 Then
                ' Unchecking removes the title from both lists. The k test prevents removing a
                ' title that was never added.
                lbSelected.Items.Remove(clbColumns.Items(e.Index))
                clbAgg.Items.Remove(clbColumns.Items(e.Index))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds clbAgg for the new chkJustNum state. It keeps only titles that are in lbSelected
    ''' and pass the type filter, and it re-ticks those that were ticked before. The rebuilt list
    ''' follows clbColumns order, not lbSelected order.
    ''' </summary>
    Private Sub chkJustNum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJustNum.CheckedChanged

        Dim i, k, n As Integer
        Dim b As Boolean
        Dim b1 As Boolean

        ' The list is rebuilt from scratch and keeps the checks the user has in clbAgg now.
        Dim prevAgg As New System.Collections.ArrayList(clbAgg.CheckedItems)
        clbAgg.Items.Clear()
        For i = 1 To clbColumns.Items.Count
            If (Not chkJustNum.Checked) Or ISetFldTyp(Selat.DT.Columns(i - 1).DataType.Name) = 1 _
                    Or ISetFldTyp(Selat.DT.Columns(i - 1).DataType.Name) = 3 Then
                b = prevAgg.Contains(clbColumns.Items(i - 1))
                'only do it if it is checked in Selected
                b1 = False
                For k = 1 To lbSelected.Items.Count
                    If Selat.IAgg(k) = i Then b1 = True
                Next

                n = 0
                For k = 1 To lbSelected.Items.Count
                    If lbSelected.Items(k - 1) = clbColumns.Items(i - 1) Then
                        n = 1
                    End If
                Next

                If n = 1 Then
                    clbAgg.Items.Add(clbColumns.Items(i - 1), b)
                End If
            End If
        Next
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = Selat.Helpfile
        System.Windows.Forms.Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Excel Export")
    End Sub

    Private Sub ExcelExport_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        i = 1
    End Sub

    ''' <summary>
    ''' Unchecking everything first empties lbSelected through ItemCheck. The sort columns, given by
    ''' IAtrSrtP, are then appended in sort order.
    ''' </summary>
    Private Sub btnSelectSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectSort.Click
        Dim j As Integer
        j = clbColumns.Items.Count
        For i = 1 To j
            clbColumns.SetItemChecked(i - 1, False)
        Next
        'and then set the sort ones from array now
        For i = 1 To Selat.NAtrSrt - 1
            clbColumns.SetItemChecked((Selat.IAtrSrtP(i)) - 1, True)
        Next
    End Sub

    ''' <summary>
    ''' Adds to the current selection every column whose type code is 1 or 3, the same test the
    ''' chkJustNum filter uses. Other columns keep their current state.
    ''' </summary>
    Private Sub btnSelBinary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelBinary.Click
        Dim i, j As Integer
        j = clbColumns.Items.Count
        For i = 1 To j
            If (ISetFldTyp(Selat.DT.Columns(i - 1).DataType.Name) = 1) _
              Or (ISetFldTyp(Selat.DT.Columns(i - 1).DataType.Name) = 3) Then
                clbColumns.SetItemChecked(i - 1, True)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Position 1 is Grand Total, so selecting all groups also asks for a grand total.
    ''' </summary>
    Private Sub btnAggGrpSelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggGrpSelAll.Click
        Dim j As Integer
        j = clbAggGrp.Items.Count
        For i = 1 To j
            clbAggGrp.SetItemChecked(i - 1, True)
        Next

    End Sub

    Private Sub btnAggGrpUnSelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggGrpUnSelAll.Click
        Dim j As Integer
        j = clbAggGrp.Items.Count
        For i = 1 To j
            clbAggGrp.SetItemChecked(i - 1, False)
        Next
    End Sub
End Class
