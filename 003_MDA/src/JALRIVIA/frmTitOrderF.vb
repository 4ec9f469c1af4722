' Lets the user pick which attribute fields sort the element table and which are displayed, in
' what order, plus flags for hierarchy, field names, separating nodes and leaves, and the lv
' option. On load it reads the current settings from Selat, fills two checklist boxes of available
' fields and checks those already in use. Checking an item appends it to the matching selected
' list, so each selected list keeps the order in which items were checked. OK maps the selected
' titles back to field numbers, compares them and the flags with Selat's values, pushes changes
' through SetDisplay and SetSort, and closes. The caller reads ICancel and IChanged after the form
' closes.
Option Strict Off
Option Explicit On

Namespace JALRIVIA
Friend Class frmTitOrderF
    Inherits System.Windows.Forms.Form
    'For module 'Selection Menu Mod', returns cancelled status
    Public ICancel As Integer ' 0= ok; 1=cancel
    ''' <summary>
    ''' Late bound under Option Strict Off and must be set before the form loads; field number
    ''' NAtFlds + 1 is the element name entry.
    ''' </summary>
    Public Selat As Object
    Public NAtSrt As Integer
    Public NAtDsp As Integer
    Public IChanged As Integer

    ''' <summary>
    ''' Both vectors are 1-based with slot 0 unused, and are sized in OK to NAtFlds + 2 entries.
    ''' </summary>
    Private IAtSrt() As Integer
    Private IAtDsp() As Integer



    Private IHierVal As Integer
    Private IncludeFldName As Integer
    Private ISepNodesLeaves As Integer
    Private ILVAvail As Integer
    Private NAvlSrt As Integer '# attributes available for sort
    ''' <summary>
    ''' Maps a 1-based position in lbAvlOrd to a field number, because display-only fields are left
    ''' out of that list; with field 2 display-only, IAvlSrt(1) = 1 and IAvlSrt(2) = 3.
    ''' </summary>
    Private IAvlSrt() As Integer
    Private ISelMode As Integer
    Private bDateTrunc As Boolean

    ''' <summary>
    ''' ICancel is still 1 from Load, so nothing is written back to Selat.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        'Return cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnHelp.Click
        Me.HP.HelpNamespace = Selat.Helpfile
        Help.ShowHelp(Me, Me.HP.HelpNamespace, HelpNavigator.KeywordIndex, "Element Table Organize")
    End Sub

    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chklv.CheckStateChanged
        ILVAvail = Math.Abs(chklv.CheckState)
    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        'Load Sort order vector
        'Load Display order vector
        ReDim IAtSrt(Selat.NAtFlds + 1)
        ReDim IAtDsp(Selat.NAtFlds + 1)
        NAtSrt = 0
        Dim i As Integer, l As Integer, j As Integer

        ' Titles are matched by text, so if two fields share a title the first one found is used.
        For i = 1 To lbSelOrd.Items.Count
            NAtSrt = NAtSrt + 1
            For l = 1 To lbAvlOrd.Items.Count
                If lbSelOrd.Items.Item(i - 1) = lbAvlOrd.Items.Item(l - 1) Then
                    IAtSrt(NAtSrt) = IAvlSrt(l)
                    Exit For
                End If
            Next l
        Next i
        ' The element name field is always appended as the last sort key, so NAtSrt is at least 1;
        ' two chosen sort fields give NAtSrt = 3.
        NAtSrt = NAtSrt + 1
        IAtSrt(NAtSrt) = Selat.NAtFlds + 1
        NAtDsp = 0
        Dim iShowName As Integer = 0
        For i = 1 To lbSelDsp.Items.Count
            NAtDsp = NAtDsp + 1
            For l = 1 To lbAvlDsp.Items.Count
                If lbSelDsp.Items.Item(i - 1) = lbAvlDsp.Items.Item(l - 1) Then
                    ' lbAvlDsp holds every field in field order with the element name last, so the
                    ' list position is the field number itself.
                    IAtDsp(NAtDsp) = l
                    If l = Selat.NAtFlds + 1 Then iShowName = 1
                    Exit For
                End If
            Next l
        Next i
        ' The question is asked at most once per Selat because bNameAsked is set regardless of the
        ' answer, and never when bAskNameOff is set.
        If iShowName = 0 And Selat.bNameAsked = False And Not Selat.bAskNameOff Then
        i = MsgBox("Add the " & Selat.AtFldTit(Selat.NAtFlds + 1) & " to the Display List?", MsgBoxStyle.YesNo, "Add the " & Selat.AtFldTit(Selat.NAtFlds + 1) & "?")
        Selat.bNameAsked = True
            If i = MsgBoxResult.Yes Then
                NAtDsp = NAtDsp + 1
                IAtDsp(NAtDsp) = Selat.NAtFlds + 1
                ' Checking the item raises lbAvlDsp_ItemCheck, which also adds the name to
                ' lbSelDsp so both lists agree.
                lbAvlDsp.SetItemChecked(Selat.NAtFlds, True)
            End If
        End If
        ' The display list is never left empty; it falls back to the element name alone.
        If NAtDsp = 0 Then
            NAtDsp = NAtDsp + 1
            IAtDsp(NAtDsp) = Selat.NAtFlds + 1
        End If
        '
        If chkHierOn.Checked = True And NAtSrt < 2 Then
            ' NAtSrt < 2 means only the appended element name is present. The box is unchecked and
            ' the form stays open with nothing committed, so the user must press OK again.
            MessageBox.Show("No Sort Attributes have been selected.  Therefore hierarchy will be turned off.", "No Sort Attributes selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            chkHierOn.Checked = False
            Exit Sub
        End If
        'Reset new if needed

        If (NAtSrt <> Selat.NAtrSrt) Then IChanged = 1
        ' Any difference in count or in any position against Selat's previous vectors marks the
        ' settings as changed.
        For j = 1 To NAtSrt
            If IAtSrt(j) <> Selat.IAtrSrtP(j) Then
                IChanged = 1
            End If
        Next j
        If (NAtDsp <> Selat.NAtrDsp) Then IChanged = 1
        For j = 1 To NAtDsp
            If IAtDsp(j) <> Selat.IAtrDspP(j) Then
                IChanged = 1
            End If
        Next j
        ' Flags are stored as 0 or 1 integers to match the properties they are compared with.
        IHierVal = Math.Abs(Convert.ToInt32(chkHierOn.Checked))
        IncludeFldName = Math.Abs(Convert.ToInt32(chkIncAtName.Checked))
        ISepNodesLeaves = Math.Abs(Convert.ToInt32(chkSepNodesContents.Checked))
        ILVAvail = Math.Abs(Convert.ToInt32(chklv.Checked))
        If (Selat.IncludeFldName <> IncludeFldName) Then IChanged = 1
        If (Selat.ISepNodesLeaves <> ISepNodesLeaves) Then IChanged = 1
        If (Selat.ILVAvail <> ILVAvail) Then IChanged = 1
        ' A change to the hierarchy flag alone does not set IChanged; IHierOn is written back
        ' either way.
        If IChanged Then
            Selat.SetDisplay(NAtDsp, IAtDsp)
            Selat.SetSort(NAtSrt, IAtSrt)
        End If
        Selat.IHierOn = IHierVal
        Selat.IncludeFldName = IncludeFldName
        Selat.ISepNodesLeaves = ISepNodesLeaves
        Selat.ILVAvail = ILVAvail
        Selat.IChanged = IChanged
        ICancel = 0
        Me.Close()
    End Sub

    Private Sub TitOrderF_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer, J As Integer, k As Integer, l As Integer, dx As Integer
        clsSelMenuMod1.Form_Center(Me)
        l = btnOK.Width \ 2
        ' Lays out 2 buttons, or 3 when IHelpOn is 1, with gaps of half a button width and centres
        ' the group; buttons 80 wide give 3 * 80 + 2 * 40 = 320, so left = (Width - 320) \ 2.
        i = 2 + Selat.IHelpOn
        btnOK.Left = (Me.Width - (i * btnOK.Width + (i - 1) * l)) \ 2
        btnCancel.Left = btnOK.Left + btnOK.Width + l
        btnHelp.Left = btnCancel.Left + btnOK.Width + l
        btnHelp.Visible = Selat.IHelpOn
        ICancel = 1
        IChanged = 0
        lbAvlOrd.Items.Clear()
        ReDim IAvlSrt(Selat.NAtFlds + 1)
        lbAvlOrd.Items.Clear()
        lbAvlDsp.Items.Clear()
        NAvlSrt = 0
        ' Fields with a nonzero DspOnly value can be displayed but never sorted on.
        For J = 1 To Selat.NAtFlds
            If Selat.DspOnly(J) = 0 Then
                NAvlSrt = NAvlSrt + 1
                IAvlSrt(NAvlSrt) = J
                lbAvlOrd.Items.Add(Selat.AtFldTit(J), False)
            End If
            lbAvlDsp.Items.Add(Selat.AtFldTit(J), False)
        Next J
        lbAvlDsp.Items.Add(Selat.AtFldTit(Selat.NAtFlds + 1), False) 'add element name

        ' After Exit For, i - 1 is the 0-based list index. Checking raises lbAvlOrd_ItemCheck, so
        ' lbSelOrd is rebuilt in the saved sort order; saved fields that are no longer sortable
        ' are skipped.
        For J = 1 To Selat.NAtrSrt
            k = 0
            For i = 1 To NAvlSrt
                If Selat.IAtrSrtP(J) = IAvlSrt(i) Then
                    k = 1
                    Exit For
                End If
            Next i
            If k = 1 Then
                lbAvlOrd.SetItemChecked(i - 1, True)
            End If
        Next J
        'make sure element name is selected
        For J = 1 To Selat.NAtrDsp
            k = 0
            ' A saved display field beyond NAtFlds + 1 is not found and stays unchecked.
            For i = 1 To Selat.NAtFlds + 1
                If Selat.IAtrDspP(J) = i Then
                    k = 1
                    Exit For
                End If
            Next i
            If k = 1 Then
                lbAvlDsp.SetItemChecked(i - 1, True)
            End If
        Next J

        ' The stored 0 and 1 values map to the Unchecked and Checked states.
        IHierVal = Selat.IHierOn
        chkHierOn.CheckState = IHierVal
        IncludeFldName = Selat.IncludeFldName
        chkIncAtName.CheckState = IncludeFldName
        ISepNodesLeaves = Selat.ISepNodesLeaves
        chkSepNodesContents.CheckState = ISepNodesLeaves
        ILVAvail = Selat.ILVAvail
        chklv.CheckState = ILVAvail
    End Sub

    Private Sub btnOrdSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrdSelectAll.Click
        'Select All of the things
        Dim i As Integer
        ' Each change raises lbAvlOrd_ItemCheck, so newly checked items are appended in list order
        ' after those already selected, and existing entries are not duplicated.
        For i = 1 To lbAvlOrd.Items.Count
            lbAvlOrd.SetItemChecked(i - 1, True)
        Next i
    End Sub

    Private Sub btnOrdUnSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrdUnSelectAll.Click
        'Unselect All of th things
        Dim i As Integer
        For i = 1 To lbAvlOrd.Items.Count
            lbAvlOrd.SetItemChecked(i - 1, False)
        Next i
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the state changes, so an item still found in CheckedItems is being
    ''' unchecked and is removed from lbSelOrd; otherwise it is added if not already there.
    ''' </summary>
    Private Sub lbAvlOrd_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbAvlOrd.ItemCheck
        Dim i As Integer, iAdd As Integer
        Dim bCheck As Boolean = True

        For Each o As Object In lbAvlOrd.CheckedItems
            If o = lbAvlOrd.Items.Item(e.Index) Then
                bCheck = False
            End If
        Next

        If bCheck Then
            iAdd = 0
            For i = 1 To lbSelOrd.Items.Count
                If lbAvlOrd.Items.Item(e.Index) = lbSelOrd.Items.Item(i - 1) Then iAdd = 1
            Next i
            If iAdd = 0 Then lbSelOrd.Items.Add(lbAvlOrd.Items.Item(e.Index))
        Else
            iAdd = 0
            For i = 1 To lbSelOrd.Items.Count
                If lbAvlOrd.Items.Item(e.Index) = lbSelOrd.Items.Item(i - 1) Then iAdd = 1
            Next i
            If iAdd = 1 Then lbSelOrd.Items.Remove(lbAvlOrd.Items.Item(e.Index))
        End If
    End Sub

    ''' <summary>
    ''' Same rule as lbAvlOrd_ItemCheck, keeping lbSelDsp in the order in which items were checked.
    ''' </summary>
    Private Sub lbAvlDsp_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbAvlDsp.ItemCheck
        Dim i As Integer, iAdd As Integer
        Dim bCheck As Boolean = True

        For Each o As Object In lbAvlDsp.CheckedItems
            If o = lbAvlDsp.Items.Item(e.Index) Then
                bCheck = False
            End If
        Next

        If bCheck Then
            iAdd = 0
            For i = 1 To lbSelDsp.Items.Count
                If lbAvlDsp.Items.Item(e.Index) = lbSelDsp.Items.Item(i - 1) Then iAdd = 1
            Next i
            If iAdd = 0 Then lbSelDsp.Items.Add(lbAvlDsp.Items.Item(e.Index))
        Else
            iAdd = 0
            For i = 1 To lbSelDsp.Items.Count
                If lbAvlDsp.Items.Item(e.Index) = lbSelDsp.Items.Item(i - 1) Then iAdd = 1
            Next i
            If iAdd = 1 Then lbSelDsp.Items.Remove(lbAvlDsp.Items.Item(e.Index))
        End If
    End Sub

    Private Sub btnDspSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDspSelectAll.Click
        'Select All of the things
        Dim i As Integer
        ' Newly checked items go through lbAvlDsp_ItemCheck, which appends them after the existing
        ' selection.
        For i = 1 To lbAvlDsp.Items.Count
            lbAvlDsp.SetItemChecked(i - 1, True)
        Next i
    End Sub
    Private Sub btnDspUnSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDspUnSelectAll.Click
        'UnSelect All of the things
        Dim i As Integer
        ' Unchecking every item removes each one from lbSelDsp, leaving it empty, and OK then
        ' falls back to the element name alone.
        For i = 1 To lbAvlDsp.Items.Count
            lbAvlDsp.SetItemChecked(i - 1, False)
        Next i
    End Sub
End Class
End Namespace
