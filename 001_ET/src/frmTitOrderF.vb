' Lets the user choose which attribute fields of the element table object Selat are sorted on and
' which are displayed, and set four option flags. Load fills two checked lists from Selat and
' checks its current sort and display fields. Checking an item adds its title to lbSelOrd or
' lbSelDsp, so those lists keep the order in which items were checked. OK maps the selected titles
' back to field indices, compares them with Selat, and calls SetDisplay and SetSort only when
' something differs.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Friend Class frmTitOrderF
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set to 1 on load and cleared only when OK commits, so closing by Cancel or the window leaves
	''' it 1.
	''' </summary>
	Public ICancel As Integer
	Public Selat As ET.clsETEleTab
	Public NAtSrt, NAtDsp, IChanged As Integer
	Private IAtSrt() As Integer
	Private IAtDsp() As Integer
	Dim IHierVal, IncludeFldName, ISepNodesLeaves, ILVAvail As Integer
	Dim NAvlSrt As Integer
	''' <summary>
	''' Maps a 1-based position in lbAvlOrd to its field index, because display-only fields are left
	''' out of that list; if field 2 is display-only, position 2 maps to field 3.
	''' </summary>
	Dim IAvlSrt() As Integer
	Dim ISelMode As Integer
	Dim bDateTrunc As Boolean
	Private Sub TitOrderF_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim MX, Ifnd, i, NSel, k As Integer
		Call Form_Center(Me)
		MX = btnOK.Width \ 2
		NSel = 2 + Selat.IHelpOn
		' Centres NSel buttons with gaps of half a button width, and Help counts as a third button
		' when help is on; with form width 600 and buttons 100 wide, three buttons start at (600 -
		' (300 + 100)) \ 2 = 100.
		btnOK.Left = (Me.Width - ((NSel * btnOK.Width) + ((NSel - 1) * MX))) \ 2
		btnCancel.Left = btnOK.Left + btnOK.Width + MX
		btnHelp.Left = btnCancel.Left + btnOK.Width + MX
		btnHelp.Visible = Selat.IHelpOn
		ICancel = 1
		IChanged = 0
		lbAvlOrd.Items.Clear()
		ReDim IAvlSrt(Selat.NAtFlds + 1)
		lbAvlOrd.Items.Clear()
		lbAvlDsp.Items.Clear()
		NAvlSrt = 0
		For i = 1 To Selat.NAtFlds
			If Selat.DspOnly(i) = 0 Then
				NAvlSrt = NAvlSrt + 1
				IAvlSrt(NAvlSrt) = i
				lbAvlOrd.Items.Add(Selat.AtFldTit(i), False)
			End If
			lbAvlDsp.Items.Add(Selat.AtFldTit(i), False)
		Next i
		' Entry NAtFlds+1 appears only in the display list; OK always appends it as the last sort
		' key.
		lbAvlDsp.Items.Add(Selat.AtFldTit(Selat.NAtFlds + 1), False)
		' Each SetItemChecked here fires lbAvlOrd_ItemCheck, which fills lbSelOrd in Selat's
		' stored sort order.
		For k = 1 To Selat.NAtrSrt
			Ifnd = 0
			For i = 1 To NAvlSrt
				If Selat.IAtrSrtP(k) = IAvlSrt(i) Then
					Ifnd = 1
					Exit For
				End If
			Next i
			' After Exit For, i holds the matched 1-based position; with no match the loop leaves
			' i at NAvlSrt+1, so the Ifnd guard is needed.
			If Ifnd = 1 Then lbAvlOrd.SetItemChecked(i - 1, True)
		Next k
		For k = 1 To Selat.NAtrDsp
			Ifnd = 0
			' lbAvlDsp holds every field in index order, so a matched i is also the list position.
			For i = 1 To Selat.NAtFlds + 1
				If Selat.IAtrDspP(k) = i Then
					Ifnd = 1
					Exit For
				End If
			Next i
			If Ifnd = 1 Then lbAvlDsp.SetItemChecked(i - 1, True)
		Next k
		IHierVal = Selat.IHierOn
		chkHierOn.CheckState = IHierVal
		IncludeFldName = Selat.IncludeFldName
		chkIncAtName.CheckState = IncludeFldName
		ISepNodesLeaves = Selat.ISepNodesLeaves
		chkSepNodesContents.CheckState = ISepNodesLeaves
		ILVAvail = Selat.ILVAvail
		chklv.CheckState = ILVAvail
	End Sub
	
	Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub
	
	Private Sub btnHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnHelp.Click
        Me.HP.HelpNamespace = Selat.Helpfile
        System.Windows.Forms.Help.ShowHelp(Me, Me.HP.HelpNamespace, HelpNavigator.KeywordIndex, "External Element Table Organize")
    End Sub
	
	
	Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chklv.CheckStateChanged
        ' Stores the check state's integer value, 0 for unchecked and 1 for checked.
        ILVAvail = Math.Abs(CInt(chklv.CheckState))
    End Sub
	
	Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
		Dim IFound As Integer
		Dim i, k As Integer
		Dim IPromptHier As Integer
		ReDim IAtSrt(Selat.NAtFlds + 1)
		ReDim IAtDsp(Selat.NAtFlds + 1)
		NAtSrt = 0
		' Titles are matched back by equality, so the first field with an equal title supplies the
		' index.
		For i = 1 To lbSelOrd.Items.Count
			NAtSrt = NAtSrt + 1
			For k = 1 To lbAvlOrd.Items.Count
				If lbSelOrd.Items(i - 1) = lbAvlOrd.Items(k - 1) Then
					IAtSrt(NAtSrt) = IAvlSrt(k)
					Exit For
				End If
			Next k
		Next i
		' The name entry is always the last sort key, so NAtSrt is at least 1 and the hierarchy
		' test below uses < 2 to mean no user sort fields.
		NAtSrt = NAtSrt + 1
		IAtSrt(NAtSrt) = Selat.NAtFlds + 1 'Always Add Name
		NAtDsp = 0
		IFound = 0
		For i = 1 To lbSelDsp.Items.Count
			NAtDsp = NAtDsp + 1
			For k = 1 To lbAvlDsp.Items.Count
				If lbSelDsp.Items(i - 1) = lbAvlDsp.Items(k - 1) Then
					' k is the field index directly, since lbAvlDsp lists all fields in order;
					' IFound records whether the name entry was chosen.
					IAtDsp(NAtDsp) = k
					If k = Selat.NAtFlds + 1 Then
						IFound = 1
					End If
					Exit For
				End If
			Next k
		Next i
		' Asks at most once per Selat, because bNameAsked is set whatever the answer.
		If IFound = 0 And Not Selat.bNameAsked And Not Selat.bAskNameOff Then
			IPromptHier = MsgBox("Add the " & Selat.AtFldTit(Selat.NAtFlds + 1) & " to the Display List?", vbYesNo, "Add the " & Selat.AtFldTit(Selat.NAtFlds + 1) & "?")
			Selat.bNameAsked = True
			If IPromptHier = vbYes Then
				NAtDsp = NAtDsp + 1
				IAtDsp(NAtDsp) = Selat.NAtFlds + 1
				' Index NAtFlds is the name entry's zero-based position; checking it also runs
				' lbAvlDsp_ItemCheck.
				lbAvlDsp.SetItemChecked(Selat.NAtFlds, True)
			End If
		End If
		' An empty display list falls back to the name entry alone.
		If NAtDsp = 0 Then
			NAtDsp = NAtDsp + 1
			IAtDsp(NAtDsp) = Selat.NAtFlds + 1
		End If
		' Unchecks hierarchy and keeps the form open without saving anything, so the user must
		' press OK again.
		If chkHierOn.Checked And NAtSrt < 2 Then
			MessageBox.Show("No Sort Attributes have been selected.  Therefore hierarchy will be turned off.", "No Sort Attributes selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
			chkHierOn.Checked = False
		Else
            ' Any difference in count or order of sort or display fields, or in three of the
            ' flags, marks a change; the hierarchy flag is written but never sets IChanged.
            If NAtSrt <> Selat.NAtrSrt Then IChanged = 1
            For i = 1 To NAtSrt
                If IAtSrt(i) <> Selat.IAtrSrtP(i) Then IChanged = 1
            Next i
			If NAtDsp <> Selat.NAtrDsp Then IChanged = 1
			For i = 1 To NAtDsp
                If IAtDsp(i) <> Selat.IAtrDspP(i) Then IChanged = 1
            Next i
			IHierVal = Math.Abs(Convert.ToInt32(chkHierOn.Checked))
			IncludeFldName = Math.Abs(Convert.ToInt32(chkIncAtName.Checked))
			ISepNodesLeaves = Math.Abs(Convert.ToInt32(chkSepNodesContents.Checked))
			ILVAvail = Math.Abs(Convert.ToInt32(chklv.Checked))
			If Selat.IncludeFldName <> IncludeFldName Then IChanged = 1
			If Selat.ISepNodesLeaves <> ISepNodesLeaves Then IChanged = 1
			If Selat.ILVAvail <> ILVAvail Then IChanged = 1
			If IChanged <> 0 Then
				' When selections exist the user may discard them through SetZeroSel before the
				' new display and sort are applied.
				If Selat.Nse > 0 Then
					If MessageBox.Show("Preserve the current Selections?" & ControlChars.CrLf, "Keep Current Selections?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Call Selat.SetZeroSel()
				End If
				Call Selat.SetDisplay(NAtDsp, IAtDsp)
				Call Selat.SetSort(NAtSrt, IAtSrt)
			End If
			' The flags are written back whether or not anything changed.
			Selat.IHierOn = IHierVal
			Selat.IncludeFldName = IncludeFldName
			Selat.ISepNodesLeaves = ISepNodesLeaves
			Selat.ILVAvail = ILVAvail
			Selat.IChanged = IChanged
			ICancel = 0
			Me.Close()
		End If
	End Sub

	Private Sub btnOrdSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrdSelectAll.Click
		Dim i As Integer
		' Checking each item runs lbAvlOrd_ItemCheck, which appends newly checked titles to
		' lbSelOrd in list order.
		For i = 1 To lbAvlOrd.Items.Count
			lbAvlOrd.SetItemChecked(i - 1, True)
		Next
	End Sub

	Private Sub btnOrdUnSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrdUnSelectAll.Click
		Dim i As Integer
		For i = 1 To lbAvlOrd.Items.Count
			lbAvlOrd.SetItemChecked(i - 1, False)
		Next
	End Sub

	''' <summary>
	''' ItemCheck fires before the state changes, so an item not yet in CheckedItems is being
	''' checked and is added to lbSelOrd; otherwise it is removed, keeping lbSelOrd free of
	''' duplicates.
	''' </summary>
	Private Sub lbAvlOrd_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbAvlOrd.ItemCheck
		Dim i, Ifnd As Integer
		Dim bUnchecked As Boolean = True
		For Each selectedItem As Object In lbAvlOrd.CheckedItems
			If selectedItem = lbAvlOrd.Items(e.Index) Then bUnchecked = False
		Next
		If bUnchecked Then 'add it to sort order
			Ifnd = 0
			For i = 1 To lbSelOrd.Items.Count
				If lbAvlOrd.Items(e.Index) = lbSelOrd.Items(i - 1) Then Ifnd = 1
			Next i
			If Ifnd = 0 Then lbSelOrd.Items.Add(lbAvlOrd.Items(e.Index)) 'New Sort Field not there...add it
		Else      'remove it from sort order
			Ifnd = 0
			For i = 1 To lbSelOrd.Items.Count
				If lbAvlOrd.Items(e.Index) = lbSelOrd.Items(i - 1) Then Ifnd = 1
			Next i
			If Ifnd = 1 Then lbSelOrd.Items.Remove(lbAvlOrd.Items(e.Index)) 'Sort Field there...remove it
		End If
	End Sub

	''' <summary>
	''' Same logic as lbAvlOrd_ItemCheck, keeping lbSelDsp in the order items were checked.
	''' </summary>
	Private Sub lbAvlDsp_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbAvlDsp.ItemCheck
		Dim i, Ifnd As Integer
		Dim bUnchecked As Boolean = True
		For Each selectedItem As Object In lbAvlDsp.CheckedItems
			If selectedItem = lbAvlDsp.Items(e.Index) Then
                bUnchecked = False
            End If
		Next
		If bUnchecked Then      'add it to display
			Ifnd = 0
			For i = 1 To lbSelDsp.Items.Count
				If lbAvlDsp.Items(e.Index) = lbSelDsp.Items(i - 1) Then Ifnd = 1
			Next i
			If Ifnd = 0 Then lbSelDsp.Items.Add(lbAvlDsp.Items(e.Index)) 'New Dispay Field not there...add it
		Else                   'remove it from display
			Ifnd = 0
			For i = 1 To lbSelDsp.Items.Count
				If lbAvlDsp.Items(e.Index) = lbSelDsp.Items(i - 1) Then Ifnd = 1
			Next i
			If Ifnd = 1 Then lbSelDsp.Items.Remove(lbAvlDsp.Items(e.Index)) 'New Dispay Field there...remove it
		End If

	End Sub

	Private Sub btnDspSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDspSelectAll.Click
		Dim i As Integer
		For i = 1 To lbAvlDsp.Items.Count
			lbAvlDsp.SetItemChecked(i - 1, True)
		Next
	End Sub

	''' <summary>
	''' Unchecking each item removes its title from lbSelDsp through lbAvlDsp_ItemCheck.
	''' </summary>
	Private Sub btnDspUnSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDspUnSelectAll.Click
		Dim i As Integer
		For i = 1 To lbAvlDsp.Items.Count
			lbAvlDsp.SetItemChecked(i - 1, False)
		Next
	End Sub
End Class
