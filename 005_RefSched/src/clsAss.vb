''' <summary>
''' Holds one referee slot on a game, identified by its game and position, with the assigned
''' referee, status flags, travel distance and time, and pay. GetFldsFromDBSql reads RS_RefGame rows
''' joined to RS_Games, and GetData fills the fields from a reader row. The item ID comes from
''' Game_ID*10+Pos, and the game object is taken from XGames. The save and delete SQL find the row
''' by Game_ID and Pos, so both must be set before those methods are called. Display text, fee and
''' referee name are worked out on demand from the linked game and the XRefs collection.
''' </summary>
Public Class clsAss
    Inherits clsItem
    Public Game_ID As Integer
    Private _ref_ID As Integer
    Public Property Ref_ID() As Integer
        Get
            Return _ref_ID
        End Get
        Set(ByVal Value As Integer)
            _ref_ID = Value
        End Set
    End Property

    Public Pos As Integer
    Public NotfRef As Boolean
    Public ConfRef As Boolean
    Public RemdRef As Boolean
    Public PaidRef As Boolean
    Public Distance_Text As String = ""
    Public Distance_Meters As Integer
    Public Time_Text As String
    Public Time_Seconds As Integer
    Public Pay As Double
    ''' <summary>
    ''' Linked game object. The code looks into it without checking, for example in ShortText and
    ''' Clear, which writes into its per-position arrays.
    ''' </summary>
    Public G As clsGame
    Private Sql As String
    Public DistTime As clsDistTime

    Public Sub New()
        Me.ItemID = 0
        Me.ItemType = "Ass"
    End Sub
    ''' <summary>
    ''' Copies the fields into A2 and creates A2 if it is Nothing; ByRef lets the caller see the new
    ''' object. G is shared as a reference, not duplicated.
    ''' </summary>
    Public Sub CopyAss(ByRef A2 As clsAss)
        If A2 Is Nothing Then A2 = New clsAss
        A2.ItemID = Me.ItemID
        A2.DID = Me.DID
        A2.Game_ID = Me.Game_ID
        A2.G = Me.G
        A2.Ref_ID = Me.Ref_ID
        A2.Pos = Me.Pos
        A2.NotfRef = Me.NotfRef
        A2.ConfRef = Me.ConfRef
        A2.RemdRef = Me.RemdRef
        A2.PaidRef = Me.PaidRef
        A2.bInGrid = Me.bInGrid
        A2.Distance_Text = Me.Distance_Text
        A2.Distance_Meters = Me.Distance_Meters
        A2.Time_Text = Me.Time_Text
        A2.Time_Seconds = Me.Time_Seconds
        A2.Pay = Me.Pay
    End Sub
    ''' <summary>
    ''' Game_ID, Pos, ItemID and G are kept, so the slot still points at the same row. Only the
    ''' referee and the status data are reset.
    ''' </summary>
    Public Sub Clear()
        Me.Ref_ID = 0
        Me.DID = 0
        Me.NotfRef = False
        Me.ConfRef = False
        Me.RemdRef = False
        Me.PaidRef = False
        Me.Distance_Text = ""
        Me.Distance_Meters = 0
        Me.Time_Seconds = 0
        Me.Time_Text = ""
        Me.Pay = 0
        ' Pos is the index into the game's arrays, so the matching entry is cleared too. This
        ' keeps the game's view of the slot in step with this object. A Pos of 0 or a missing game
        ' skips this step.
        If Me.Pos > 0 And Not (Me.G Is Nothing) Then
            Me.G.AssRefs(Me.Pos) = 0
            Me.G.NotfRefs(Me.Pos) = False
            Me.G.ConfRefs(Me.Pos) = False
            Me.G.RemdRefs(Me.Pos) = False
            Me.G.PaidRefs(Me.Pos) = False
            Me.G.Pay(Me.Pos) = 0
        End If
    End Sub
    Public Overrides ReadOnly Property Text() As String
        Get
            If Me.ItemID = 0 Then Return "None"
            Return Me.TextA
        End Get
    End Property
    Public Overrides ReadOnly Property TextA() As String
        Get
            ' The " (AID:n)" suffix is added only when DBPrefs.bShowIDs is set.
            TextA = Me.GameTitle & ", " & "Ref" & Me.Pos.ToString & ": " & Me.RefName & IIf(DBPrefs.bShowIDs, " (AID:" & Me.DID.ToString & ")", "")
        End Get
    End Property

    Public ReadOnly Property ShortText() As String
        Get
            If Me.ItemID = 0 Then Return "None"
            Return Me.G.ShortText & ", Ref: " & Me.Pos.ToString & ": " & Me.RefName
        End Get
    End Property
    ''' <summary>
    ''' Adding uses the same Update as saving, so it only changes an RS_RefGame row that already
    ''' exists for this Game_ID and Pos.
    ''' </summary>
    Public Overrides Function AddtoDBSql() As String
        Return Me.SavetoDBSql
    End Function
    Public Overrides Function SavetoDBSql() As String
        ' Flags are stored as 'Y'/'N'. Text values have single quotes doubled so they can sit
        ' inside SQL literals, and numbers are joined in as they are.
        SavetoDBSql = "Update RS_RefGame" _
            & " Set " _
            & "Ref_ID=" & Me.Ref_ID & ", " _
            & "Notified='" & IIf(Me.NotfRef, "Y", "N") & "', " _
            & "Confirmed='" & IIf(Me.ConfRef, "Y", "N") & "', " _
            & "ReminderSent='" & IIf(Me.RemdRef, "Y", "N") & "', " _
            & "Paid='" & IIf(Me.PaidRef, "Y", "N") & "', " _
            & "Distance_Text='" & Replace(Me.Distance_Text, "'", "''") & "', " _
            & "Distance_Meters=" & Me.Distance_Meters & ", " _
            & "Time_Text='" & Replace(Me.Time_Text, "'", "''") & "', " _
            & "Time_Seconds=" & Me.Time_Seconds & ", " _
            & "Pay=" & Dbo.SqlMoney(Me.Pay) & " " _
            & "where " _
            & "Game_ID=" & Me.Game_ID & " and " _
            & "Pos=" & Me.Pos
    End Function

    ''' <summary>
    ''' With bAsk the user confirms in a Yes/No box; without it the answer is always True. Any
    ''' exception while asking gives False.
    ''' </summary>
    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        Dim bResult As Boolean = True
        Try
            If bAsk Then
                bResult = MessageBox.Show("Clear Assignment: " & Me.Text & "?", "Clear Assignment?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
            Else
                bResult = True
            End If
            Return (bResult)
        Catch ex As Exception
            Return (False)
        End Try
    End Function

    Public Overrides Function RemoveFromDBSql() As String
        Return "Delete from RS_RefGame where Game_ID=" & Me.Game_ID & " and Pos=" & Me.Pos
    End Function

    Public Overrides Function GetFldsFromDBSql() As String
        Dim s1 As String = "Select "
        ' Assignment_ID and DID are built as the game number times 10 plus position. For example,
        ' Game_ID 37 at Pos 2 gives 372. This works as a unique key only while Pos stays between 0
        ' and 9.
        Dim s2 As String = "(A.Game_ID * 10 + A.Pos) as Assignment_ID, (RS_Games.DID * 10 + A.Pos) as DID, A.Game_ID as Game_ID,A.Pos as Pos,A.Ref_ID as Ref_ID,A.Notified as Notified,A.Confirmed as Confirmed,A.ReminderSent as ReminderSent,A.Paid as Paid, A.Distance_Text as Distance_Text, A.Distance_Meters as Distance_Meters, A.Time_Seconds as Time_Seconds, A.Time_Text as Time_Text, A.Pay as Pay "
        Dim s3 As String = "from "
        Dim s4 As String = "(RS_RefGame A left join RS_Games on RS_Games.Game_ID=A.Game_ID) "
        Return s1 & s2 & s3 & s4
    End Function

    Public Overrides Function GetItemFromDBSql() As String
        ' The NumberRefs filter leaves out positions beyond the number of referees set for the
        ' game.
        Return (Me.GetFldsFromDBSql() & " Where (A.Pos<=RS_Games.NumberRefs) and A.Game_ID=" & Me.Game_ID & " and A.Pos=" & Me.Pos)
    End Function

    Public Overrides Function GetItemIDFromDBSql() As String
        Return ("Select (Game_ID*10 + Pos) as Ass_ID From RS_RefGame Where Game_ID=" & Me.Game_ID & " and Pos=" & Me.Pos)
    End Function

    Public Overrides Function GetItemsFromDBSql() As String
        ' The same NumberRefs filter applies here, and rows are limited to the current Chp_ID.
        Return Me.GetFldsFromDBSql & "Where (A.Pos<=RS_Games.NumberRefs) and A.Chp_ID=" & Chp_ID.ToString
    End Function

    Public Overrides Sub GetData(ByVal Rw As OleDb.OleDbDataReader)
        Try
            ' The ID is computed with the same *10+Pos formula as the SQL, so it matches
            ' Assignment_ID.
            Me.ItemID = Rw.Item("Game_ID") * 10 + Rw.Item("Pos")
            ' Every field is reset first, so a NULL column leaves the default rather than a value
            ' from an earlier row.
            Me.DID = 0
            Me.Game_ID = 0
            Me.Ref_ID = 0
            Me.Pos = 0
            Me.NotfRef = False
            Me.ConfRef = False
            Me.RemdRef = False
            Me.PaidRef = False
            Me.Distance_Text = ""
            Me.Distance_Meters = 0
            Me.Time_Text = ""
            Me.Time_Seconds = 0
            Me.Pay = 0
            Me.ItemText = ""

            If Not IsDBNull(Rw.Item("DID")) Then Me.DID = Rw.Item("DID")
            If Not IsDBNull(Rw.Item("Game_ID")) Then
                Me.Game_ID = Rw.Item("Game_ID")
                ' G is replaced only when the game is in XGames; otherwise it keeps whatever it
                ' held before.
                If XGames.oItems.Contains(Me.Game_ID) Then
                    Me.G = XGames.oItems(Me.Game_ID)
                End If
            End If
            If Not IsDBNull(Rw.Item("Ref_ID")) Then Me.Ref_ID = Rw.Item("Ref_ID")
            If Not IsDBNull(Rw.Item("Pos")) Then Me.Pos = Rw.Item("Pos")
            If Not IsDBNull(Rw.Item("Notified")) Then Me.NotfRef = CheckL(Rw.Item("Notified"), "Y")
            If Not IsDBNull(Rw.Item("Confirmed")) Then Me.ConfRef = CheckL(Rw.Item("Confirmed"), "Y")
            If Not IsDBNull(Rw.Item("ReminderSent")) Then Me.RemdRef = CheckL(Rw.Item("ReminderSent"), "Y")
            If Not IsDBNull(Rw.Item("Paid")) Then Me.PaidRef = CheckL(Rw.Item("Paid"), "Y")
            If Not IsDBNull(Rw.Item("Distance_Text")) Then Me.Distance_Text = Rw.Item("Distance_Text")
            If Not IsDBNull(Rw.Item("Distance_Meters")) Then Me.Distance_Meters = Rw.Item("Distance_Meters")
            If Not IsDBNull(Rw.Item("Time_Text")) Then Me.Time_Text = Rw.Item("Time_Text")
            If Not IsDBNull(Rw.Item("Time_Seconds")) Then Me.Time_Seconds = Rw.Item("Time_Seconds")
            If Not IsDBNull(Rw.Item("Pay")) Then Me.Pay = CDbl(Rw.Item("Pay"))
            ' After a load, the game's distance and time change flags are cleared, so the loaded
            ' values count as current.
            If Not Me.G Is Nothing Then
                Me.G.bDistTimeAddrssChgd = False
                Me.G.bDistTimeDestChgd = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public ReadOnly Property RefName() As String
        Get
            ' A Ref_ID of 0, or one not found in XRefs, shows as "None".
            If Me.Ref_ID = 0 Then Return "None"
            If XRefs.oItems.Contains(Me.Ref_ID) Then
                R = XRefs.oItems(Me.Ref_ID)
                Return R.Text
            End If
            Return "None"
        End Get
    End Property
    Public ReadOnly Property GameTitle() As String
        Get
            If Me.G Is Nothing Then Return "None"
            Return Me.G.Text
        End Get
    End Property
    Public ReadOnly Property Fee() As Double
        Get
            If Me.G Is Nothing Then Return 0
            ' Position 1 is paid the game's HRFee; every other position is paid RefFee. With no
            ' game the fee is 0.
            If Me.Pos = 1 Then Return G.HRFee
            Return G.RefFee
        End Get
    End Property

    Public Overrides Sub Show(ByVal AssNum As Integer)
        ' A count of 1 or less is treated as having no games.
        If XAsss.oItems.Count <= 1 Then
            MessageBox.Show("No possible Assignments exist because no Games are currently defined.", "No Assignments Exist", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        frmAss = New formAssAddEdit
        frmAss.fMain = frmMain
        ' bLoaded stays False while Setup runs and becomes True before ShowItem is set and the
        ' dialog opens modally.
        frmAss.bLoaded = False
        frmAss.WindowState = FormWindowState.Normal
        frmAss.Setup()
        frmAss.bLoaded = True
        frmAss.ShowItem = AssNum
        frmAss.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the text from Distance_Meters with up to two decimals. For example, 16093 m gives
    ''' "16.09 km." and 16.093*0.6214 gives "10 mi.".
    ''' </summary>
    Public Sub Convert_Distance_Text(ByVal bMetric As Boolean)

        If bMetric Then
            Me.Distance_Text = String.Format("{0:0.##}", (Me.Distance_Meters / 1000)) & " km."
        Else
            Me.Distance_Text = String.Format("{0:0.##}", (Me.Distance_Meters / 1000) * 0.6214) & " mi."
        End If
    End Sub
End Class
