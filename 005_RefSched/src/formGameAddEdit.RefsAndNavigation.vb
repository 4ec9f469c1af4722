' Manages the six referee slots of the game add/edit form, along with emailing, saving, deleting
' and stepping through games via BaseItemAddEditForm. GetAssignedRefName reads a slot's combo box.
' GetRefToMail uses it to validate one ref. EmailRefs uses that to build RefsToMail and pass it
' with G to fMain.EmailRefGame. NextItem and PreviousItem offer AskSave before moving cmbItems and
' calling LoadItem. The methods share form state such as curItem, G, R, NumberRefs, bMailAll, Msg
' and the change flags.
Imports GenSubs

Partial Public Class formGameAddEdit
    Inherits System.Windows.Forms.Form
    Implements BaseItemAddEditForm

#Region "Form Specific Data--General"
#End Region

#Region "Form Specific Data--Refs"

    ''' <summary>
    ''' Maps a slot number to the text of that slot's ref combo box, so 3 gives cmbRef3.Text; a
    ''' number outside 1 to 6 matches no Case and yields an empty string.
    ''' </summary>
    Private Function GetAssignedRefName(ByVal IRef As Integer) As String

        Dim RefName As String = ""

        Select Case IRef
            Case 1
                RefName = cmbRef1.Text
            Case 2
                RefName = cmbRef2.Text
            Case 3
                RefName = cmbRef3.Text
            Case 4
                RefName = cmbRef4.Text
            Case 5
                RefName = cmbRef5.Text
            Case 6
                RefName = cmbRef6.Text
        End Select

        Return RefName

    End Function

    ''' <summary>
    ''' Returns True only when the slot's name matches a ref in xRefs that has a non-empty Email,
    ''' leaving that ref in R. Otherwise it returns False and sets bSend. When bMailAll is set and
    ''' NumberRefs exceeds 1, the user chooses whether to go on, and Yes keeps bSend True. In every
    ''' other case a notice is shown and bSend becomes False, which makes EmailRefs stop.
    ''' </summary>
    Private Function GetRefToMail(ByVal IRef As Integer, ByRef R As clsRef, ByRef bSend As Boolean) As Boolean

        Dim AssignedRefName As String

        AssignedRefName = GetAssignedRefName(IRef)

        ' FindItemWithText fills R by reference, and R.Email is only read in the branch where the
        ' lookup succeeded.
        If xRefs.FindItemWithText(AssignedRefName, R) = False Then
            If bMailAll And NumberRefs > 1 Then
                bSend = (MessageBox.Show("Ref " & IRef.ToString & " has not been Selected yet." & vbNewLine & vbNewLine & "Do you still want to Send?", "Ref has not been Selected", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            Else
                MessageBox.Show("Ref " & IRef.ToString & " has not been Selected yet.", "Ref has not been Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                bSend = False
            End If
            Return False
        ElseIf R.Email.Length = 0 Then
            If bMailAll And NumberRefs > 1 Then
                bSend = (MessageBox.Show(R.Text & " has no Email Address specified." & vbNewLine & vbNewLine & "Do you still want to Send?", "Missing Email Address", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            Else
                MessageBox.Show(R.Text & " has no Email Address specified.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
                bSend = False
            End If
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Toggling the available-refs option just rebuilds the ref lists.
    ''' </summary>
    Private Sub chkAvailRefs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkAvailRefs.CheckedChanged

        LoadRefs()

    End Sub

    ''' <summary>
    ''' The All box copies its state to all six per-slot N boxes, so clearing it clears every slot
    ''' as well; the C, P and R groups below follow the same rule.
    ''' </summary>
    Private Sub chkNAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNAll.CheckedChanged
        chkNRef1.Checked = chkNAll.Checked
        chkNRef2.Checked = chkNAll.Checked
        chkNRef3.Checked = chkNAll.Checked
        chkNRef4.Checked = chkNAll.Checked
        chkNRef5.Checked = chkNAll.Checked
        chkNRef6.Checked = chkNAll.Checked
    End Sub

    Private Sub chkCAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCAll.CheckedChanged
        chkCRef1.Checked = chkCAll.Checked
        chkCRef2.Checked = chkCAll.Checked
        chkCRef3.Checked = chkCAll.Checked
        chkCRef4.Checked = chkCAll.Checked
        chkCRef5.Checked = chkCAll.Checked
        chkCRef6.Checked = chkCAll.Checked
    End Sub

    Private Sub chkPAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPAll.CheckedChanged
        chkPRef1.Checked = chkPAll.Checked
        chkPRef2.Checked = chkPAll.Checked
        chkPRef3.Checked = chkPAll.Checked
        chkPRef4.Checked = chkPAll.Checked
        chkPRef5.Checked = chkPAll.Checked
        chkPRef6.Checked = chkPAll.Checked
    End Sub

    Private Sub chkRAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRAll.CheckedChanged
        chkRRef1.Checked = chkRAll.Checked
        chkRRef2.Checked = chkRAll.Checked
        chkRRef3.Checked = chkRAll.Checked
        chkRRef4.Checked = chkRAll.Checked
        chkRRef5.Checked = chkRAll.Checked
        chkRRef6.Checked = chkRAll.Checked
    End Sub

    ''' <summary>
    ''' curItem.ID is used before curItem is cleared. The games and assignments flags are both
    ''' raised because removing a game affects both. frmAll2's tables are rebuilt before the item
    ''' list is reloaded.
    ''' </summary>
    Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem

        xGames.Remove(curItem.ID)
        curItem = Nothing
        blnGamesChanged = True
        blnAsssChanged = True
        frmAll2.InitTables()
        LoadItems()
    End Sub

    ''' <summary>
    ''' When bAskSave is True, the user confirms first, worded as Save or Add by cmdSave.Text, and
    ''' No returns False before any check runs. ChkSave then fills Msg and bWarn. False blocks the
    ''' save with a message, while True with bWarn asks whether to save despite the issues. After a
    ''' successful Add, cmbItems returns to index 0.
    ''' </summary>
    Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave

        If bAskSave Then
            Dim res As Boolean
            If cmdSave.Text = "Save" Then
                res = (MessageBox.Show("Save the changes to " & curItem.Text & "?", "Save changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            Else
                res = (MessageBox.Show("Add the " & Sing(MenuType) & ": " & curItem.Text & "?", "Add the " & Sing(MenuType) & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            End If
            If Not res Then
                Return False
            End If
        End If

        Dim bWarn As Boolean
        If ChkSave(Msg, bWarn) Then
            If bWarn Then
                If MessageBox.Show(Sing(MenuType) & " has issues: " & vbNewLine & Msg, "Save " & Sing(MenuType) & " with issues?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                    Return False
                End If
            End If
            If SaveItem() Then
                If cmdSave.Text = "Add" Then
                    cmbItems.SelectedIndex = 0
                End If
                Return True
            Else
                Return False
            End If
        Else
            MessageBox.Show(Sing(MenuType) & " cannot be Saved: " & vbNewLine & Msg, Sing(MenuType) & " Not Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

    End Function

    Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete

        ' An ItemID of 0 marks a game still being added, which has nothing stored to delete.
        If curItem.ItemID = 0 Then
            MessageBox.Show("Can't delete while adding a (new) " & Sing(MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' IsOkToRemoveFromDB decides whether deletion may go ahead; DeleteItem runs only when it
        ' returns True.
        If curItem.IsOkToRemoveFromDB(True) Then
            DeleteItem()
        End If

    End Sub

    ''' <summary>
    ''' AskSave's result is not checked, so the move happens whether the user saves, declines or the
    ''' save fails. With 5 items at index 4, the index cannot grow and the last-item notice appears.
    ''' </summary>
    Sub NextItem() Implements BaseItemAddEditForm.NextItem
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex < (cmbItems.Items.Count - 1) Then
            cmbItems.SelectedIndex += 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the last one.")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors NextItem; at index 0 there is nothing earlier, so only the notice is shown.
    ''' </summary>
    Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex > 0 Then
            cmbItems.SelectedIndex -= 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the first one.")
        End If
    End Sub

    ''' <summary>
    ''' SelClass is set before LoadRefs so the new class is in place when the lists reload.
    ''' </summary>
    Private Sub cmbRefClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRefClass.SelectedIndexChanged
        SelClass = cmbRefClass.Text
        LoadRefs()
    End Sub

    ''' <summary>
    ''' Get returns the current game's ItemID. Set looks the game up in xGames.oItems and selects
    ''' its text in cmbItems. If that text is already selected, the selection does not change, so
    ''' LoadItem is called directly.
    ''' </summary>
    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            Return curItem.ItemID
        End Get
        Set(ByVal Value As Integer)
            curItem = xGames.oItems(Value)
            If cmbItems.SelectedItem <> curItem.Text Then
                cmbItems.SelectedItem = curItem.Text
            Else
                LoadItem(curItem.Text)
            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' bREChecked is set True afterwards, so the reminder check runs on the first close only while
    ''' the flag stays False.
    ''' </summary>
    Private Sub formGameAddEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bREChecked = False Then
            frmMain.ChkAndSendReminderEmail()
        End If
        bREChecked = True
    End Sub

    Private Sub cmbStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmbStatus.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The first pass counts slots 1 to NumberRefs whose ref exists and has an email. If none
    ''' qualify, nothing is sent and the result is False. The second pass may prompt for each
    ''' problem slot, and a refusal ends the loop with nothing sent. For example, with NumberRefs 3
    ''' and slot 2 lacking an email, answering Yes sends to refs 1 and 3. A successful send marks
    ''' every slot notified.
    ''' </summary>
    Public Function EmailRefs(ByVal IEmailType As Integer) As Boolean

        Dim RefName As String = ""
        Dim NRefsToMail As Integer
        Dim bSend As Boolean = True

        EmailRefs = False

        ' Clearing first stops refs collected by an earlier call from being mailed again.
        RefsToMail.Clear()

        For i = 1 To NumberRefs
            RefName = GetAssignedRefName(i)
            If xRefs.FindItemWithText(RefName, R) And R.Email.Length > 0 Then
                NRefsToMail += 1
            End If
        Next
        If NRefsToMail = 0 Then
            MessageBox.Show("All the Refs for this Game are either unassigned," & vbNewLine & "or the assigned Refs don't have Email Addresses.", "Refs Unassigned or Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bSend = False
        Else
            For i = 1 To NumberRefs
                If GetRefToMail(i, R, bSend) Then
                    RefsToMail.Add(R)
                End If
                If Not bSend Then Exit For
            Next
        End If

        If bSend = True Then
            EmailRefs = fMain.EmailRefGame(RefsToMail, G, IEmailType)
            If EmailRefs Then
                ' Set to be sure now that they're all notified.
                chkNAll.Checked = True
                chkNRef1.Checked = True
                chkNRef2.Checked = True
                chkNRef3.Checked = True
                chkNRef4.Checked = True
                chkNRef5.Checked = True
                chkNRef6.Checked = True
            End If
        Else
            EmailRefs = False
        End If

    End Function

    ''' <summary>
    ''' Any keypress marks the default HR fee as changed by the user; the ref fee handler below does
    ''' the same for bDefRefFeeChg.
    ''' </summary>
    Private Sub txtHRFee_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        bDefHRFeeChg = True
    End Sub

    Private Sub txtRefFee_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        bDefRefFeeChg = True
    End Sub

    ''' <summary>
    ''' Shows the chosen ref's distance and travel time as the combo's tooltip, such as "Distance:
    ''' 12, Time: ?", where ? stands for an empty value.
    ''' </summary>
    Public Sub GetDistTime(ByVal cmb As ComboBox)

        Dim DistStr As String = ""
        Dim Dist As Integer = 0
        Dim TimeStr As String = ""
        Dim Time As Integer = 0
        Dim DT As New clsDistTime
        Dim R As New clsRef
        Dim RefNumStr As String
        Dim RefNum As Integer
        Dim RefName As String
        Dim gTemp As New clsGame
        Dim iHomeID As Integer = 0
        Dim iHomeSchedID As Integer = 0
        Dim iVisitorID As Integer = 0
        Dim iVisitorSchedID As Integer = 0
        Dim ttStr As String

        ' The slot number is the last character of the control's name, so cmbRef3 gives 3; CInt
        ' fails if the name does not end in a digit.
        RefNumStr = cmb.Name
        RefNumStr = RefNumStr.Substring(RefNumStr.Length - 1)
        RefNum = CInt(RefNumStr)
        RefName = cmb.Text

        ' A copy of G gets the IDs from GetHomeVisitorSite, so the lookup uses them without
        ' changing G.
        G.CopyGame(gTemp)
        GetHomeVisitorSite(iHomeID, iHomeSchedID, iVisitorID, iVisitorSchedID)
        gTemp.Home_ID = iHomeID
        gTemp.Site_ID = iVisitorSchedID

        ' "none" in any letter case, or a name not found by ExistsInDBText, leaves both strings
        ' empty, so the tooltip shows ? for each.
        If RefName.ToLower <> "none" Then
            If R.ExistsInDBText(RefName, True) Then
                DT.GetDistanceTime(gTemp, RefNum, R.ID, DistStr, TimeStr, Dist, Time)
            Else
                DistStr = ""
                TimeStr = ""
            End If
        Else
            DistStr = ""
            TimeStr = ""
        End If
        ttStr = "Distance: " + IIf(DistStr.Length > 0, DistStr, "?") + ", Time: " + IIf(TimeStr.Length > 0, TimeStr, "?")
        ToolTip1.SetToolTip(cmb, ttStr)

    End Sub

    ''' <summary>
    ''' Runs only after both the form and the game have loaded. Each non-blank slot's ref is checked
    ''' against curItem and dtGameDateTime, and CheckIfRefAvailable appends any findings to Msg. All
    ''' findings then appear together in one message box, or none appears if Msg stays empty.
    ''' </summary>
    Public Sub CheckAllRefs()

        Dim Msg As String = ""

        If bLoaded And bGameLoaded Then
            If IsDate(dtGameDateTime) Then
                If Len(Trim(cmbRef1.Text)) > 0 Then CheckIfRefAvailable(cmbRef1.SelectedItem.Text, curItem, dtGameDateTime, Msg)
                If Len(Trim(cmbRef2.Text)) > 0 Then CheckIfRefAvailable(cmbRef2.SelectedItem.Text, curItem, dtGameDateTime, Msg)
                If Len(Trim(cmbRef3.Text)) > 0 Then CheckIfRefAvailable(cmbRef3.SelectedItem.Text, curItem, dtGameDateTime, Msg)
                If Len(Trim(cmbRef4.Text)) > 0 Then CheckIfRefAvailable(cmbRef4.SelectedItem.Text, curItem, dtGameDateTime, Msg)
                If Len(Trim(cmbRef5.Text)) > 0 Then CheckIfRefAvailable(cmbRef5.SelectedItem.Text, curItem, dtGameDateTime, Msg)
                If Len(Trim(cmbRef6.Text)) > 0 Then CheckIfRefAvailable(cmbRef6.SelectedItem.Text, curItem, dtGameDateTime, Msg)
            End If
            If Msg.Length > 0 Then
                MessageBox.Show(Msg)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The distance/time destination is flagged only when the site text differs from G.GameSite.
    ''' Every ref combo's tooltip is then refreshed through GetRefcmbsDistTime.
    ''' </summary>
    Private Sub cmbGameSite_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmbGameSite.SelectedIndexChanged
        If G.GameSite <> cmbGameSite.Text Then
            G.bDistTimeDestChgd = True
        End If
        GetRefcmbsDistTime()
    End Sub


End Class
