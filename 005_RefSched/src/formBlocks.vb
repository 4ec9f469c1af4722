' Lets the user view and edit one referee's Blocked, Preferred and Not Preferred lists of refs,
' organizations, teams and sites, all kept as rows in RS_Blocks with UserType 'R'. On load it asks
' frmAll2 to show all refs, clubs, teams and sites, then SetupControls fills the two dropdowns and
' SetCounts tallies existing rows into a grid of twelve count labels. Clicking a count label
' selects the matching subject and type. The Select button passes those choices to SetBlocks,
' which rewrites that one subject/type pair and reloads games and assignments. Subject codes 1–4
' and type codes 1–3 are dropdown index plus one, so item order in the dropdowns must match the
' stored codes.
Option Strict Off
Option Explicit On

Imports ET

Public Class formBlocks

    Private fMain As formMain
    ''' <summary>
    ''' Starts as Nothing and is passed as-is to each Et* helper in SetBlocks.
    ''' </summary>
    Public et As clsETEleTab = Nothing
    Public tblBlocks As DataTable
    ''' <summary>
    ''' Shared by SetCounts (every row for the referee) and SetBlocks (only the chosen subject/type
    ''' pair), so its contents depend on which ran last.
    ''' </summary>
    Public tblCurBlocks As DataTable
    ''' <summary>
    ''' Used both as a per-row running tally in SetCounts and as the new row count in SetBlocks.
    ''' </summary>
    Public NBlocks As Integer
    Public IBlockSubject As Integer
    Public IBlockType As Integer
    Public Block_ID As Integer
    Public strBlockType As String
    Public strBlockSubject As String
    Public Mess As String
    Public strOrgName As String
    Public strNBlocks As String
    ''' <summary>
    ''' Referee being edited; its DID keys every query and insert here, and its NameFL appears in
    ''' the captions.
    ''' </summary>
    Public R1 As clsRef

    Private Sub formBlocks_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        frmAll2.ShowAllRefs()
        frmAll2.ShowAllSchClub()
        frmAll2.ShowAllTeams()
        frmAll2.ShowAllSites()
        SetupControls()

    End Sub
    Private Sub btnClearAll_Click(sender As Object, e As EventArgs) Handles btnClearAll.Click

        Dim Response As DialogResult
        Dim Title As String

        ' The title text is shown as the message body, and the second string becomes the dialog
        ' caption.
        Title = "Remove All Blocks, Preferred, and Not Preferred Selections for " & R1.NameFL & "?"

        Response = MessageBox.Show(Title, "Remove All Blocks and Preferences for " & R1.NameFL & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If Response = Windows.Forms.DialogResult.No Then

            Exit Sub

        End If

        ' Removes every subject and type for this referee in the current chapter at once, not just
        ' the selected pair; SetCounts then blanks all labels because no rows remain.
        Sql = "Delete From RS_Blocks Where Chp_ID=" & Chp_ID.ToString & " And UserType='R' " & " And Ref_DID=" & R1.DID.ToString

        Dbo.GenNonQuerySql(Sql)

        SetCounts()

    End Sub
    ''' <summary>
    ''' Single handler for all twelve count labels. The R/O/T/S letter picks subject index 0–3 and
    ''' the B/P/NP suffix picks type index 0–2, so clicking lblTP selects Teams + Preferred.
    ''' Changing SelectedIndex raises the dropdown change handler, which refreshes the button
    ''' caption.
    ''' </summary>
    Private Sub lblRB_Click(sender As Object, e As EventArgs) Handles lblRNP.Click, lblONP.Click, lblSNP.Click, lblTNP.Click, lblTP.Click, lblTB.Click, lblOP.Click, lblOB.Click, lblSB.Click, lblSP.Click, lblRP.Click, lblRB.Click

        If sender Is lblRB Then

            ddlBlockSubject.SelectedIndex = 0
            ddlBlockType.SelectedIndex = 0

        ElseIf sender Is lblRP Then

            ddlBlockSubject.SelectedIndex = 0
            ddlBlockType.SelectedIndex = 1

        ElseIf sender Is lblRNP Then

            ddlBlockSubject.SelectedIndex = 0
            ddlBlockType.SelectedIndex = 2

        ElseIf sender Is lblOB Then

            ddlBlockSubject.SelectedIndex = 1
            ddlBlockType.SelectedIndex = 0

        ElseIf sender Is lblOP Then

            ddlBlockSubject.SelectedIndex = 1
            ddlBlockType.SelectedIndex = 1

        ElseIf sender Is lblONP Then

            ddlBlockSubject.SelectedIndex = 1
            ddlBlockType.SelectedIndex = 2

        ElseIf sender Is lblTB Then

            ddlBlockSubject.SelectedIndex = 2
            ddlBlockType.SelectedIndex = 0

        ElseIf sender Is lblTP Then

            ddlBlockSubject.SelectedIndex = 2
            ddlBlockType.SelectedIndex = 1

        ElseIf sender Is lblTNP Then

            ddlBlockSubject.SelectedIndex = 2
            ddlBlockType.SelectedIndex = 2
        ElseIf sender Is lblSB Then

            ddlBlockSubject.SelectedIndex = 3
            ddlBlockType.SelectedIndex = 0

        ElseIf sender Is lblSP Then

            ddlBlockSubject.SelectedIndex = 3
            ddlBlockType.SelectedIndex = 1

        ElseIf sender Is lblSNP Then

            ddlBlockSubject.SelectedIndex = 3
            ddlBlockType.SelectedIndex = 2


        End If

    End Sub

    ''' <summary>
    ''' Stores the referee before InitializeComponent. Load and SetupControls read R1.NameFL and
    ''' R1.DID, so RI must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal fMainI As formMain, ByVal RI As clsRef)

        fMain = fMainI
        R1 = RI

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Help.ShowHelp(Me, HelpFile, HelpNavigator.KeywordIndex, "Blocks")
    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles lblRP.Click

    End Sub

    ''' <summary>
    ''' Shared by both dropdowns, so the caption follows either change, e.g. "Select Teams
    ''' Preferred".
    ''' </summary>
    Private Sub ddlBlockSubject_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ddlBlockSubject.SelectedIndexChanged, ddlBlockType.SelectedIndexChanged

        btnBlocks.Text = "Select " & ddlBlockSubject.Text & " " & ddlBlockType.Text

    End Sub
    ''' <summary>
    ''' Item order here fixes the codes used elsewhere: Refs=1, organization type=2, Teams=3,
    ''' Sites=4, and Blocked=1, Preferred=2, Not Preferred=3. Both rely on SelectedIndex + 1.
    ''' </summary>
    Public Sub SetupControls()

        strOrgName = DBPrefs.strOrgTypes
        Label5.Text = DBPrefs.strOrgTypes & ":" 'Label for Blocked Orgs

        With ddlBlockSubject.Items

            .Clear()
            .Add("Refs")
            ' The second subject shows the configured organization type name rather than fixed
            ' text, while its stored code stays 2.
            .Add(DBPrefs.strOrgTypes)
            .Add("Teams")
            .Add("Sites")
            ' Setting the index raises SelectedIndexChanged while ddlBlockType may still be empty,
            ' so the caption is set again explicitly below.
            ddlBlockSubject.SelectedIndex = 0

        End With

        With ddlBlockType
            .Items.Clear()
            .Items.Add("Blocked")
            .Items.Add("Preferred")
            .Items.Add("Not Preferred")
            .SelectedIndex = 0

        End With

        Me.Text = "Blocks and Preferences for " & R1.NameFL

        btnBlocks.Text = "Select " & ddlBlockSubject.Text & " " & ddlBlockType.Text

        SetCounts()

    End Sub
    ''' <summary>
    ''' Rebuilds all twelve counts from the database instead of trusting label text. Each label is
    ''' blanked, then every stored row for the referee adds one to the label chosen by its
    ''' Block_Subject and Block_Type. A pair with no rows keeps an empty label rather than showing
    ''' 0.
    ''' </summary>
    Public Sub SetCounts()

        Dim nCt As Label

        lblRB.Text = ""
        lblRP.Text = ""
        lblRNP.Text = ""

        lblOB.Text = ""
        lblOP.Text = ""
        lblONP.Text = ""

        lblTB.Text = ""
        lblTP.Text = ""
        lblTNP.Text = ""

        lblSB.Text = ""
        lblSP.Text = ""
        lblSNP.Text = ""


        'Load Current Ref Blocks
        Sql = "Select * From RS_Blocks Where Chp_ID=" & Chp_ID.ToString & " And UserType='R' " &
        " And Ref_DID=" & R1.DID.ToString & " Order by Block_Subject, Block_Type"

        tblCurBlocks = Dbo.GetTab(Sql, "CurBlocks")

        ' With no result table, every label stays blank.
        If tblCurBlocks Is Nothing OrElse tblCurBlocks.Rows Is Nothing Then Exit Sub

        For Each dRow As DataRow In tblCurBlocks.Rows

            IBlockSubject = dRow("Block_Subject")
            IBlockType = dRow("Block_Type")

            Select Case IBlockSubject

                Case 1 ' Refs

                    Select Case IBlockType
                        Case 1
                            nCt = lblRB
                        Case 2
                            nCt = lblRP
                        Case 3
                            nCt = lblRNP

                    End Select

                Case 2 ' Orgs

                    Select Case IBlockType

                        Case 1
                            nCt = lblOB
                        Case 2
                            nCt = lblOP
                        Case 3
                            nCt = lblONP

                    End Select

                Case 3 ' Teams

                    Select Case IBlockType

                        Case 1
                            nCt = lblTB
                        Case 2
                            nCt = lblTP
                        Case 3
                            nCt = lblTNP

                    End Select

                Case 4 ' Sites

                    Select Case IBlockType

                        Case 1
                            nCt = lblSB
                        Case 2
                            nCt = lblSP
                        Case 3
                            nCt = lblSNP

                    End Select

            End Select

            ' The label's own text holds the running total. Two rows with subject 3 and type 2
            ' take lblTP from "" to "1" to "2".
            NBlocks = 0 ' Current Blocked, Preferred, and Not Preferred Objects

            ' An empty label means no earlier row for this pair, so the count starts from zero.
            If nCt.Text.Length > 0 Then NBlocks = Val(nCt.Text)
            NBlocks += 1

            nCt.Text = NBlocks.ToString.Trim

        Next

    End Sub

    Private Sub btnBlockRefs_Click(sender As Object, e As EventArgs) Handles btnBlocks.Click

        strBlockSubject = ddlBlockSubject.Text
        strBlockType = ddlBlockType.Text

        ' Converts the 0-based dropdown positions into the 1-based codes stored in Block_Subject
        ' and Block_Type.
        IBlockSubject = ddlBlockSubject.SelectedIndex + 1
        IBlockType = ddlBlockType.SelectedIndex + 1

        SetBlocks(strBlockSubject, strBlockType, IBlockSubject, IBlockType)

    End Sub

    ''' <summary>
    ''' Loads the stored rows for one subject/type pair in Block_Order order. It hands them to the
    ''' Et* helper for that subject, along with the ID column name. A returned table replaces that
    ''' pair's rows entirely. Nothing means the stored rows are left as they were.
    ''' </summary>
    Public Sub SetBlocks(strBlockSubject As String, strBlockType As String, IBlockSubject As Integer, IBlockType As Integer)

        Dim BlockCt As Integer = 0

        Try

            lblRefsBlocked.Text = ""

            'Load Current Ref Blocks
            Sql = "Select * From RS_Blocks Where Chp_ID=" & Chp_ID.ToString & " And UserType='R' " & " And Ref_DID=" & R1.DID.ToString & " And Block_Subject=" & IBlockSubject.ToString & " And Block_Type=" & IBlockType.ToString &
            " Order by Block_Order Asc"

            ' The DataTable name is the subject and type text joined, e.g. "TeamsBlocked".
            tblCurBlocks = Dbo.GetTab(Sql, strBlockSubject & strBlockType)

            ' Caption text for the helper, e.g. "Sites Not Preferred".
            Dim ItemType As String = strBlockSubject & " " & strBlockType

            If IBlockSubject = 1 Then

                tblBlocks = EtBlockRefs(et, ItemType, tblCurBlocks, "RID")

            ElseIf IBlockSubject = 2 Then

                tblBlocks = EtBlockSchClubADs(et, ItemType, tblCurBlocks, "OID")

            ElseIf IBlockSubject = 3 Then

                tblBlocks = EtBlockTeams(et, "", ItemType, tblCurBlocks, "TID")

            ElseIf IBlockSubject = 4 Then

                tblBlocks = EtBlockSites(et, "", ItemType, tblCurBlocks, "SID")

            End If

            ' A Nothing result writes nothing, and the count label keeps its previous text.
            If tblBlocks Is Nothing Then

                NBlocks = 0
                Mess = strBlockSubject & " Set as " & strBlockType & " unchanged."

            Else

                NBlocks = tblBlocks.Rows.Count

                ' Delete-then-insert scopes to the same referee, chapter, subject and type as the
                ' select above, so other pairs are untouched.
                Sql = "Delete From RS_Blocks Where Chp_ID=" & Chp_ID.ToString & " And UserType='R' " & " And Ref_DID=" & R1.DID.ToString & " And Block_Subject=" & IBlockSubject.ToString & " And Block_Type=" & IBlockType.ToString

                Dbo.GenNonQuerySql(Sql)

                Dim dRow As DataRow

                For Each dRow In tblBlocks.Rows

                    ' Block_Order is the row's 1-based position in the returned table. The third
                    ' row is stored with order 3, and the select above sorts by it.
                    BlockCt += 1

                    If IBlockSubject = 1 Then

                        ' The column read here must match the ID column name given to that
                        ' subject's helper (RID, OID, TID or SID).
                        Block_ID = dRow("RID")

                    ElseIf IBlockSubject = 2 Then

                        Block_ID = dRow("OID")

                    ElseIf IBlockSubject = 3 Then

                        Block_ID = dRow("TID")

                    ElseIf IBlockSubject = 4 Then

                        Block_ID = dRow("SID")

                    End If

                    Sql = "Insert into RS_Blocks (Ref_DID,Chp_ID,UserType, Block_DID,Block_Subject,Block_Type, Block_Order ) values " &
("(" & R1.DID.ToString & "," & Chp_ID.ToString & ",'R'," & Block_ID.ToString & "," & IBlockSubject.ToString & "," & IBlockType.ToString & ", " & BlockCt.ToString & ")")

                    Dbo.GenNonQuerySql(Sql)

                Next

                ' Games and assignments are reloaded only when rows were rewritten.
                XGames.GetItemsFromDB()
                XAsss.GetItemsFromDB() ' Reload Referee Assignments

                strNBlocks = NBlocks.ToString

                ' Only the label for the pair just saved is updated. A table with zero rows shows
                ' "0" here, while SetCounts would leave it blank.
                Select Case IBlockSubject

                    Case 1 ' Refs
                        Select Case IBlockType
                            Case 1
                                lblRB.Text = strNBlocks
                            Case 2
                                lblRP.Text = strNBlocks
                            Case 3
                                lblRNP.Text = strNBlocks
                        End Select

                    Case 2 ' Orgs
                        Select Case IBlockType
                            Case 1
                                lblOB.Text = strNBlocks
                            Case 2
                                lblOP.Text = strNBlocks
                            Case 3
                                lblONP.Text = strNBlocks
                        End Select

                    Case 3 ' Teams
                        Select Case IBlockType
                            Case 1
                                lblTB.Text = strNBlocks
                            Case 2
                                lblTP.Text = strNBlocks
                            Case 3
                                lblTNP.Text = strNBlocks
                        End Select

                    Case 4 ' Sites
                        Select Case IBlockType
                            Case 1
                                lblSB.Text = strNBlocks
                            Case 2
                                lblSP.Text = strNBlocks
                            Case 3
                                lblSNP.Text = strNBlocks
                        End Select

                End Select

                Mess = NBlocks.ToString & " " & strBlockSubject & " Set as " & strBlockType & "."

            End If

            lblRefsBlocked.Text = Mess
            ' Runs on both the changed and unchanged paths.
            frmAll2.InitTables()


        Catch ex As Exception

            ' Any exception from the query, helper, inserts or reloads ends up here and is shown
            ' as a message box.
            MessageBox.Show("SetBlocks Exception: " & ex.Message)

        End Try

    End Sub


End Class
