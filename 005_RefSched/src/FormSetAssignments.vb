''' <summary>
''' Edits referee-to-game assignment rows in RS_RefGame from one form, with four actions: moving
''' picked assignments to one ref, setting a Y/N status column on picked rows, marking everything up
''' to a date as Paid, and filling unassigned positions automatically. Each action writes with
''' Dbo.GenNonQuerySql and then sets blnGamesChanged and blnAsssChanged and calls frmAll2.InitTables
''' so other views rebuild from the new data. Conflict checks rely on GetCurrentAssDates, which
''' re-reads a ref's game dates from the database each time. The ref and assignment picks made by
''' the two selection buttons are kept in RefsSel and AsssSel until auto-assign reads them, unless
''' the matching All checkbox is ticked.
''' </summary>
Public Class formSetAssignments
#Region "Variables"
    ''' <summary>
    ''' Rows picked in the latest assignment dialog; the code reads GameDate, Game_ID and Pos from
    ''' them, plus Ref_ID in SetAssignments.
    ''' </summary>
    Public tblAssignments As DataTable
    Public et As ET.clsETEleTab = Nothing
    ''' <summary>
    ''' Number of picked rows, forced back to 0 when the user declines the confirmation so the
    ''' result messages report nothing changed.
    ''' </summary>
    Public NAssignments As Integer = 0
    Public Sql As String
    Public Mess As String = ""
    ''' <summary>
    ''' Ref picks from btnRefsToUse, with a Ref_ID column; while Nothing, auto-assign exits silently
    ''' unless chkAllRefs is ticked.
    ''' </summary>
    Public RefsSel As DataTable
    ''' <summary>
    ''' Assignment picks from btnAsssToAutoAssign, with Game_ID and Pos; while Nothing, auto-assign
    ''' exits silently unless chkAllAsss is ticked.
    ''' </summary>
    Public AsssSel As DataTable
    ''' <summary>
    ''' Kept apart from et so each selection dialog has its own table object.
    ''' </summary>
    Public etRs As ET.clsETEleTab = Nothing
    Public etAs As ET.clsETEleTab = Nothing
#End Region
    ' ***********************************
    Private Sub formSetAssignments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        XRefs.LoadComboWithItems(cmbRef, False) 'load combobox with refs
        ' Needs the combo to hold at least one item or setting index 0 throws.
        cmbRef.SelectedIndex = 0
        dtpPaidOnorBefore.CustomFormat = Pref.Display_mmddyy_Date
        ' Fewer displayed ref rows than collection entries means the main list is filtered, so the
        ' label warns that "all" means only that subset.
        If frmAll2.TblRefs.Rows.Count < XRefs.oItems.Count - 1 Then lblNoRefs.Text = "AllList Subset"
        ddlSetFunctionType.SelectedIndex = 0
    End Sub
    ' ***********************************
    Private Sub btnSetAssignments_Click(sender As Object, e As EventArgs) Handles btnSetAssignments.Click
        Dim rd As Date, na As Integer,
            Alst As New ArrayList,
            rnam = cmbRef.Text,
            rref As clsRef = Nothing
        lblResults.Text = ""
        XRefs.FindItemWithText(rnam, rref)
        tblAssignments = EtSelectAsss(et, "", "Select Assignments to change to: " & rnam)
        If tblAssignments IsNot Nothing Then
            NAssignments = tblAssignments.Rows.Count
            If NAssignments > 0 Then
                If MessageBox.Show("Set the Selected " & NAssignments.ToString &
                               " Assignments to '" & rnam & "'?",
                               "Set Assignments to " & rnam & "?",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' A positive ItemID loads the dates this ref already works so clashing rows
                    ' can be skipped; otherwise the list is emptied and every picked row is
                    ' updated.
                    If rref.ItemID > 0 Then
                        GetCurrentAssDates(rref, Alst)
                    Else
                        Alst.Clear()
                    End If
                    For Each r As DataRow In tblAssignments.Rows
                        rd = r("GameDate")
                        ' Conflict means an equal GameDate value. Example: three picked rows, two
                        ' on day D, ref free on D: the first D row is written and its date added,
                        ' the second is skipped, the third is written, so na is 2 and the message
                        ' reports 1 conflict.
                        If rref.ItemID = 0 Or Not Alst.Contains(rd) Then
                            Sql = "Update RS_RefGame Set Ref_ID=" & rref.ID.ToString &
                              " where Game_ID=" & r("Game_ID").ToString &
                              " and Pos=" & r("Pos").ToString
                            Dbo.GenNonQuerySql(Sql)
                            na += 1
                            ' Adding the written date stops two picked games on the same date both
                            ' going to this ref.
                            If rref.ItemID > 0 Then Alst.Add(rd)
                        End If
                    Next
                    ' Reloads the game and assignment caches so they match the rows just updated.
                    XGames.GetItemsFromDB()
                    XAsss.GetItemsFromDB()
                Else
                    NAssignments = 0
                End If
            End If
            ' Runs even when the user answered No; NAssignments is then 0, so na < NAssignments is
            ' false and no conflict note is added.
            blnGamesChanged = True : blnAsssChanged = True
            frmAll2.InitTables()
            Mess = na.ToString & " Assignments changed to " & rnam & ". " & vbCrLf
            If na < NAssignments Then Mess &= "(" & (NAssignments - na).ToString & " had assignment conflicts.)"
            lblResults.Text = Mess
            MessageBox.Show(Mess,
                            na.ToString & " Assignments Changed",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If
    End Sub
    ' ***
    Sub GetCurrentAssDates(R As clsRef, CurAssignments As ArrayList)
        ' The left join supplies the GameDate of every RS_RefGame row held by this ref; the list
        ' is cleared first so it holds only this ref's dates.
        Sql = "Select GameDate from RS_RefGame left join RS_Games on RS_RefGame.Game_ID=RS_Games.Game_ID where Ref_ID=" & R.ID.ToString
        Dr = Dbo.GenGetReader(Sql)
        CurAssignments.Clear()
        While Dr.Read  'load array with current assignment dates
            CurAssignments.Add(Dr(0))
        End While
        ' Dr is a reader declared outside this class and is closed here so the next query can
        ' reuse it.
        Dr.Close() : Dr.Dispose()
    End Sub
    ' ***********************************
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Set Assignments")
    End Sub
    ' ***********************************
    Sub SetAssignments(fld As String, strValue As String, strStatus As String)
        ' Shared by every btnSelect case: fld is the column to write, strValue its Y/N value and
        ' strStatus the wording shown in prompts and results.
        lblResults.Text = ""
        tblAssignments = EtSelectAsss(et, "", "Select Assignments to Set as " & strStatus)
        ' A cancelled dialog ends silently, without the result message shown below.
        If tblAssignments Is Nothing Then Exit Sub
        NAssignments = tblAssignments.Rows.Count
        If NAssignments > 0 Then
            If MessageBox.Show("Set the Selected " & NAssignments.ToString &
                               " Assignments as '" & strStatus & "'?",
                               "Set as " & strStatus & "?",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = DialogResult.Yes Then
                For Each r As DataRow In tblAssignments.Rows
                    ' Rows are matched on Game_ID and Ref_ID, not Pos, so every row this ref holds
                    ' in that game receives the value.
                    Sql = "Update RS_RefGame Set " & fld & "='" & strValue & "' where Game_ID=" & r("Game_ID").ToString &
                        " and Ref_ID=" & r("Ref_ID").ToString
                    Dbo.GenNonQuerySql(Sql)
                Next
                XGames.GetItemsFromDB()
                XAsss.GetItemsFromDB()
            Else
                NAssignments = 0
            End If
            ' Change flags are set only when rows were picked; InitTables and the message follow
            ' either way, reporting 0 after a decline.
            blnGamesChanged = True : blnAsssChanged = True
        End If
        frmAll2.InitTables()
        Mess = NAssignments.ToString & " Assignments Set as " & strStatus & "."
        lblResults.Text = Mess
        MessageBox.Show(Mess,
                        NAssignments.ToString & " Assignments Set",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information)
    End Sub
    ' ************
    Private Sub btnRefGamesPaidOnorBefore_Click(sender As Object, e As EventArgs) Handles btnRefGamesPaidOnorBefore.Click
        Dim DBD As Date
        lblResults.Text = ""
        If MessageBox.Show("Set All Assignments as Paid that are On or Before " & dtpPaidOnorBefore.Text &
            "?",
                            "Set Assignments as Paid?",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question) = DialogResult.Yes Then
            ' The time part is dropped and 23:59 added, so games at any time up to 23:59:00 on the
            ' chosen day are included.
            DBD = dtpPaidOnorBefore.Value.Date
            ' SQL Server takes the join in an UPDATE ... FROM clause, while the other backend puts
            ' the join before SET; both limit rows to the current Chp_ID.
            If Dbo.IsDBSqlServer Then
                Sql = "Update RS_RefGame Set Paid='Y' From RS_RefGame A left join RS_Games G on A.Game_ID=G.Game_ID Where GameDate<=" &
                    Dbo.SqlDateTime(DBD.AddHours(23).AddMinutes(59)) & " and A.Chp_ID=" & Chp_ID.ToString
            Else
                Sql = "Update RS_RefGame A left join RS_Games G on A.Game_ID=G.Game_ID Set Paid='Y' where GameDate<=" &
                    Dbo.SqlDateTime(DBD.AddHours(23).AddMinutes(59)) & " and A.Chp_ID=" & Chp_ID.ToString
            End If
            Dbo.GenNonQuerySql(Sql)
            lblResults.Text = "All Assignments Set as Paid On or Before:" & dtpPaidOnorBefore.Text
            blnGamesChanged = True : blnAsssChanged = True
            frmAll2.InitTables()
        End If
    End Sub
    ' ********
    Private Sub btnAutoAssign_Click(sender As Object, e As EventArgs) Handles btnAutoAssign.Click
        Dim Alst As New ArrayList, Rlst As New ArrayList,
            SelAsss As New ArrayList, AssDatList As New ArrayList
        Dim r As clsRef, rNext As clsRef,
            k As Integer, j As Integer = -1, nr As Integer, NxsCnt As Integer = 0
        lblResults.Text = ""
        ' Both branches collect only refs with a positive ItemID, from the cache or reloaded from
        ' the database by the selected Ref_ID.
        If chkAllRefs.Checked Then  'Load Refs List sorted
            For Each kvp As DictionaryEntry In XRefs.oItems
                r = kvp.Value
                If r.ItemID > 0 Then Alst.Add(r)
            Next
        Else
            If RefsSel Is Nothing Then Exit Sub
            For Each rr As DataRow In RefsSel.Rows
                nr = rr("Ref_ID") : r = New clsRef : r.GetFromDB(nr)
                If r.ItemID > 0 Then Alst.Add(r)
            Next
        End If
        ' ArrayList.Sort uses the default comparer, so clsRef must implement IComparable.
        Alst.Sort()
        If chkAllAsss.Checked Then  'Load arraylist with all assignments
            For Each kvp As DictionaryEntry In XAsss.oItems
                A = kvp.Value
                If A.ItemID > 0 Then SelAsss.Add(A)
            Next
        Else
            If AsssSel Is Nothing Then Exit Sub
            For Each rr As DataRow In AsssSel.Rows
                ' A is a variable declared outside this method; it is reused as the loop variable
                ' below.
                A = New clsAss : A.Game_ID = rr("Game_ID") : A.Pos = rr("Pos")
                ' The item key is Game_ID * 10 + Pos, for example game 57, position 2 gives 572,
                ' so keys stay distinct only while Pos is a single digit.
                A.GetFromDB(A.Game_ID * 10 + A.Pos)
                If A.ItemID > 0 Then SelAsss.Add(A)
            Next
        End If
        SelAsss.Sort()
        'Sort the Refs in ascending Ranking order
        Dim n = Alst.Count
        ' Selection sort: each pass adds the lowest-Clss ref not yet in Rlst, and because the test
        ' is strict, ties keep their Alst order.
        For i = 1 To n
            rNext = Nothing
            For Each rr As clsRef In Alst
                If Not Rlst.Contains(rr) Then
                    If rNext Is Nothing Then rNext = rr
                    If rr.Clss < rNext.Clss Then rNext = rr
                End If
            Next
            Rlst.Add(rNext)
        Next
        ' Only positions with no ref (Ref_ID 0) are filled; assigned ones are left alone.
        For Each A In SelAsss
            If A.Ref_ID = 0 Then
                ' k counts refs tried for this assignment, while j keeps its value across
                ' assignments for round-robin rotation. Example with refs R0, R1, R2: the first
                ' open slot takes R0 if free, the next starts at R1; if all three clash, k reaches
                ' 4 and the user is asked.
                k = 0
                Dim bDoLoop As Boolean = True
                Do
                    k += 1  'get the next ref for this assignment
                    If k > Rlst.Count Then
                        If MessageBox.Show("All Refs have Conflicts with Assignment AID:" & A.DID.ToString & ". Continue?",
                            "Auto Assign Cannot be Completed.",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question) = DialogResult.No Then
                            ' Earlier updates are already written, so caches and tables are
                            ' reloaded before leaving.
                            blnGamesChanged = True : blnAsssChanged = True
                            frmAll2.InitItems() : frmAll2.InitTables()
                            Exit Sub
                        End If
                        ' Clearing bDoLoop skips saving this assignment and moves on to the next
                        ' one.
                        bDoLoop = False
                        Exit Do
                    End If
                    j += 1
                    If j >= Rlst.Count Then j = 0
                    r = Rlst(j)
                    ' Reading dates from the database each try means refs given games earlier in
                    ' this run are checked against those games too.
                    GetCurrentAssDates(r, AssDatList)
                Loop Until Not AssDatList.Contains(A.G.GameDate)
                If bDoLoop Then
                    NxsCnt += 1
                    'Save the Assignment
                    Sql = "Update RS_RefGame Set Ref_ID=" & r.ItemID.ToString &
                        " where Game_ID=" & A.G.ItemID.ToString &
                        " and Pos=" & A.Pos.ToString
                    Dbo.GenNonQuerySql(Sql)
                End If
            End If
        Next
        blnGamesChanged = True : blnAsssChanged = True
        frmAll2.InitItems() : frmAll2.InitTables()
        Mess = NxsCnt.ToString & " Assignments have been made."
        lblResults.Text = Mess
        MessageBox.Show(Mess,
                        "Auto Assign Complete.",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information)
    End Sub
    ' ************
    Private Sub chkAllRefs_CheckedChanged(sender As Object, e As EventArgs) Handles chkAllRefs.CheckedChanged
        ' The selection button is usable only while the All box is unchecked.
        btnRefsToUse.Enabled = CBool(chkAllRefs.Checked = False)
        If chkAllRefs.Checked Then
            lblNoRefs.Text = "All Selected"
            If frmAll2.TblRefs.Rows.Count < XRefs.oItems.Count - 1 Then lblNoRefs.Text = "AllList Subset"
        Else
            lblNoRefs.Text = "None Selected"
        End If
    End Sub
    ' ************
    Private Sub chkAllAsss_CheckedChanged(sender As Object, e As EventArgs) Handles chkAllAsss.CheckedChanged
        btnAsssToAutoAssign.Enabled = CBool(chkAllAsss.Checked = False)
        If chkAllAsss.Checked Then
            lblNoAsss.Text = "All Selected"
        Else : lblNoAsss.Text = "None Selected"
        End If
    End Sub
    ' ************
    Private Sub btnRefsToUse_Click(sender As Object, e As EventArgs) Handles btnRefsToUse.Click
        If frmAll2.TblRefs.Rows.Count < XRefs.oItems.Count - 1 Then
            ' Answering Yes widens the main list to all refs before the picker opens.
            If AskYesNoCancel("Currently a Subset of Refs are Displayed." & vbCrLf & vbCrLf &
                              "Select from All Refs?",
                              "Refs to Select from",
                              Pref.bExportInform
                              ) Then frmAll2.ShowAllRefs()
            ' Stops when blnEECancel is set after the prompt, so no picker is shown.
            If blnEECancel Then Exit Sub
        End If
        ' The returned table must carry Ref_ID, which auto-assign reads.
        RefsSel = EtSelectRefs(etRs, "Select Refs")
        If RefsSel Is Nothing Then Exit Sub
        lblNoRefs.Text = RefsSel.Rows.Count.ToString & " Selected"
    End Sub
    ' ************
    Private Sub btnAsssToAutoAssign_Click(sender As Object, e As EventArgs) Handles btnAsssToAutoAssign.Click
        AsssSel = EtSelectAsss(etAs, "", "Select Assignments")
        If AsssSel Is Nothing Then Exit Sub
        lblNoAsss.Text = AsssSel.Rows.Count.ToString & " Selected"
    End Sub
    ' ************
    Shared Function GetRef(ID As Integer, ByRef GR As clsRef) As Boolean
        ' Returns XRefs.GetItem's result and passes GR through by reference, filled by that call.
        If XRefs.GetItem(ID, GR) Then Return True
        Return False
    End Function
    ' ************
    Private Sub btnPaidNotPaidTotals_Click(sender As Object, e As EventArgs) Handles btnPaidNotPaidTotals.Click
        lblResults.Text = ""
        EtExportPaidNotPaidAsss(et, "", "Export Paid/Not Paid Assignments to Excel")
    End Sub
    ' ************
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim sType = ddlSetFunctionType.Text
        ' Maps the dropdown text to a column, with "Reminded" writing ReminderSent; chkNot selects
        ' N instead of Y, and any other text does nothing.
        Select Case sType
            Case "Notified"
                If chkNot.Checked Then
                    SetAssignments("Notified", "N", "Not Notified")
                Else
                    SetAssignments("Notified", "Y", "Notified")
                End If
            Case "Confirmed"
                If chkNot.Checked Then
                    SetAssignments("Confirmed", "N", "Not Confirmed")
                Else
                    SetAssignments("Confirmed", "Y", "Confirmed")
                End If
            Case "Reminded"
                If chkNot.Checked Then
                    SetAssignments("ReminderSent", "N", "Not Reminded")
                Else
                    SetAssignments("ReminderSent", "Y", "Reminded")
                End If
            Case "Paid"
                If chkNot.Checked Then
                    SetAssignments("Paid", "N", "Not Paid")
                Else
                    SetAssignments("Paid", "Y", "Paid")
                End If
        End Select
    End Sub

End Class
