' Provides a window for adding, editing, deleting and stepping through the videos held in XVideos.
' The combo box lists a placeholder entry first, then videos in the order of the rows in
' frmAll2.DGVideos. Choosing an entry runs LoadItem, which fills the fields, sets curItem and sets
' the save button's caption to "Add" or "Save"; that caption later tells SaveItem whether to
' create or update. Saving runs through AskSave, then ChkSave, then SaveItem, which refreshes the
' grid with initVideos and rebuilds the list with LoadItems. Moving to another entry or closing
' first calls ChgItem, so unsaved edits can be offered for saving.
Option Explicit On
Imports System.ComponentModel
Imports GenSubs

Public Class formVideoAddEdit
    Implements BaseItemAddEditForm
    ''' <summary>
    ''' Shared scratch reference reused by LoadItem, LoadItems, SaveItem and ChgItem, so its value
    ''' depends on whichever of them ran last.
    ''' </summary>
    Private V As clsVideo
    ''' <summary>
    ''' The video currently shown; SaveItem, ChgItem, DeleteItem, ChkDelete and ShowItem all act on
    ''' it, and DeleteItem sets it to Nothing.
    ''' </summary>
    Private curItem As clsVideo
    Private bTextChanged As Boolean
    ''' <summary>
    ''' Passed to Sing to build the wording of prompts and error messages.
    ''' </summary>
    Private MenuType As String = "Videos"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Position()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        AskSave(False)
    End Sub

    Private Sub cmbVideos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        LoadItem(CStr(cmbItems.SelectedItem))
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextItem()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        PreviousItem()
    End Sub
    Private Sub VideoAddEdit_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        Position()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ChkDelete()
    End Sub

    ''' <summary>
    ''' The close is cancelled and the form only hidden, so the same instance is reused later; only
    ''' when gClosing is True does it really close.
    ''' </summary>
    Private Sub VideoAddEdit_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Me.Hide()
        ' If Form closing, don't cancel it.
        If Not gClosing Then e.Cancel = True
    End Sub

    Private Sub VideoAddEdit_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If ChgItem() Then AskSave(True)
        Me.Hide()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Videos")
    End Sub

    ''' <summary>
    ''' Returns False if any check fails and gathers every reason in Msg; the quote and length
    ''' checks also correct the text boxes, so a second attempt can pass. Example: the title "Bob's"
    ''' becomes "Bobs" and the call returns False with a message.
    ''' </summary>
    Public Function ChkSave(ByRef Msg As String, ByRef bNotifyAsk As Boolean) As Boolean Implements BaseItemAddEditForm.ChkSave
        Dim V As clsVideo = Nothing
        Msg = ""
        ChkSave = True
        Dim strTmp As String
        strTmp = Trim(txtTitle.Text)
        If XVideos.FindItemWithText(strTmp, V) Then
            ' A title match is a conflict only for a stored video (ID > 0), and only when adding
            ' (curItem.ID = 0) or when it is a different record, so re-saving a video under its
            ' own title is allowed.
            If V.ID > 0 And (curItem.ID = 0 Or V.ID <> curItem.ID) Then
                Msg = Msg & strTmp & " already Exists." & ControlChars.NewLine
                ChkSave = False
            End If
        End If

        If txtTitle.Text.Contains("'") Then
            Msg = Msg & "Titles cannot contain single quotes (')." & ControlChars.NewLine & "Single quote was removed." & ControlChars.NewLine
            txtTitle.Text = txtTitle.Text.Replace("'", "")
            ChkSave = False
        End If
        ' The "(new)" title is only rejected when the earlier checks passed.
        If ChkSave = True Then
            If txtTitle.Text = "(new)" Then
                Msg = Msg & "Title cannot be '(new)'."
                ChkSave = False
            End If
        End If


        If txtDescription.Text.Contains("'") Then
            Msg = Msg & "Description cannot contain single quotes (')." & ControlChars.NewLine & "Single quote was removed." & ControlChars.NewLine
            txtDescription.Text = txtDescription.Text.Replace("'", "")
            ChkSave = False
        End If
        ' This runs after quote removal, so the 250-character limit applies to the stripped text.
        If txtDescription.Text.Length > 250 Then
            txtDescription.Text = txtDescription.Text.Substring(0, 250)
            Msg = Msg & "Description length exceeded 250. Description was truncated." & ControlChars.NewLine
            ChkSave = False
        End If

    End Function

    ''' <summary>
    ''' The save button's caption picks the path: "Add" starts a fresh clsVideo, and "Save"
    ''' overwrites curItem's fields in place.
    ''' </summary>
    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        If cmdSave.Text = "Add" Then
            curItem = New clsVideo
        End If
        V = curItem
        V.Title = txtTitle.Text
        V.Rating = ddlRating.Text
        V.Url = txtUrl.Text()
        V.Description = txtDescription.Text
        ' The radio buttons are stored as the text "Video" or "Url", and ChgItem and LoadItem
        ' compare against those exact strings.
        V.Vid_Url = CStr(IIf(rbVideo.Checked, "Video", "Url"))

        If cmdSave.Text = "Save" Then
            V.SavetoDB()
            blnVideosChanged = True
            frmAll2.initVideos()
            SB.Panels(0).Text = V.Text & " saved."
            MessageBox.Show(V.Text & " saved.", "Video Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            V.AddtoDB(False, True)
            XVideos.oAdd(V)
            ' curItem is reset to the entry under key 0, the same entry whose text LoadItems puts
            ' first in the combo.
            curItem = CType(XVideos.oItems.Item(0), clsVideo)
            blnVideosChanged = True
            frmAll2.initVideos()
            SB.Panels(0).Text = V.Text & " added."
            MessageBox.Show(V.Text & " added.", "Video Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' This runs after initVideos has refreshed the grid, so the list picks up the new or
        ' renamed video in grid order.
        LoadItems()
        SaveItem = True
    End Function

    ''' <summary>
    ''' Compares every field against curItem. A "(new)" title always reports no change, so an
    ''' untouched blank entry never triggers a save prompt.
    ''' </summary>
    Public Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        V = curItem
        ChgItem = False

        If txtTitle.Text = "(new)" Then Return False
        If rbVideo.Checked And V.Vid_Url <> "Video" Then ChgItem = True
        If rbUrl.Checked And V.Vid_Url = "Video" Then ChgItem = True
        If V.Title <> txtTitle.Text Then ChgItem = True
        If V.Url <> txtUrl.Text Then ChgItem = True
        If V.Rating <> ddlRating.Text Then ChgItem = True
        If V.Description <> txtDescription.Text Then ChgItem = True

    End Function

    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        For Each de As DictionaryEntry In XVideos.oItems
            V = CType(de.Value, clsVideo)
            If V.Text = Name Then Exit For
        Next
        txtTitle.Text = V.Title
        txtUrl.Text = V.Url
        txtDescription.Text = V.Description
        ddlRating.Text = V.Rating
        If V.Vid_Url = "Video" Then rbVideo.Checked = True Else rbUrl.Checked = True
        curItem = V
        ' The "Add" caption set here is what SaveItem and AskSave read to choose between adding
        ' and updating.
        If V.Text = "(new)" Then
            rbVideo.Checked = True
            cmdSave.Text = "Add"
            ToolTip1.SetToolTip(cmdSave, "Add this " & V.Vid_Url)
            SB.Panels(0).Text = "Add " & curItem.Text
        Else
            cmdSave.Text = "Save"
            ToolTip1.SetToolTip(cmdSave, "Save this " & V.Vid_Url)
            ' Index 0 is the placeholder, so the count is Items.Count - 1. Example: with 10
            ' videos, the third one shows "(3/10)".
            SB.Panels(0).Text = "Edit: " & curItem.Text & " (" & CStr(cmbItems.SelectedIndex) & "/" & CStr(cmbItems.Items.Count - 1) & ")"
        End If
    End Sub

    ''' <summary>
    ''' Clears every bInGrid flag, then marks and lists only the videos whose ItemID appears in cell
    ''' 0 of a grid row. Videos missing from the grid stay out of the combo.
    ''' </summary>
    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        Dim ID As Integer
        For Each de As DictionaryEntry In XVideos.oItems
            V = CType(de.Value, clsVideo)
            V.bInGrid = False
        Next
        cmbItems.Items.Clear()
        cmbItems.Items.Add(XVideos.oItems(key:=0).Text)

        For Each R As DataGridViewRow In frmAll2.DGVideos.Rows 'This gets the order in the Grid (Sorted)
            ID = CInt(R.Cells(0).Value)
            For Each de As DictionaryEntry In XVideos.oItems
                V = CType(de.Value, clsVideo)
                If V.ItemID = ID Then
                    V.bInGrid = True
                    cmbItems.Items.Add(V.Text)
                    Exit For
                End If
            Next
        Next

        ' When nothing is current, or only the placeholder is listed, the placeholder is selected.
        If curItem Is Nothing Or cmbItems.Items.Count <= 1 Then
            cmbItems.SelectedIndex = 0 '"(new)"
            Exit Sub
        End If
        V = curItem
        ' Changing the selection raises SelectedIndexChanged, which reloads the fields through
        ' LoadItem.
        If cmbItems.FindStringExact(curItem.Text) > 0 Then
            cmbItems.SelectedItem = curItem.Text
        Else
            cmbItems.SelectedIndex = 0 '"(new)"
        End If
    End Sub

    ''' <summary>
    ''' Ratings are filled before LoadItems, because the selection made there loads a video's rating
    ''' into ddlRating.
    ''' </summary>
    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        LoadRatings()
        LoadItems()
        Position()
        HP.HelpNamespace = HelpFile
    End Sub

    Public Sub LoadRatings()
        ddlRating.Items.Clear()
        ddlRating.Items.Add("Optional")
        ddlRating.Items.Add("Recommended")
        ddlRating.Items.Add("Highly Recommended")
        ddlRating.Items.Add("Required")
    End Sub
    ''' <summary>
    ''' Puts the button group three button-heights above the bottom and centres it with integer
    ''' division. Example: width 600 and group width 300 gives Left 150.
    ''' </summary>
    Private Sub Position()
        grpBtn.Top = ClientSize.Height - cmdSave.Height * 3
        grpBtn.Left = (ClientSize.Width - grpBtn.Width) \ 2
    End Sub

    ''' <summary>
    ''' With curItem set to Nothing, LoadItems falls back to selecting the placeholder.
    ''' </summary>
    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        XVideos.Remove(curItem.ID)
        curItem = Nothing
        blnVideosChanged = True
        frmAll2.initVideos()
        LoadItems()
    End Sub

    ''' <summary>
    ''' When bAskSave is True, the user is asked first and a No returns False without validating;
    ''' the wording depends on whether the caption is "Save" or "Add". A False result from ChkSave
    ''' shows the collected reasons and saves nothing.
    ''' </summary>
    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        Dim bNotifyAsk As Boolean

        If bAskSave Then
            Dim response As Boolean
            If cmdSave.Text = "Save" Then
                response = (MessageBox.Show("Save the changes to " & curItem.Text & "?", "Save changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            Else
                response = (MessageBox.Show("Add the " & Sing(MenuType) & ": " & txtTitle.Text & "?", "Add the " & Sing(MenuType) & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            End If
            If Not response Then Return False
        End If
        If ChkSave(Msg, bNotifyAsk) Then
            If SaveItem() Then
                If cmdSave.Text = "Add" Then
                    cmbItems.SelectedIndex = 0
                End If
                AskSave = True
            Else
                AskSave = False
            End If
        Else
            MessageBox.Show(Sing(MenuType) & " cannot be Saved: " & ControlChars.NewLine & Msg, (Sing(MenuType) & " Not Saved."), MessageBoxButtons.OK, MessageBoxIcon.Information)
            AskSave = False
        End If

    End Function

    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        ' An ItemID of 0 marks the unsaved placeholder entry.
        If curItem.ItemID = 0 Then
            MessageBox.Show("Can't delete while adding a (new) " & Sing(MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' IsOkToRemoveFromDB(True) decides whether deletion goes ahead; DeleteItem runs only when
        ' it returns True.
        If curItem.IsOkToRemoveFromDB(True) Then DeleteItem()
    End Sub

    ''' <summary>
    ''' Any pending edit is offered for saving before moving, because the save can rebuild the list.
    ''' The index is therefore read after it.
    ''' </summary>
    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex < cmbItems.Items.Count - 1 Then
            cmbItems.SelectedIndex += 1
            LoadItem(CStr(cmbItems.Text))
        Else
            MessageBox.Show("That's the last one.")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors NextItem in the other direction, stopping at index 0.
    ''' </summary>
    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex > 0 Then
            cmbItems.SelectedIndex -= 1
            LoadItem(CStr(cmbItems.Text))
        Else
            MessageBox.Show("That's the first one.")
        End If
    End Sub

    ''' <summary>
    ''' Get returns the shown video's ItemID; Set looks the video up by that key in XVideos.oItems.
    ''' </summary>
    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            Return curItem.ItemID
        End Get
        Set(ByVal value As Integer)
            curItem = CType(XVideos.oItems.Item(value), clsVideo)
            ' If the combo already shows this text, setting it raises no change event, so LoadItem
            ' is called directly to refresh the fields.
            If cmbItems.SelectedItem <> curItem.Text Then
                cmbItems.SelectedItem = curItem.Text
            Else
                LoadItem(curItem.Text)
            End If

        End Set
    End Property

    ''' <summary>
    ''' The label reads "Code" in Video mode, matching how pbAddress1 treats the text as a video
    ''' code rather than an address.
    ''' </summary>
    Private Sub rbVideo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVideo.CheckedChanged
        If rbVideo.Checked Then
            lblCodeUrl.Text = "Code"
        End If
    End Sub
    Private Sub rbUrl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUrl.CheckedChanged
        If rbUrl.Checked Then
            lblCodeUrl.Text = "Url"
        End If
    End Sub

    Private Sub pbAddress1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbAddress1.Click
        Dim Target As String = ""
        Try
            If rbVideo.Checked = True And Not (txtUrl.Text.ToLower.StartsWith("http://") Or txtUrl.Text.ToLower.StartsWith("https://")) Then
                Target = "https://www.youtube.com/watch?v=" & txtUrl.Text

            Else
                Target = txtUrl.Text
            End If

            StartProcess(Target)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
