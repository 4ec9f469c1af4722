' Shifts stored game dates forward or backward by a chosen number of hours, days, months or years,
' and deletes games older than a chosen number of months. The Load handler fills the dropdowns
' whose text the worker methods later parse and match, and the click handlers ask the user to
' confirm before calling ChgGameDates or DeletePastGames. Those workers save or remove each game
' in the database one at a time. They then reload the game and assignment collections, set both
' changed flags and rebuild the AllList tables.
Imports GenSubs

Public Class formChgGameTime
    Dim fMain As formMain

    Public Sub New(ByVal fMainI As formMain)
        fMain = fMainI
        InitializeComponent()
    End Sub

    Private Sub formChgGameTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The unit texts must match the Case labels in ChgDateTime exactly, because a text with no
        ' matching Case leaves GameDate unchanged but still saves the game.
        ddlUnits.Items.Clear()
        ddlUnits.Items.Add("Hours")
        ddlUnits.Items.Add("Days")
        ddlUnits.Items.Add("Months")
        ddlUnits.Items.Add("Years")

        ddlNumber.Items.Clear()
        For i = 1 To 31
            ddlNumber.Items.Add(i.ToString)
        Next

        ddlMonths.Items.Clear()
        For i = 1 To 6
            ddlMonths.Items.Add(i.ToString)
        Next

        ' Selecting index 0 makes the defaults 1 Hour and a 1-month deletion threshold.
        ddlUnits.SelectedIndex = 0
        ddlNumber.SelectedIndex = 0
        ddlMonths.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Games")
    End Sub

    Private Sub btnChgGameDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChgGameDates.Click
        Dim t As String
        Dim s As String
        Dim mbttl As String
        Dim Add As String = "Adding"
        ' The shown count is one less than oItems.Count, and the full-list loop in ChgGameDates
        ' likewise skips entries whose ItemID is not above zero.
        Dim AllCount As String = "All (" & (XGames.oItems.Count - 1).ToString & " Games)"
        Dim msg2 As String = ""

        If rbSubtract.Checked Then Add = "Subtracting"
        ' Subset mode needs a games table on the AllList form; without one, the user is told and
        ' no confirmation is shown.
        If rbSubset.Checked Then
            If frmAll2.TblGames Is Nothing Then
                MessageBox.Show("No Games are currently selected in the AllList form.", "No Games Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                msg2 = "Moving a Subset of the Games could cause Teams, Sites, or Refs to have conflicts in Schedules with other existing Games.  Program does not check here for conflicts." & vbCrLf & vbCrLf
                AllCount = "Current AllList Subset (" & frmAll2.TblGames.Rows.Count.ToString & " Games)"
            End If
        End If

        ' CInt of the number text is safe here because ddlNumber holds only the strings 1 to 31.
        t = ddlNumber.Text & " " & SingPlrl(ddlUnits.Text, CInt(ddlNumber.Text))
        s = msg2 & "Change " & AllCount & " GameDate/Times by " & Add & " " & t & "?"
        mbttl = "Change " & AllCount & " GameDate/Times"
        If MessageBox.Show(s, mbttl, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ChgGameDates()
        End If

    End Sub

    Public Sub ChgGameDates()
        Dim NUnits As Integer = CInt(ddlNumber.Text)
        Dim NCount As Integer
        Dim myDR As DataRow

        If NoWrite() Then Exit Sub

        ' Subtracting turns, for example, 3 Days into AddDays(-3) inside ChgDateTime.
        If rbSubtract.Checked Then NUnits = -1 * NUnits

        If rbSubset.Checked Then
            For Each myDR In frmAll2.TblGames.Rows
                ' Rows whose Game_ID GetGame cannot load are skipped and not counted.
                If GetGame(CInt(myDR.Item("Game_ID")), G) Then
                    ChgDateTime(G, NUnits)
                    NCount += 1
                End If
            Next
        Else
            For Each de As DictionaryEntry In XGames.oItems
                G = de.Value
                If G.ItemID > 0 Then
                    ChgDateTime(G, NUnits)
                    NCount += 1
                End If
            Next
        End If

        ' Both collections are reloaded only after every game has been saved, so the in-memory
        ' lists and the AllList tables reflect the database.
        XGames.GetItemsFromDB()
        XAsss.GetItemsFromDB()

        blnGamesChanged = True
        blnAsssChanged = True
        frmAll2.InitTables()
        MessageBox.Show(NCount.ToString & " Games GameDates have been changed.", NCount.ToString & " Games GameDates Changed", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub ChgDateTime(ByVal G As clsGame, ByVal NUnits As Integer)
        Select Case ddlUnits.Text
            Case "Hours"
                G.GameDate = G.GameDate.AddHours(NUnits)
            Case "Days"
                G.GameDate = G.GameDate.AddDays(NUnits)
            Case "Months"
                ' AddMonths keeps the day where possible and clamps it to the month's end, so Jan
                ' 31 plus 1 month becomes the last day of February.
                G.GameDate = G.GameDate.AddMonths(NUnits)
            Case "Years"
                G.GameDate = G.GameDate.AddYears(NUnits)
        End Select
        G.SavetoDB()
    End Sub

    Public Sub DeletePastGames()
        ' The month count is negated so it moves the cutoff into the past, so choosing 3 means
        ' that games dated before Now.AddMonths(-3) are removed.
        Dim NMonths As Integer = CInt(ddlMonths.Text) * -1
        Dim NCount As Integer
        For Each de As DictionaryEntry In XGames.oItems
            G = de.Value
            ' Only games strictly earlier than the cutoff are deleted.
            If G.GameDate < Now.AddMonths(NMonths) Then
                G.RemoveFromDB()
                NCount += 1
            End If
        Next
        XGames.GetItemsFromDB()
        XAsss.GetItemsFromDB()

        blnGamesChanged = True
        blnAsssChanged = True
        frmAll2.InitTables()
        MessageBox.Show(NCount.ToString & " Games before " & Now.AddMonths(NMonths).ToString("MM/dd/yyyy hh:mm tt") & " were Deleted.", NCount.ToString & " Games were Deleted", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnDeletePastGames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePastGames.Click
        Dim s As String
        Dim msg As String
        Dim mbttl As String

        s = ddlMonths.Text
        msg = "Delete Past Games that are " & s & " or more Months Old?"
        mbttl = "Delete Past Games?"
        If MessageBox.Show(msg, mbttl, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            DeletePastGames()
        End If
    End Sub

End Class
