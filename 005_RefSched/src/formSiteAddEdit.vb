' Edits game sites. The item combo lists a placeholder entry first, then sites in the order of the
' main site grid, and choosing one loads its association, name and address into the fields. Saving
' runs AskSave, then ChkSave to validate, then SaveItem to write and refresh shared tables, then
' LoadItems to rebuild the combo and reselect the current site. Navigation, opening the drop-down
' and closing all check ChgItem first so unsaved edits can be offered for saving. curItem is the
' site on screen, while Si and S are scratch references that several methods overwrite.
Imports System.ComponentModel
Imports GenSubs.GSubs

Public Class formSiteAddEdit
    Inherits System.Windows.Forms.Form
    Implements BaseItemAddEditForm

    ''' <summary>
    ''' Scratch site reference that LoadItem, SaveItem, ChgItem and LoadItems overwrite, so its
    ''' value only holds within one call; ChkSave uses a local of the same name instead.
    ''' </summary>
    Private Si As clsSite
    ''' <summary>
    ''' Site whose values the fields show and against which ChgItem compares; Nothing after a
    ''' delete, which makes LoadItems fall back to the first combo entry.
    ''' </summary>
    Private curItem As clsSite
    Private S As clsSchClub
    ''' <summary>
    ''' Set by SaveItem when the address differs, so the assignment distance/time update runs only
    ''' for address edits.
    ''' </summary>
    Private bChgItemAddr As Boolean = False
    ''' <summary>
    ''' Set by SaveItem when association, name or address differ, and it chooses a full table
    ''' rebuild over a sites-only refresh.
    ''' </summary>
    Private bTextChanged As Boolean
    ''' <summary>
    ''' Passed through Sing to build the singular noun used in prompts.
    ''' </summary>
    Private MenuType As String = "Sites"

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Position()

    End Sub

    ''' <summary>
    ''' The label and tooltip take the organisation type from the preferences, so wording follows
    ''' the database settings.
    ''' </summary>
    Private Sub SiteAddEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label1.Text = DBPrefs.strOrgType + ":"
        ToolTip1.SetToolTip(cmbSchClub, DBPrefs.strOrgType + " that Site is Associated with - 'None' means available to all " + DBPrefs.strOrgTypes)

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        AskSave(False)

    End Sub


    Private Sub cmbSites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        LoadItem(cmbItems.SelectedItem)

    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextItem()

    End Sub
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        PreviousItem()

    End Sub

    Private Sub SiteAddEdit_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Position()

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ChkDelete()

    End Sub

    ''' <summary>
    ''' Hide first; unless the application is shutting down, the close is cancelled so the same form
    ''' instance is reused.
    ''' </summary>
    Private Sub SiteAddEdit_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Hide()
        If Not gClosing Then
            ' user is clicking the 'X' to close
            e.Cancel = True ' don't actuallly close, just hide
        End If

    End Sub

    Private Sub SiteAddEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    ''' <summary>
    ''' The save prompt only appears when fields differ from curItem, and the form hides whatever
    ''' the user answers.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        If ChgItem() Then
            AskSave(True)
        End If
        Hide()

    End Sub

    ''' <summary>
    ''' Prompts before the list opens so edits are not lost when another site is picked and LoadItem
    ''' overwrites the fields.
    ''' </summary>
    Private Sub cmbSites_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cmbItems.DropDown
        If ChgItem() Then
            AskSave(True)
        End If

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Sites")

    End Sub

    ''' <summary>
    ''' Runs every check, appending each failure to Msg, and returns False if any failed; bNotifyAsk
    ''' is left untouched. It can also change txtSiteName by stripping quotes.
    ''' </summary>
    Public Function ChkSave(ByRef Msg As String, ByRef bNotifyAsk As Boolean) As Boolean Implements BaseItemAddEditForm.ChkSave
        Msg = ""
        Dim Si As clsSite
        Dim bOK As Boolean = True
        Dim ItemKey, SQL As String
        ' "None" maps to the entry at key 0, whose ID the move check below tests for zero.
        If cmbSchClub.Text = "None" Then
            S = XSchClubs.oItems(0)
        Else
            XSchClubs.FindItemWithText(cmbSchClub.Text, S)
        End If
        ' Only for a saved site moving to a different specific association: any game at this site
        ' where both teams belong to other non-zero associations blocks the move. Example: site in
        ' association 3 moved to 5 with a game between teams of 2 and 4 fails.
        If curItem.ID <> 0 And S.ID <> 0 And curItem.SchClubID <> S.ID Then
            SQL = "Select G.Game_ID from (((((RS_Games G left join RS_Teams T1 on G.Home_ID=T1.Team_ID) left join RS_SchClubs S1 on T1.SchClub_ID=S1.SchClub_ID) left join RS_Teams T2 on G.Visitor_ID=T2.Team_ID) left join RS_SchClubs S2 on T2.SchClub_ID=S2.SchClub_ID) left join RS_Sites Si on G.Site_ID=Si.Site_ID) Where (G.Chp_ID =" + Chp_ID.ToString() + " and G.Site_ID = " + curItem.ID.ToString() + " and (S1.SchClub_ID <> " + S.ID.ToString() + " and S1.SchClub_ID<>0 and  S2.SchClub_ID <> " + S.ID.ToString() + " and S2.SchClub_ID<>0)) "
            If Dbo.GetTab(SQL, "Games").Rows.Count > 0 Then
                Msg = Msg + "Games exist on GameSite between other " + DBPrefs.strOrgTypes + ": " + curItem.Text + vbCrLf + "Can't move GameSite to " + cmbSchClub.Text + "." + vbCrLf
                bOK = False
            End If
        End If
        ' Names must be unique among saved sites (ID > 0) apart from this one, comparing trimmed
        ' text.
        For Each kvp As DictionaryEntry In XSites.oItems
            Si = CType(kvp.Value, clsSite)
            If Si.ID > 0 And Si.GameSite.Trim() = txtSiteName.Text.Trim() And Si.ID <> curItem.ID Then
                Msg = Msg & "GameSite Name must be unique.  This GameSite name is already in use." & vbCrLf
                bOK = False
                Exit For
            End If
        Next
        ' Key is association plus name, or just the name for None: "Central" and "Field 1" give
        ' "Central Field 1", None gives "Field 1" after Trim.
        ItemKey = Trim(IIf(cmbSchClub.Text.ToLower() = "none", "", cmbSchClub.Text) + " " + txtSiteName.Text)
        If XSites.FindItemWithText(ItemKey, Si) Then
            If Si.ID > 0 And (curItem.ID = 0 Or Si.ID <> curItem.ID) Then
                Msg = Msg & ItemKey + " already Exists." & vbCrLf
                bOK = False
            End If
        End If
        ' The quote is removed from the field, so a second save attempt passes this check.
        If txtSiteName.Text.Contains("'") Then
            Msg = Msg & "Names cannot contain single quotes (')." + vbCrLf + "Single quote was removed." & vbCrLf
            txtSiteName.Text = txtSiteName.Text.Replace("'", "")
            bOK = False
        End If
        ' The reserved-name checks only run if everything before passed, so their message appears
        ' alone.
        If bOK And txtSiteName.Text = "(new)" Then
            Msg = Msg & "GameSite cannot be '(new)'."
            bOK = False
        End If

        If bOK And txtSiteName.Text.ToLower() = "hometeamsite" Then
            Msg = Msg & "GameSite cannot be called 'HomeTeamSite', the title is reserved to mean Home Team's Site."
            bOK = False
        End If

        Return bOK

    End Function

    ''' <summary>
    ''' In Add mode a fresh clsSite is built; old values are compared before being overwritten to
    ''' decide how much shared data to refresh.
    ''' </summary>
    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        Dim bOK As Boolean = True
        If cmdSave.Text = "Add" Then
            curItem = New clsSite()
        End If
        Si = curItem
        bTextChanged = False
        If Si.SchClubName <> cmbSchClub.Text Or Si.GameSite <> txtSiteName.Text Or Si.GameSiteAddress <> txtSiteAddress.Text Then
            bTextChanged = True
        End If
        bChgItemAddr = False
        If Si.GameSiteAddress <> txtSiteAddress.Text Then
            bChgItemAddr = True
        End If
        ' Starts at 0 and takes the ID of the association whose name matches the combo text, so a
        ' text matching no name leaves 0.
        Si.SchClubID = 0
        For Each kvp As DictionaryEntry In XSchClubs.oItems
            S = CType(kvp.Value, clsSchClub)
            If S.Name = cmbSchClub.Text Then
                Si.SchClubID = S.ItemID
                Si.SchClubName = S.Name
            End If
        Next


        Si.GameSite = txtSiteName.Text
        Si.GameSiteAddress = txtSiteAddress.Text
        ' Save mode: a changed name, address or association flags sites, games and assignments as
        ' changed and rebuilds all tables; an unchanged save only refreshes sites.
        If cmdSave.Text = "Save" Then
            Si.SavetoDB()
            If bTextChanged Then
                blnSitesChanged = True
                blnGamesChanged = True
                blnAsssChanged = True
                If bChgItemAddr Then
                    XAsss.UpdateDistTimeSite(Si.ID)
                End If
                frmAll2.InitItemsTables()
            Else
                blnSitesChanged = True
                frmAll2.initSites()
            End If
            SB.Panels(0).Text = Si.Text + " saved."
            MessageBox.Show(Si.Text + " saved.", "Site Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Add mode: after the insert curItem returns to the key-0 entry, the first combo
            ' entry, ready for another add.
            Si.AddtoDB(False, True)
            XSites.oAdd(Si)
            curItem = XSites.oItems(0)
            blnSitesChanged = True
            frmAll2.initSites()
            SB.Panels(0).Text = Si.Text + " added."
            MessageBox.Show(Si.Text + " added.", "Site Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Rebuilds the combo and reselects curItem, which reloads the fields through
        ' SelectedIndexChanged.
        LoadItems()
        Return bOK

    End Function

    ''' <summary>
    ''' A name of "(new)" never counts as changed, so the placeholder never triggers a save prompt;
    ''' "None" is compared as an empty association name.
    ''' </summary>
    Public Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        Dim bChg As Boolean
        Si = curItem
        bChg = False
        If txtSiteName.Text = "(new)" Then
            bChg = False
        Else
            If Si.SchClubName <> IIf(cmbSchClub.Text.ToLower() = "none", "", cmbSchClub.Text) Then
                bChg = True
            End If
            If Si.GameSite <> txtSiteName.Text Then bChg = True
            If Si.GameSiteAddress <> txtSiteAddress.Text Then bChg = True
        End If
        Return bChg

    End Function

    ''' <summary>
    ''' Linear search by display text; if nothing matches, Si is left as the last site enumerated.
    ''' </summary>
    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        For Each kvp As DictionaryEntry In XSites.oItems
            Si = CType(kvp.Value, clsSite)
            If Si.Text = Name Then
                Exit For
            End If
        Next
        ' Set "None" first so it stays when the site's association has ID 0.
        cmbSchClub.Text = "None"
        S = XSchClubs.oItems(Si.SchClubID)
        If S.ID > 0 Then
            cmbSchClub.SelectedItem = S.Name
        End If
        txtSiteName.Text = Si.GameSite
        txtSiteAddress.Text = Si.GameSiteAddress
        curItem = Si
        If Si.GameSite = "(new)" Then
            cmdSave.Text = "Add"
            ToolTip1.SetToolTip(cmdSave, "Add this Site")
            SB.Panels(0).Text = "Add " + curItem.Text
        Else
            cmdSave.Text = "Save"
            ToolTip1.SetToolTip(cmdSave, "Save this Site")
            ' Position excludes the placeholder at index 0: the second real site of five shows
            ' "(2/5)".
            SB.Panels(0).Text = "Edit: " + curItem.Text + " (" + CStr(cmbItems.SelectedIndex) + "/" + CStr(cmbItems.Items.Count - 1) + ")"
        End If

    End Sub

    ''' <summary>
    ''' Only sites with a row in frmAll2.DGSites are listed, in grid order, matched on the ID in the
    ''' row's first cell; bInGrid marks exactly those sites.
    ''' </summary>
    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        Dim SiteID As Integer
        For Each kvp As DictionaryEntry In XSites.oItems
            Si = CType(kvp.Value, clsSite)
            Si.bInGrid = False
        Next
        cmbItems.Items.Clear()
        cmbItems.Items.Add(XSites.oItems(0).Text)
        For Each Row As DataGridViewRow In frmAll2.DGSites.Rows 'load items from Datagrid into combo
            SiteID = Row.Cells(0).Value
            For Each kvp As DictionaryEntry In XSites.oItems
                Si = CType(kvp.Value, clsSite)
                If Si.ItemID = SiteID Then
                    Si.bInGrid = True
                    cmbItems.Items.Add(Si.Text)
                    Exit For
                End If
            Next
        Next
        ' FindStringExact must return above 0, so a match only at the placeholder index also falls
        ' back to index 0.
        If curItem Is Nothing Or cmbItems.Items.Count <= 1 Then
            cmbItems.SelectedIndex = 0
        Else
            Si = curItem
            If cmbItems.FindStringExact(curItem.Text) > 0 Then
                cmbItems.SelectedItem = curItem.Text
            Else
                cmbItems.SelectedIndex = 0
            End If
        End If


    End Sub

    ''' <summary>
    ''' Fills the association combo, then selects the current site's association when one is loaded.
    ''' </summary>
    Public Sub LoadSchClubs()
        XSchClubs.LoadComboWithItems(cmbSchClub, False)
        cmbSchClub.SelectedIndex = 0
        If curItem IsNot Nothing Then
            cmbSchClub.SelectedItem = curItem.SchClubName
        End If

    End Sub

    ''' <summary>
    ''' LoadItems runs first because its combo selection loads curItem, which LoadSchClubs then
    ''' uses.
    ''' </summary>
    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        LoadItems()
        LoadSchClubs()
        Position()
        HP.HelpNamespace = HelpFile

    End Sub
    ''' <summary>
    ''' The button group sits three button heights above the bottom edge, centred with integer
    ''' division.
    ''' </summary>
    Private Sub Position()
        ' Position form
        grpBtn.Top = Me.ClientSize.Height - (cmdSave.Height * 3)
        grpBtn.Left = (Me.ClientSize.Width - grpBtn.Width) \ 2

    End Sub
    ''' <summary>
    ''' Clearing curItem before LoadItems makes the combo fall back to its first entry.
    ''' </summary>
    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        XSites.Remove(curItem.ID)
        curItem = Nothing
        blnSitesChanged = True
        blnGamesChanged = True
        blnAsssChanged = True
        frmAll2.InitItemsTables()
        LoadItems()

    End Sub
    ''' <summary>
    ''' With bAskSave True a No answer returns False before any validation; validation failures are
    ''' shown with the collected Msg.
    ''' </summary>
    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        Dim bOK, bGood, bNotifyAsk As Boolean
        If bAskSave Then
            If cmdSave.Text = "Save" Then
                bGood = MessageBox.Show("Save the changes to " + curItem.Text + "?", "Save changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            Else
                bGood = MessageBox.Show("Add the " + Sing(MenuType) + ": " + txtSiteName.Text + "?", "Add the " + Sing(MenuType) + "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            End If
            If Not bGood Then
                bOK = False
                GoTo Done
            End If
        End If
        If ChkSave(Msg, bNotifyAsk) Then
            If SaveItem() Then
                If cmdSave.Text = "Add" Then
                    cmbItems.SelectedIndex = 0
                End If
                bOK = True
            Else
                bOK = False
            End If
        Else
            MessageBox.Show(Sing(MenuType) + " cannot be Saved: " + vbCrLf + Msg, Sing(MenuType) + " Not Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bOK = False
        End If
Done:
        Return bOK


    End Function
    ''' <summary>
    ''' ItemID 0 is the placeholder being added; otherwise the site decides whether removal is
    ''' allowed, passing True.
    ''' </summary>
    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        If curItem.ItemID = 0 Then
            MessageBox.Show("Can't delete while adding a (new) " + Sing(MenuType) + ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If curItem.IsOkToRemoveFromDB(True) Then
                DeleteItem()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Offers to save, then advances; setting SelectedIndex also fires SelectedIndexChanged, so the
    ''' fields load before the explicit LoadItem as well.
    ''' </summary>
    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        If ChgItem() Then
            AskSave(True)
        End If
        If cmbItems.SelectedIndex < (cmbItems.Items.Count - 1) Then
            cmbItems.SelectedIndex += 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the last one.")
        End If

    End Sub

    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If ChgItem() Then
            AskSave(True)
        End If
        If cmbItems.SelectedIndex > 0 Then
            cmbItems.SelectedIndex = cmbItems.SelectedIndex - 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the first one.")
        End If

    End Sub

    ''' <summary>
    ''' The setter looks the site up by key; if it is already selected no change event fires, so
    ''' LoadItem is called directly.
    ''' </summary>
    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            Return curItem.ItemID
        End Get
        Set(ByVal Value As Integer)
            curItem = XSites.oItems(Value)
            If cmbItems.SelectedItem <> curItem.Text Then
                cmbItems.SelectedItem = curItem.Text
            Else
                LoadItem(curItem.Text)
            End If

        End Set
    End Property


    Private Sub cmbSchClub_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSchClub.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Opens a maps URL for the address; any failure is shown as a message instead of propagating.
    ''' </summary>
    Private Sub pbAddress1_Click(sender As Object, e As EventArgs) Handles pbAddress1.Click
        Try
            Dim url As String = MapsUrl(txtSiteAddress.Text)
            StartProcess(url)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
