Imports System.ComponentModel
Namespace MDA
Public Class ExcelExport
    Private i, j, IOk As Integer
    Public blnEECancel As Boolean
    Public Selat As clsMDAEleTab
    Private Sub Export_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnEECancel = False
        Dim ll, lsp As Integer
        'Calculate ll
        lsp = btnOK.Width \ 2
        ll = 2 + Selat.IHelpOn
        ' Centers ll buttons with ll-1 gaps of half a button width. Example: group width 294,
        ' button width 63, gap 31; with ll of 3 the row is 251 wide, so OK starts at 21.
        btnOK.Left = (grpOkCancel.Width - (ll * btnOK.Width + (ll - 1) * lsp)) \ 2
        btnCancel.Left = btnOK.Left + btnOK.Width + lsp
        btnHelp.Left = btnCancel.Left + btnOK.Width + lsp
        btnHelp.Visible = Selat.IHelpOn
    End Sub
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click

        'This routine selects all items through loop

        Dim ClbCnt As Integer
        ClbCnt = clbColumns.Items.Count
        For i = 1 To ClbCnt
            ' Each SetItemChecked raises ItemCheck, which keeps lbSelected and clbAgg in step.
            clbColumns.SetItemChecked(i - 1, True)
        Next
    End Sub
    Private Sub btnUnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnSelectAll.Click

        'This routine unselects all items through loop

        Dim ClbCnt As Integer
        ClbCnt = clbColumns.Items.Count
        For i = 1 To ClbCnt
            clbColumns.SetItemChecked(i - 1, False)
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        blnEECancel = True
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim fld As String
        Dim ClbSelCnt, ClbSelcolCnt, ClbAggCnt, AGrpCnt As Integer
        'Rebuild Selat.IEESel
        Selat.NEESel = 0
        'Item by item
        ClbSelCnt = lbSelected.Items.Count
        ' IEESel is rebuilt in lbSelected order, the order the user checked columns, not column
        ' order. A title that matches several TabTits entries adds each of their 1-based indices.
        For i = 1 To ClbSelCnt
            'x in lbSelected
            fld = lbSelected.Items(i - 1)
            'Check against all the title names
            For j = 1 To Selat.NTabTits
                'If we have a hit
                If Selat.TabTits(j) = fld Then
                    'Add it to the IEESel array
                    Selat.NEESel += 1
                    Selat.IEESel(Selat.NEESel) = j
                End If
            Next j
        Next

        'If no columns are selected

        If Selat.NEESel = 0 Then
            If MessageBox.Show("No columns are selected." & vbCrLf & "Do you want to select all columns?", "No Columns Selected.", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                'Add all the titles to the IEESel array
                For j = 1 To Selat.NTabTits
                    Selat.NEESel += 1
                    Selat.IEESel(Selat.NEESel) = j
                Next j
            Else
                ' Leaves the dialog open with NEESel at 0.
                Exit Sub
            End If
        End If

        'Rebuild Selat.IAgg
        Selat.NAgg = 0
        'Item by item Aggregate list box
        ClbAggCnt = clbAgg.Items.Count
        For i = 1 To ClbAggCnt
            'If the item is seleted, then 
            If clbAgg.GetItemChecked(i - 1) Then
                'Loop through the titles looking for it
                For j = 1 To Selat.NTabTits
                    'Once its found, then add that titles index to IAgg
                    If clbAgg.Items(i - 1) = Selat.TabTits(j) Then
                        Selat.NAgg += 1
                        Selat.IAgg(Selat.NAgg) = j
                    End If
                Next j
            End If
        Next i

        'Rebuild Selat.IAggGrp
        Selat.NAggGrp = 0
        'Item by item Aggregate list box
        AGrpCnt = clbAggGrp.Items.Count
        For i = 1 To AGrpCnt
            'If the item is seleted, then 
            If clbAggGrp.GetItemChecked(i - 1) Then
                Selat.NAggGrp += 1
                ' Stores the 1-based list position, not an attribute index. Position 1 is Grand
                ' Total, and position k+1 is IAtrSrt(k).
                Selat.IAggGrp(Selat.NAggGrp) = i
            End If
        Next i

        If Selat.NAgg = 0 And chkTotalsOnly.Checked Then
            MessageBox.Show("No Aggregate Columns are selected, but Totals Only option has been checked." & vbCrLf & "This will not result in any records.  Totals Only option will be reset.", "No Aggregate Columns Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            chkTotalsOnly.Checked = False
            ' Leaves the dialog open so the user can review. NEESel, NAgg and NAggGrp have already
            ' been rewritten.
            Exit Sub
        End If
        Selat.bTotalsOnly = chkTotalsOnly.Checked
        Selat.NEEDecPlc = nudDecPlc.Value

        ' btnOK has no DialogResult of its own, unlike btnCancel, so the result is set here.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Sub Setup(ByRef et As clsMDAEleTab)
        ' Selat must be set before the controls below, because their change events read it.
        Selat = et
        blnEECancel = False
        'Set Controls first
        chkTotalsOnly.Checked = Selat.bTotalsOnly
        ' This raises chkJustNum_CheckedChanged while clbColumns is still empty, which only clears
        ' clbAgg.
        chkJustNum.Checked = Selat.bEEJustNum
        ' NumericUpDown throws if NEEDecPlc is outside its 0 to 4 range.
        nudDecPlc.Value = Selat.NEEDecPlc
        'Aggregate Group By list
        clbAggGrp.Items.Clear()
        clbAggGrp.Items.Add("Grand Total", False)
        ' The list holds NAtrSrt items: Grand Total plus NAtrSrt-1 sort attributes.
        For i = 1 To Selat.NAtrSrt - 1
            clbAggGrp.Items.Add(Selat.AtFldTit(Selat.IAtrSrt(i)), False)
        Next i
        ' Clamps to the last list position. Example: NAtrSrt 4 gives 4 items, so a stored 6
        ' becomes 4 and checks index 3.
        If Selat.NAggGrp > Selat.NAtrSrt Then Selat.NAggGrp = Selat.NAtrSrt
        For i = 1 To Selat.NAggGrp
            If Selat.IAggGrp(i) > Selat.NAtrSrt Then Selat.IAggGrp(i) = Selat.NAtrSrt
            clbAggGrp.SetItemChecked(Selat.IAggGrp(i) - 1, True)
        Next i
        'Exported Column list
        For i = 1 To Selat.NTabTits
            clbColumns.Items.Add(Selat.TabTits(i), False)
        Next i
        'Selected list
        'Default to all or specific
        If Selat.NEESel = 0 Then
            'Default to all
            For i = 1 To Selat.NTabTits
                ' Each check raises ItemCheck, which fills lbSelected and clbAgg before the
                ' aggregate loop below.
                clbColumns.SetItemChecked(i - 1, True)
            Next i
        Else
            'Selected
            For i = 1 To Selat.NEESel
                ' Skips stored indices outside 1 to Count.
                If Selat.IEESel(i) <= clbColumns.Items.Count And Selat.IEESel(i) > 0 Then
                    clbColumns.SetItemChecked(Selat.IEESel(i) - 1, True)
                End If
            Next i
        End If
        'Aggregate Column List
        For i = 1 To Selat.NAgg
            For j = 1 To clbAgg.Items.Count
                ' IAgg entries not in clbAgg stay unchecked, so OK drops them.
                If clbAgg.Items(j - 1) = Selat.TabTits(Selat.IAgg(i)) Then
                    clbAgg.SetItemChecked(j - 1, True)
                End If
            Next
        Next i

    End Sub

    Private Sub clbColumns_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbColumns.ItemCheck
        Dim ITit, IFnd, CBI As Integer
        Dim addIt As Boolean
        'Main check routine
        'e.index+1 is the data column that has been checked.

        ITit = e.Index + 1

        'Determine if it's an add or delete
        addIt = True
        For Each chk As Object In clbColumns.CheckedItems
            ' ItemCheck fires before the state changes. An item already in CheckedItems is
            ' therefore being unchecked.
            If chk = clbColumns.Items(e.Index) Then addIt = False
        Next

        If addIt Then
            IFnd = 0
            'Search process
            'First search to see if it's already selected
            For CBI = 1 To lbSelected.Items.Count
                If clbColumns.Items(e.Index) = lbSelected.Items(CBI - 1) Then IFnd = 1
            Next
            If IFnd = 0 Then
                lbSelected.Items.Add(clbColumns.Items(e.Index))
                'Change of event logic to be OR statement vs AND statement.
                If (Not chkJustNum.Checked) Or (ISetFldTyp(Selat.DT.Columns(ITit - 1).DataType.Name) = 1) Or ISetFldTyp(Selat.DT.Columns(ITit - 1).DataType.Name) = 3 Then
                    clbAgg.Items.Add(clbColumns.Items(e.Index), False)
                End If
            End If
        Else
            IFnd = 0
            'Search process
            'First search to see if it's already selected
            For CBI = 1 To lbSelected.Items.Count
                If clbColumns.Items(e.Index) = lbSelected.Items(CBI - 1) Then IFnd = 1
            Next
            If IFnd = 1 Then
                lbSelected.Items.Remove(clbColumns.Items(e.Index))
                clbAgg.Items.Remove(clbColumns.Items(e.Index))
            End If
        End If

    End Sub

    Private Sub chkJustNum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJustNum.CheckedChanged
        Dim ICol, ClbAggCnt As Integer
        Dim bOK As Boolean
        'Reload Aggregate list box.
        Dim prevAgg As New System.Collections.ArrayList(clbAgg.CheckedItems)
        clbAgg.Items.Clear()
        ClbAggCnt = clbColumns.Items.Count
        For ICol = 1 To ClbAggCnt
            If clbColumns.GetItemChecked(ICol - 1) AndAlso ((Not chkJustNum.Checked) Or (ISetFldTyp(Selat.DT.Columns(ICol - 1).DataType.Name) = 1) Or ISetFldTyp(Selat.DT.Columns(ICol - 1).DataType.Name) = 3) Then
                ' Keep the ticks the user currently has in the aggregate list.
                bOK = prevAgg.Contains(clbColumns.Items(ICol - 1))
                clbAgg.Items.Add(clbColumns.Items(ICol - 1), bOK)
            End If
        Next
    End Sub


    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = Selat.Helpfile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Excel Export")
    End Sub

    Private Sub ExcelExport_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        i = 1
    End Sub
End Class
End Namespace
