' Provides an editing window for a single referee assignment, which is one position on one game.
' LoadItems fills the assignment list in the same order as the rows of frmAll2.DGAsss, and
' LoadItem copies the chosen assignment and its game onto the screen. LoadRef rebuilds the referee
' list, either all refs or only those filtered by class and availability, and SetScreenRefs then
' shows the assigned ref and its flags. Saving runs AskSave, then ChkSave for validation and
' warnings, then SaveItem, which writes the assignment and the game's position arrays and can
' email the old and new refs. The bLoaded, bAssLoaded and bRefsLoaded flags stop the ref combo
' handler from running while the screen is being filled by code.
Option Strict Off
Option Explicit On 

Imports System.Collections
Imports System.ComponentModel
Imports GenSubs.GSubs

Public Class formAssAddEdit
    Inherits System.Windows.Forms.Form
    Implements BaseItemAddEditForm
#Region "Declarations"

    ''' <summary>
    ''' Used to send game emails through EmailRefGame when refs are removed, replaced or deleted.
    ''' </summary>
    Public fMain As formMain
    Private A As clsAss
    ''' <summary>
    ''' The assignment the screen currently shows. It is set at the end of LoadItem, so during
    ''' LoadItem it still holds the previous item, which lets LoadItem tell whether the item has
    ''' changed.
    ''' </summary>
    Private curItem As clsAss
    Private G As clsGame
    Private R As clsRef
    ''' <summary>
    ''' Never read in this class, because AskSave takes a parameter with the same name that hides
    ''' it.
    ''' </summary>
    Private bAskSave As Boolean
    ''' <summary>
    ''' Set once the form's Load event has run. The ref combo handler and the date handlers do
    ''' nothing until this is set.
    ''' </summary>
    Public bLoaded As Boolean = False
    ''' <summary>
    ''' Cleared at the start of LoadItem and set again at its end, so the ref combo handler ignores
    ''' the changes LoadItem makes. It stays False if the game lookup fails.
    ''' </summary>
    Public bAssLoaded As Boolean = False
    Private LastCount, J As Integer

    Private cmb, cmb2 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Copied from G.GameDate in LoadItem. This is the date and time used by every availability
    ''' check and by the busy and unavailable SQL.
    ''' </summary>
    Private dtGameDateTime As Date
    Private bMailAll As Boolean

    Private bTextChanged As Boolean

    Private Game_ID As Integer
    Private Pos As Integer
    Private Home_ID, Visitor_ID As Integer
    Private NumberRefs As Integer
    ''' <summary>
    ''' Screen snapshot of the selected ref's ID and its four flags, refreshed by GetScreenRefInfo
    ''' from cmbRef1 and the check boxes. SetScreenRefs pushes these values back onto the screen.
    ''' </summary>
    Private AssRef As Integer
    Private NotfRef As Boolean
    Private ConfRef As Boolean
    Private RemdRef As Boolean
    Private PaidRef As Boolean

    ''' <summary>
    ''' Passed to Sing for the text of the save, add and delete prompts.
    ''' </summary>
    Private MenuType$ = "Assignment"
    Private bRefsLoaded As Boolean = False
    ''' <summary>
    ''' Reused by SaveItem, DeleteItem and EmailRefs. Each of them clears it before adding the one
    ''' ref it mails.
    ''' </summary>
    Public RefsToMail As New Collection
    Private bEssentialChange As Boolean = False

    ''' <summary>
    ''' Ensures the reminder email check in FormClosing runs only once for this form instance, even
    ''' though closing normally only hides the form.
    ''' </summary>
    Private bREChecked As Boolean = False
    Public bUnAvailRefAssignedInformed As Boolean = False
    ''' <summary>
    ''' Class filter from cmbRefClass. "All" turns off class filtering in GetAvailableRefs, and any
    ''' other value makes LoadRef use the filtered list.
    ''' </summary>
    Public SelClass As String = "All"
    ''' <summary>
    ''' Distance and travel time as text and as numbers, filled either from the stored assignment or
    ''' by clsDistTime. SaveItem copies them back onto the assignment.
    ''' </summary>
    Dim Dist As String
    Dim strTime As String
    Dim IMeters, ISeconds As Integer
    Dim Pay As Double

#End Region

    Private Sub formAssAddEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Public Sub New()
        ' InitializeComponent has to run before Position, because Position reads the sizes of
        ' controls that it creates.
        MyBase.New()
        InitializeComponent()
        Call Position()
    End Sub

    ''' <summary>
    ''' Setting cmbRefClass.SelectedIndex at the end raises cmbRefClass_SelectedIndexChanged. That
    ''' sets SelClass to "All" and rebuilds the ref list through LoadRef.
    ''' </summary>
    Private Sub AssAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bLoaded = True

        ' Auto-notify starts checked only when assignment emails are on in the database
        ' preferences and auto email has not been turned off in the program preferences.
        chkAutomaticallyNotifyRefs.Checked = DBPrefs.bSendAssignmentEmails And Not Pref.bAutoEmailAllOff
        chkAvailRefs.Checked = DBPrefs.bAvailableRefsOnly

        cmbRefClass.Items.Clear()
        cmbRefClass.Items.Add("All")
        Dim dtClasses As DataTable = Dbo.GetTab("Select Distinct Class from RS_Refs Order by Class", "Classes")
        For Each classRow As DataRow In dtClasses.Rows
            ' Blank class values are skipped, so "All" is the only entry that does not come from
            ' the table.
            If classRow(0).ToString.Length > 0 Then cmbRefClass.Items.Add(classRow(0).ToString)
        Next
        cmbRefClass.SelectedIndex = 0

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Call AskSave(False)
    End Sub

    Private Sub cmbItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        LoadItem(cmbItems.SelectedItem)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Call NextItem()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        Call PreviousItem()
    End Sub

    Private Sub AssAddEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call Position()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Call ChkDelete()
    End Sub

    ''' <summary>
    ''' Closing the window only hides it and cancels the close, unless gClosing is set. The same
    ''' instance, with its state, is reused until the program shuts down.
    ''' </summary>
    Private Sub GameAddEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Hide()
        If Not gClosing Then e.Cancel = True
    End Sub

    'set user ref to up to this ref
    Private Sub cmbRef_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRef1.SelectedIndexChanged
        ' All three load flags must be set, so that the combo fills done by LoadItem,
        ' LoadRefs2Assign_* and SetScreenRefs do not trigger availability checks or distance
        ' lookups partway through.
        If bLoaded And bAssLoaded And bRefsLoaded Then
            Dim RefID As Integer
            Dim idx As Integer
            cmb = sender
            If cmb.Text = "None" Then
                RefID = 0
            Else
                Call XRefs.FindItemWithText(cmb.Text, R)
                RefID = R.ItemID
            End If
            ' Takes the last character of the control name as the position, for example "cmbRef1"
            ' gives "1". Only cmbRef1 is wired to this handler.
            idx = cmb.Name.ToString.Substring(cmb.Name.ToString.Length - 1)
            ' Choosing "None" clears the notified, confirmed, reminded and paid boxes and locks
            ' them, the same rule SetScreenRefs applies when AssRef is 0.
            If RefID = 0 Then
                Me.chkNRef1.Checked = False
                Me.chkCRef1.Checked = False
                Me.chkRRef1.Checked = False
                Me.chkPRef1.Checked = False
                Me.chkNRef1.Enabled = False
                Me.chkCRef1.Enabled = False
                Me.chkRRef1.Enabled = False
                Me.chkPRef1.Enabled = False
            Else
                Me.chkNRef1.Enabled = True
                Me.chkCRef1.Enabled = True
                Me.chkRRef1.Enabled = True
                Me.chkPRef1.Enabled = True
            End If

            If IsDate(dtGameDateTime) Then
                Call GetScreenRefInfo()
                CheckIfRefAvailable(sender.text, G, dtGameDateTime)
            End If
            ' Distance and travel time are recalculated for the newly chosen ref. Dist, strTime,
            ' IMeters and ISeconds are filled here, so a later SaveItem stores these values.
            Dim cdt As New clsDistTime
            cdt.GetDistanceTime(G, A.Pos, RefID, Dist, strTime, IMeters, ISeconds)
            lblDistance.Text = Dist
            lblTravelTime.Text = strTime

        End If
    End Sub


    ''' <summary>
    ''' If the date changes, the current ref is checked again, and the full ref list is reloaded
    ''' when the available-only filter was on.
    ''' </summary>
    Private Sub dteGameDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If bLoaded Then
            CheckAllRefs()
            If chkAvailRefs.Checked Then Call LoadRefs2Assign_All()
        End If
    End Sub

    Private Sub GameAddEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Unsaved ref or flag changes prompt a save before the form hides. Declining the prompt
        ' discards them.
        If ChgItem() Then AskSave(True)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Runs before the user can choose a different assignment, so pending changes are offered for
    ''' saving while curItem still refers to the edited item.
    ''' </summary>
    Private Sub cmbGames_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.DropDown
        If ChgItem() Then AskSave(True)
    End Sub

    Private Sub dtpGameTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If bLoaded Then
            CheckAllRefs()
            If chkAvailRefs.Checked Then Call LoadRefs2Assign_All()
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Call Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Assignments")
    End Sub

    ''' <summary>
    ''' A local RefsToMail is declared here, so the form-level collection is not touched. The
    ''' assigner's email address must be set before anything is sent.
    ''' </summary>
    Private Sub btnEMR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEMR1.Click
        Dim RefsToMail As New Collection
        Dim ID As Integer
        Dim Send As Boolean = True

        If Pref.AssignersEmailAddr.Length = 0 Then
            Call MessageBox.Show("Program Preferences has no Email Address specified, this is needed to send the email.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        bMailAll = False
        ID = 1
        RefsToMail.Clear()
        ' GetRefToMail shows its own message and clears Send when no ref is chosen or the ref has
        ' no email address, and then the dialog is skipped.
        If GetRefToMail(ID, R, Send) Then
            RefsToMail.Add(R)
        End If
        If RefsToMail.Count = 0 Then Send = False
        If Send Then
            Dim frm As New formRefGameEmail
            frm.RefsToMail = RefsToMail
            frm.G = CType(XGames.oItems(curItem.Game_ID), clsGame)
            ' Unless the dialog is cancelled, the Notified box follows whether the dialog reports
            ' that an email was sent. Nothing is saved until the user saves.
            If frm.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
                Me.chkNRef1.Checked = frm.bEmailSent
            End If
            frm.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Fills the assignment list first, so that LoadItem has run before the all-refs list is built
    ''' and SetScreenRefs uses the loaded AssRef.
    ''' </summary>
    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        Call LoadItems()
        Call LoadRefs2Assign_All()
        Position()
        HP.HelpNamespace = HelpFile
    End Sub

    ''' <summary>
    ''' Returns False for hard errors that block saving, and sets bNotifyAsk for warnings that
    ''' AskSave asks the user to confirm. Msg gathers the text for both. The checks run in this
    ''' order: a ref of "None" with flags set, ref availability, the same ref twice on the game, the
    ''' pay value, and blocks.
    ''' </summary>
    Function ChkSave(ByRef Msg As String, ByRef bNotifyAsk As Boolean) As Boolean Implements BaseItemAddEditForm.ChkSave
        Dim Found As Boolean
        Dim Refs As New ArrayList
        Dim RefsToCheck As New ArrayList
        Dim Ref As New clsRef
        Dim Ref2 As New clsRef
        Dim StrOutput As String
        Dim NewAss As clsGame = Nothing

        Msg = ""
        ChkSave = True
        Call GetScreenRefInfo()
        ' Flags left on under "None" are cleared on screen as well as being reported, so that a
        ' second save attempt passes this check.
        If cmbRef1.Text = "None" AndAlso (chkNRef1.Checked Or chkCRef1.Checked Or chkRRef1.Checked Or chkPRef1.Checked) Then
            Msg = Msg & "Notified, Confirmed, Reminded, Paid must be false when Ref is 'None'." & vbCrLf
            Me.chkNRef1.Checked = False
            Me.chkCRef1.Checked = False
            Me.chkRRef1.Checked = False
            Me.chkPRef1.Checked = False
            ChkSave = False
            cmbRef1.Focus()
        End If
        If IsDate(dtGameDateTime) Then
            If cmbRef1.Text <> "None" AndAlso CheckIfRefAvailable(cmbRef1.Text, G, dtGameDateTime) = False Then
                bNotifyAsk = True
            End If
        End If

        ' The duplicate check runs on a copy of the game, with this position's slot replaced by
        ' the screen's AssRef. For example, if ref 17 is already at position 1 and the user picks
        ' ref 17 for position 2, the loop finds 17 at i=1, which is not Pos, and saving is
        ' refused.
        G = CType(XGames.oItems(curItem.Game_ID), clsGame)
        Call G.CopyGame(NewAss)
        Call XRefs.FindItemWithText(cmbRef1.Text, R)
        If R.ID > 0 Then

            For i = 1 To NewAss.NumberRefs
                If i = curItem.Pos Then NewAss.AssRefs(i) = AssRef
                If NewAss.AssRefs(i) = R.ID And i <> curItem.Pos Then
                    Msg = Msg & R.Text & " is already assigned to this Game." & vbCrLf
                    ChkSave = False
                End If
            Next i
        End If

        Try
            ' CDbl throws on text it cannot convert, such as an empty box, and that becomes a hard
            ' error. On success, Pay keeps the parsed value for SaveItem.
            Pay = CDbl(txtPay.Text)
        Catch ex As Exception
            ChkSave = False
            Msg = Msg & "Problem converting Pay. " & vbCrLf
        End Try

        ' Refs is built in position order, so index i-1 holds position i, and Ref2 becomes the ref
        ' whose ID equals AssRef. The edited ref is checked against every ref on the game, and
        ' then each assigned ref is checked against a list that holds only the edited ref. Any hit
        ' is a warning only.
        If DBPrefs.bAllowBlocks Then
            For i = 1 To NewAss.NumberRefs
                Ref = New clsRef
                Call Ref.GetFromDB(NewAss.AssRefs(i))
                Refs.Add(Ref)
                If Ref.ID = AssRef Then Ref2 = Ref
            Next
            StrOutput = ""
            If Ref2.CheckBlocks(Refs, StrOutput, NewAss) Then
                Msg = Msg & StrOutput
                bNotifyAsk = True
            End If
            RefsToCheck.Clear()
            RefsToCheck.Add(Ref2)
            For i = 0 To NewAss.NumberRefs - 1
                StrOutput = ""
                Ref2 = CType(Refs.Item(i), clsRef)
                If Ref2.ID <> 0 Then
                    If Ref2.CheckBlocksRefs(RefsToCheck, StrOutput, NewAss) Then
                        Msg = Msg & StrOutput
                        bNotifyAsk = True
                    End If
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Always returns True. The ordering matters: the old ref is emailed before A.Ref_ID is
    ''' overwritten, the database save and table refresh happen before the new ref's email, and the
    ''' Notified flag is saved a second time only after that email succeeds.
    ''' </summary>
    Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        Dim R As clsRef
        Dim OldRef As clsRef
        Dim EmailSent As Boolean = False
        bTextChanged = False
        bEssentialChange = False

        A = curItem
        Call GetScreenRefInfo()
        Call XRefs.FindItemWithText(cmbRef1.Text, R)
        ' A change of ref counts as essential only when auto-notify is on. The ref being replaced
        ' gets email type 3, and only if it had an ID above 0 and can still be found.
        If A.Ref_ID <> R.ItemID Then
            bTextChanged = True
            If chkAutomaticallyNotifyRefs.Checked Then
                bEssentialChange = True
                If A.Ref_ID > 0 Then
                    RefsToMail.Clear()
                    If XRefs.FindItemWithID(A.Ref_ID, OldRef) Then
                        RefsToMail.Add(OldRef)
                        If RefsToMail.Count > 0 Then fMain.EmailRefGame(RefsToMail, G, 3)
                    End If
                End If

            End If
        End If
        ' The local R hides the field of the same name, so it is copied to Me.R here. The
        ' assignment and the game's arrays at curItem.Pos are then updated together so that they
        ' stay in step.
        Me.R = R
        A.Ref_ID = Me.R.ItemID
        A.NotfRef = chkNRef1.Checked
        A.ConfRef = chkCRef1.Checked
        A.RemdRef = chkRRef1.Checked
        A.PaidRef = chkPRef1.Checked
        A.Distance_Text = Dist
        A.Distance_Meters = IMeters
        A.Time_Text = strTime
        A.Time_Seconds = ISeconds
        A.Pay = Pay
        G = CType(XGames.oItems(curItem.Game_ID), clsGame)
        G.AssRefs(curItem.Pos) = Me.R.ItemID
        G.NotfRefs(curItem.Pos) = A.NotfRef
        G.ConfRefs(curItem.Pos) = A.ConfRef
        G.RemdRefs(curItem.Pos) = A.RemdRef
        G.PaidRefs(curItem.Pos) = A.PaidRef

        ' The database is written only in "Save" mode. In "Add" mode the values are placed on A
        ' and G in memory only.
        If cmdSave.Text = "Save" Then
            Call A.SavetoDB()
            blnGamesChanged = True
            blnAsssChanged = True
            ' A change of ref reloads the item tables, while a change to flags only reloads the
            ' lighter tables.
            If bTextChanged Then
                Call frmAll2.InitItemsTables()
            Else
                Call frmAll2.InitTables()
            End If
            SB.Panels.Item(0).Text = A.Text & " saved."
            Call MessageBox.Show((A.Text & " saved."), "Assignment Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If bEssentialChange And chkAutomaticallyNotifyRefs.Checked Then
                EmailSent = EmailRefs(1)
            End If
        End If

        If EmailSent Then
            'This can't happen before, because sending this email causes issues with the update check
            A.NotfRef = EmailSent
            G.NotfRefs(curItem.Pos) = A.NotfRef
            A.SavetoDB()

        End If
        ' The list is rebuilt because a save can change the grid. If it ends up empty, the form
        ' closes, which for this form normally means hiding.
        Call LoadItems()
        If cmbItems.Items.Count = 0 Then Me.Close()
        Return True
    End Function

    ''' <summary>
    ''' When the assigned ref is missing from the current, possibly filtered, list, it is added to
    ''' the end of the list and the user is told why. The wording depends on the filters: with
    ''' SelClass "All" the ref must have been removed for availability; with a class chosen and the
    ''' available-only box clear, it must be the class; otherwise it could be either.
    ''' </summary>
    Sub SetScreenRefs()
        Dim RName As String
        bRefsLoaded = False
        RName = ""
        ' Looks up the ref by AssRef as a key, and an ID of 0 or an unknown ID leaves RName empty.
        ' The list then falls back to its first entry, which is "None" in both ref list builders.
        If AssRef > 0 AndAlso XRefs.oItems.Contains(AssRef) Then
            R = CType(XRefs.oItems(AssRef), clsRef)
            If R IsNot Nothing Then RName = R.Text
        End If
        If RName.Length > 0 Then
            If Not cmbRef1.Items.Contains(RName) Then
                cmbRef1.Items.Add(RName)
                cmbRef1.SelectedIndex = cmbRef1.Items.Count - 1
                If SelClass = "All" Then
                    Call MessageBox.Show("Ref: " & RName & " is not available for Game, but is assigned.", RName & " not available for Game.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf chkAvailRefs.Checked = False Then
                    Call MessageBox.Show("Ref: " & RName & " is not in selected Class, but is assigned.", RName & " not in Class.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Call MessageBox.Show("Ref: " & RName & " is not available for Game or not in Class, but is assigned.", RName & " not available for Game or not in Class.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                bUnAvailRefAssignedInformed = True
            End If
            cmbRef1.Text = RName
        Else
            If cmbRef1.Items.Count > 0 Then cmbRef1.SelectedIndex = 0
        End If
        ' No assigned ref forces all four flags off and locks their boxes. The assignment's stored
        ' flags are overridden on screen.
        If AssRef = 0 Then
            NotfRef = False
            ConfRef = False
            RemdRef = False
            PaidRef = False
            Me.chkNRef1.Enabled = False
            Me.chkCRef1.Enabled = False
            Me.chkRRef1.Enabled = False
            Me.chkPRef1.Enabled = False
        Else
            Me.chkNRef1.Enabled = True
            Me.chkCRef1.Enabled = True
            Me.chkRRef1.Enabled = True
            Me.chkPRef1.Enabled = True
        End If
        Me.chkNRef1.Checked = NotfRef
        Me.chkCRef1.Checked = ConfRef
        Me.chkRRef1.Checked = RemdRef
        Me.chkPRef1.Checked = PaidRef

        ' Dist and strTime were set by LoadItem, or recalculated there, before this is called.
        lblDistance.Text = Dist
        lblTravelTime.Text = strTime

        bRefsLoaded = True
    End Sub

    Sub GetScreenRefInfo()

        ' AssRef is 0 unless a ref's text matches the combo text, and if two texts
        ' repeat, the last match wins.
        AssRef = 0
        For Each de As DictionaryEntry In XRefs.oItems
            Dim CurRef As clsRef = CType(de.Value, clsRef)
            If CurRef.Text = cmbRef1.Text Then AssRef = CurRef.ItemID
        Next de

        NotfRef = Me.chkNRef1.Checked
        ConfRef = Me.chkCRef1.Checked
        RemdRef = Me.chkRRef1.Checked
        PaidRef = Me.chkPRef1.Checked

    End Sub

    ''' <summary>
    ''' Loads the assignment whose display text equals Name, then its game. LoadRef is run only when
    ''' a different assignment is loaded, which resets the one-time "not available but assigned"
    ''' notice. All errors are caught and shown as a message.
    ''' </summary>
    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        Try
            If bLoaded Then bAssLoaded = False
            Call XAsss.FindItemWithText(Name, A)
            Game_ID = A.Game_ID
            ' A game that is missing leaves the screen holding the previous item's data and leaves
            ' bAssLoaded False.
            If Not XGames.oItems.Contains(Game_ID) Then
                Call MessageBox.Show((" Game Game_ID: " & Game_ID.ToString & " not found."), "Game not found", MessageBoxButtons.OK)
                Exit Sub
            Else
                G = CType(XGames.oItems(Game_ID), clsGame)
                Me.lblNumberRefs.Text = G.NumberRefs
                Me.lblGame.Text = G.Text
                dtGameDateTime = G.GameDate
                Me.lblLocation.Text = G.GameSite
                Me.lblStatus.Text = G.Status
                Me.GrpRef.Text = "Ref Position " & A.Pos.ToString
                If curItem Is Nothing OrElse curItem.ID <> A.ID Then
                    LoadRef()
                    bUnAvailRefAssignedInformed = False
                End If
                AssRef = A.Ref_ID
                NotfRef = A.NotfRef
                ConfRef = A.ConfRef
                RemdRef = A.RemdRef
                PaidRef = A.PaidRef
                ' A Distance_Text or Time_Text of Nothing becomes "". A blank distance is
                ' recalculated for the assigned ref, which also fills IMeters and ISeconds.
                Dist = CType(IIf(A.Distance_Text Is Nothing, "", A.Distance_Text), String)
                strTime = CType(IIf(A.Time_Text Is Nothing, "", A.Time_Text), String)
                Pay = A.Pay
                If Dist.Trim.Length = 0 Then
                    Dim cdt As New clsDistTime
                    cdt.GetDistanceTime(G, A.Pos, A.Ref_ID, Dist, strTime, IMeters, ISeconds)
                End If
                lblDistance.Text = Dist
                lblTravelTime.Text = strTime
                txtPay.Text = FormatPay(Pay)
                Call SetScreenRefs()
                curItem = A
                ' An ItemID of 0 marks a new assignment, and the button switches to "Add". This
                ' label is what SaveItem, AskSave and ChkDelete use to choose their mode.
                If curItem.ItemID = 0 Then
                    cmdSave.Text = "Add"
                    Me.ToolTip1.SetToolTip(Me.cmdSave, "Add this Assignment")
                    SB.Panels.Item(0).Text = ("Add " & curItem.Text)
                Else
                    cmdSave.Text = "Save"
                    Me.ToolTip1.SetToolTip(Me.cmdSave, "Save this Assignment")
                    ' The status shows a zero-based index out of the last index, so the third of
                    ' ten items reads "(2/9)".
                    SB.Panels.Item(0).Text = ("Edit " & curItem.Text & " (" & cmbItems.SelectedIndex & "/" & (cmbItems.Items.Count - 1) & ")")
                End If
                If bLoaded Then bAssLoaded = True
            End If
        Catch ex As Exception
            MessageBox.Show("LoadItem Exception: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The combo follows the order of frmAll2.DGAsss, using each row's first cell as the assignment
    ''' ID. Only assignments that appear in the grid are listed, and bInGrid records which ones do.
    ''' </summary>
    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems

        Dim CurAss As clsAss = Nothing

        cmbItems.Items.Clear()
        For Each de As DictionaryEntry In XAsss.oItems
            CurAss = CType(de.Value, clsAss)
            CurAss.bInGrid = False
        Next de

        For Each GR As DataGridViewRow In frmAll2.DGAsss.Rows
            Dim ID As Integer = CInt(GR.Cells(0).Value)
            If XAsss.oItems.Contains(ID) Then
                CurAss = CType(XAsss.oItems(ID), clsAss)
                CurAss.bInGrid = True
                cmbItems.Items.Add(CurAss.Text)
            End If
        Next

        'Done with the Database
        Call Dr.Close()

        ' With more than one entry, the list reselects the current item by its text, or the first
        ' row if that text is no longer listed. Setting the selection raises
        ' cmbItems_SelectedIndexChanged, which runs LoadItem.
        If XAsss.oItems.Count > 1 Then
            If curItem Is Nothing Then
                cmbItems.SelectedIndex = 0
            Else
                For Each de As DictionaryEntry In XAsss.oItems
                    CurAss = CType(de.Value, clsAss)
                    If CurAss.ItemID = curItem.ItemID Then Exit For
                Next de
                cmbItems.SelectedItem = curItem.Text
                If cmbItems.SelectedIndex < 0 And cmbItems.Items.Count > 0 Then cmbItems.SelectedIndex = 0
            End If
        Else
            Call MessageBox.Show("No Games or Assignments currently Exist.", "No Assignments Exist yet.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        blnAsssChanged = True
    End Sub

    ''' <summary>
    ''' Builds the list from GetAvailableRefs, sorted by name, with "None" first and the "(new)"
    ''' entry left out. bRefsLoaded is False while the list is rebuilt.
    ''' </summary>
    Private Sub LoadRefs2Assign_Available()
        Dim CurRef As clsRef
        Dim ht As Hashtable = Nothing, FoundRefs As New ArrayList

        bRefsLoaded = False
        Call GetScreenRefInfo()
        Call GetAvailableRefs(ht, dtGameDateTime)
        For Each de As DictionaryEntry In ht
            CurRef = CType(de.Value, clsRef)
            FoundRefs.Add(CurRef.Text)
        Next de
        FoundRefs.Sort()
        cmbRef1.Items.Clear()
        cmbRef1.Items.Add("None")
        For Each s As String In FoundRefs
            If s <> "(new)" Then
                cmbRef1.Items.Add(s)
            End If
        Next
        cmbRef1.SelectedIndex = 0
        Call SetScreenRefs()
        Call GetScreenRefInfo()
        bRefsLoaded = True
    End Sub

    ''' <summary>
    ''' Lists every ref with an ItemID above 0, sorted by name with "None" first. It then clears the
    ''' available-only box. If the box had been checked, that raises chkAvailRefs_CheckedChanged and
    ''' LoadRef runs again.
    ''' </summary>
    Private Sub LoadRefs2Assign_All()
        Dim CurRef As clsRef
        Dim FoundRefs As New ArrayList

        Call GetScreenRefInfo()
        bRefsLoaded = False
        For Each de As DictionaryEntry In XRefs.oItems
            CurRef = CType(de.Value, clsRef)
            If CurRef.ItemID > 0 Then
                FoundRefs.Add(CurRef.Text)
            End If
        Next de
        FoundRefs.Sort()
        cmbRef1.Items.Clear()
        cmbRef1.Items.Add("None")
        For Each s As String In FoundRefs
            cmbRef1.Items.Add(s)
        Next
        cmbRef1.SelectedIndex = 0
        Call SetScreenRefs()
        chkAvailRefs.Checked = False
        bRefsLoaded = True
    End Sub

    ''' <summary>
    ''' Only the ref and the four flags are compared with curItem. A change to pay alone does not
    ''' trigger the save prompt.
    ''' </summary>
    Private Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        ChgItem = False
        A = curItem
        Call GetScreenRefInfo()
        If A.Ref_ID <> AssRef Then ChgItem = True
        If A.NotfRef <> Me.chkNRef1.Checked Then ChgItem = True
        If A.ConfRef <> Me.chkCRef1.Checked Then ChgItem = True
        If A.RemdRef <> Me.chkRRef1.Checked Then ChgItem = True
        If A.PaidRef <> Me.chkPRef1.Checked Then ChgItem = True
    End Function

    Private Sub Position()
        ' Keeps the button group centred and three button heights above the bottom. For example, a
        ' client area of 600 by 400, a button height of 23 and a group width of 300 give Top 331
        ' and Left 150.
        grpBtn.Top = Me.ClientSize.Height - (Me.cmdSave.Height * 3)
        grpBtn.Left = (Me.ClientSize.Width - grpBtn.Width) \ 2
    End Sub

    Public Function CheckIfRefAvailable(ByVal Refname As String, ByRef CurGame As clsGame, ByVal dy As Date) As Boolean

        Dim TmpRef As New clsRef
        ' "None" in any letter case counts as available. Any other name must exist in the
        ' database, and then the ref object makes the decision.
        If Refname.ToLower = "none" Then Return True
        If TmpRef.ExistsInDBText(Refname, True) Then
            Return TmpRef.CheckIfRefAvailable(CurGame, dy, Msg)

        Else
            Msg = "Ref Not found."
            Return False
        End If
    End Function

    ''' <summary>
    ''' Starts from a copy of all refs without key 0, then removes refs that are inactive or outside
    ''' SelClass. Only when the available-only box is checked does it also remove refs that are
    ''' busy, on leave, or not yet available, using three queries. Any error is shown as a message
    ''' and leaves the hashtable as far as it had got.
    ''' </summary>
    Public Sub GetAvailableRefs(ByRef AvailRefs As Hashtable, ByVal dy As Date)
        Try
            Dim RefID As Integer
            AvailRefs = CType(XRefs.oItems.Clone(), Hashtable)
            If AvailRefs.Contains(0) Then AvailRefs.Remove(0)

            'first remove all inactive refs
            For Each de As DictionaryEntry In XRefs.oItems
                Dim CurRef As clsRef = CType(de.Value, clsRef)
                If CurRef.ActiveFlag = "N" Or (SelClass <> "All" And CurRef.Clss <> SelClass) Then AvailRefs.Remove(CurRef.ID)
            Next

            If chkAvailRefs.Checked Then

                'then check the busy refs
                Sql = "Select Distinct R.Ref_ID" & _
                    " from ((RS_RefGame A" & _
                    " Left Join RS_Refs R on R.Ref_ID=A.Ref_ID)" & _
                    " Left Join RS_Games G on A.Game_ID=G.Game_ID)" & _
                    " where  " & Dbo.SqlDateTime(dy) & " = G.GameDate" & _
                    " and (A.Game_ID <> " & A.Game_ID.ToString & " or A.Pos <> " & A.Pos.ToString & ")" & _
                    " and R.Chp_ID=" & Chp_ID.ToString
                Dr = Dbo.GenGetReader(Sql)
                While Dr.Read
                    RefID = CInt(Dr(0))
                    If AvailRefs.Contains(RefID) Then AvailRefs.Remove(RefID)
                End While

                Dr.Close() : Dr.Dispose()

                'Then check the unavailable refs
                Sql = "Select Distinct R.Ref_ID" & _
                    " from RS_Refs R Left Join RS_UnAvailableDays U on R.Ref_ID=U.Ref_ID" & _
                    " where  ((U.PartialDay=0 and (" & Dbo.SqlDate(dy) & " = UnavailableDay or (U.MultiDay=1 and " & Dbo.SqlDate(dy) & " >= UnavailableDay and " & Dbo.SqlDate(dy) & " <= UADayEnd)))" & _
                    " or (U.PartialDay=1 and " & Dbo.SqlDateTime(dy) & " >= StartTime and " & Dbo.SqlDateTime(dy) & " <= EndTime))" & _
                    " and R.Chp_ID=" & Chp_ID.ToString
                Dr = Dbo.GenGetReader(Sql)
                While Dr.Read
                    RefID = CInt(Dr(0))
                    If AvailRefs.Contains(RefID) Then AvailRefs.Remove(RefID)
                End While
                Dr.Close() : Dr.Dispose()

                'lastly, check if ref doesn't have a early availability time
                Sql = "Select RS_Refs.Ref_ID from RS_Refs where " & Dbo.SqlCDate(Dbo.Sqliif("Len(RTrim(" & Dbo.SqlNvl("TimeAvailable", "''") & "))>0", "TimeAvailable", "'12:00 PM'")) & " > " & Dbo.SqlCDate("'" & dy.ToString("hh:mm tt") & "'") & " and Chp_ID = " & Chp_ID.ToString
                Dr = Dbo.GenGetReader(Sql)
                While Dr.Read
                    RefID = CInt(Dr(0))
                    If AvailRefs.Contains(RefID) Then AvailRefs.Remove(RefID)
                End While
                Dr.Close() : Dr.Dispose()

            End If
        Catch ex As Exception
            Call MessageBox.Show("Problem Getting Available Refs: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Skips the current item and items with an ItemID of 0, and a TeamID of 0 never matches. A
    ''' game at the same time is refused outright. A game within 60 minutes either way, such as 7:00
    ''' against 7:45, asks for confirmation, and No or Cancel returns False.
    ''' </summary>
    Private Function CheckIfTeamAvailable(ByVal TeamID As Integer, ByVal TeamFullName As String, ByVal dy As Date) As Boolean
        Dim CurGame As clsGame

        For Each de As DictionaryEntry In XGames.oItems
            CurGame = CType(de.Value, clsGame)
            If CurGame.ItemID <> curItem.ItemID And CurGame.ItemID > 0 Then
                If TeamID <> 0 And (TeamID = CurGame.Home_ID Or TeamID = CurGame.Visitor_ID) Then
                    If dy = CurGame.GameDate Then
                        Call MessageBox.Show((TeamFullName & " has another Game (Game_ID: " & CurGame.ItemID.ToString & ") on " & Format(dy, Pref.Display_mmddyy_Date) & " at " & dy.ToString("hh:mm tt") & "."), (TeamFullName & " - Schedule conflict."), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    Else
                        If Math.Abs(DateDiff(DateInterval.Minute, dy, CurGame.GameDate)) <= 60 Then
                            If MessageBox.Show((TeamFullName & " has another Game (Game_ID: " & CurGame.ItemID.ToString & ") on " & Format(CurGame.GameDate, Pref.Display_mmddyy_Date) & " at " & CurGame.GameDate.ToString("hh:mm tt") & "." & vbCrLf & vbCrLf & "Did you want to schedule these games so close together?"), (TeamFullName & " has another game within an hour."), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information) <> DialogResult.Yes Then
                                Return False
                            End If
                        End If
                    End If
                End If
            End If
        Next de

        Return True

    End Function

    ''' <summary>
    ''' Runs only when the form and the item are both loaded and a ref name is shown. The Boolean
    ''' result is discarded.
    ''' </summary>
    Public Sub CheckAllRefs()

        If bLoaded And bAssLoaded Then
            If IsDate(dtGameDateTime) Then
                If Len(Trim(cmbRef1.Text)) > 0 Then
                    CheckIfRefAvailable(cmbRef1.Text, G, dtGameDateTime)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only position 1 maps to a combo, and any other value returns "".
    ''' </summary>
    Private Function GetAssignedRefName(ByVal IRef As Integer) As String
        Dim StrSel As String = ""
        Select Case IRef
            Case Is = 1
                StrSel = cmbRef1.Text
        End Select
        Return StrSel
    End Function

    ''' <summary>
    ''' Returns True only when the selected name matches a ref that has an email address. On each
    ''' failure it shows a message and sets bSend to False.
    ''' </summary>
    Private Function GetRefToMail(ByVal IRef As Integer, ByRef R As clsRef, ByRef bSend As Boolean) As Boolean
        Dim StrSel As String
        StrSel = GetAssignedRefName(IRef)
        If Not XRefs.FindItemWithText(StrSel, R) Then
            Call MessageBox.Show("Ref " & IRef.ToString & " has not been Selected yet.", "Ref has not been Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bSend = False
            GetRefToMail = False
        Else
            If R.Email.Length = 0 Then
                Call MessageBox.Show(R.Text & " has no Email Address specified.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
                bSend = False
                GetRefToMail = False
            Else
                GetRefToMail = True
            End If
        End If
    End Function

    Private Sub chkAvailRefs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAvailRefs.CheckedChanged
        LoadRef()
    End Sub

    ''' <summary>
    ''' Clears the current assignment, saves it and refreshes the tables and list, then mails R with
    ''' email type 3, the same type SaveItem uses for a ref being replaced.
    ''' </summary>
    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        curItem.Clear()
        Call LoadItem(curItem.Text)
        curItem.SavetoDB()
        blnGamesChanged = True
        blnAsssChanged = True
        Call frmAll2.InitTables()
        LoadItems()
        If chkAutomaticallyNotifyRefs.Checked Then
            RefsToMail.Clear()
            RefsToMail.Add(R)
            fMain.EmailRefGame(RefsToMail, G, 3)
        End If
    End Sub

    ''' <summary>
    ''' The parameter hides the field of the same name. With True the user is asked first, and
    ''' saying no returns False and saves nothing. Hard errors from ChkSave show "cannot be Saved",
    ''' warnings need a Yes, and in "Add" mode a successful save moves the list back to its first
    ''' entry.
    ''' </summary>
    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        Dim ans As Boolean
        Dim bNotifyAsk As Boolean

        If bAskSave Then
            If cmdSave.Text = "Save" Then
                ans = (MessageBox.Show("Save the changes to " & curItem.Text & "?", "Save changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes)
            Else
                ans = MessageBox.Show("Add the " & Sing(MenuType) & ": " & curItem.Text & "?", "Add the " & Sing(MenuType) & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
            End If
            If Not ans Then Return False
        End If
        ans = ChkSave(Msg, bNotifyAsk)
        If ans Then
            If bNotifyAsk Then
                ans = MessageBox.Show(Sing(MenuType) & " has issues: " & vbCrLf & Msg, "Save " & Sing(MenuType) & " with issues?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
                If Not ans Then Return False
            End If
            ans = SaveItem()
            If ans Then
                If cmdSave.Text = "Add" Then cmbItems.SelectedIndex = 0
                Return True
            Else
                Return False
            End If
        Else
            Call MessageBox.Show(Sing(MenuType) & " cannot be Saved: " & vbCrLf & Msg, Sing(MenuType) & " Not Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function

    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        Dim ans As Boolean
        ' A new item with ItemID 0 cannot be deleted. Otherwise the assignment object decides
        ' whether removal is allowed, and passing True appears to allow it to prompt the user.
        If curItem.ItemID = 0 Then
            Call MessageBox.Show("Can't delete while adding a (new) " & Sing(MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ans = curItem.IsOkToRemoveFromDB(True)
            If ans Then DeleteItem()
        End If
    End Sub

    ''' <summary>
    ''' Changes are offered for saving before moving on. Changing SelectedIndex already runs
    ''' LoadItem through cmbItems_SelectedIndexChanged, so the explicit call loads the same item
    ''' again.
    ''' </summary>
    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        If ChgItem() Then
            Call AskSave(True)
        End If
        If cmbItems.SelectedIndex < cmbItems.Items.Count - 1 Then
            cmbItems.SelectedIndex += 1
            Call LoadItem(cmbItems.Text)
        Else
            Call MessageBox.Show("That's the last one.")
        End If
    End Sub

    Private Sub cmbRefClass_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRefClass.SelectedIndexChanged
        SelClass = cmbRefClass.Text
        LoadRef()

    End Sub

    Public Sub LoadRef()
        ' The filtered list is used whenever the available-only box is checked or a class is
        ' chosen, and the full list is used otherwise.
        If chkAvailRefs.Checked Or SelClass <> "All" Then
            Call LoadRefs2Assign_Available()
        Else
            Call LoadRefs2Assign_All()
        End If

    End Sub


    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex > 0 Then
            cmbItems.SelectedIndex -= 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the first one.")
        End If
    End Sub

    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Set(ByVal Value As Integer)
            ' If the item is already selected, setting SelectedItem raises no change event, so
            ' LoadItem is called directly. The Get side returns the current item's ItemID.
            Dim NewItem As clsAss = CType(XAsss.oItems(Value), clsAss)
            If cmbItems.SelectedItem <> NewItem.Text Then
                cmbItems.SelectedItem = NewItem.Text
            Else
                LoadItem(NewItem.Text)
            End If
        End Set
        Get
            ShowItem = curItem.ItemID
        End Get
    End Property

    Private Sub formAssAddEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not bREChecked Then Call frmMain.ChkAndSendReminderEmail()
        bREChecked = True

    End Sub

    ''' <summary>
    ''' Mails the ref currently shown in cmbRef1 with the given email type. A missing ref or a blank
    ''' email address shows a message and returns False. A successful send ticks Notified on screen
    ''' only, and SaveItem stores it.
    ''' </summary>
    Public Function EmailRefs(ByVal IEmailType As Integer) As Boolean
        Dim bSend As Boolean = True
        Dim Sent As Boolean = False

        RefsToMail.Clear()
        If XRefs.FindItemWithText(Me.cmbRef1.Text, R) And R.Email.Length > 0 Then
            RefsToMail.Add(R)
        Else
            MessageBox.Show("Assigned Ref's Email Address not found.", "Ref is Unassigned or Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bSend = False
        End If

        If bSend Then
            Sent = fMain.EmailRefGame(RefsToMail, G, IEmailType)
            If Sent Then Me.chkNRef1.Checked = True
        End If

        Return Sent

    End Function
End Class
