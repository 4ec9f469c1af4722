Imports GenSubs.safestring
Imports OleDb

<Serializable()> _
Public Class clsSite
  Inherits clsItem

  ''' <summary>
  ''' A value of 0 means no club, and TextA then shows the GameSite alone.
  ''' </summary>
  Public SchClubID As Integer
  Public GameSite, GameSiteAddress As String
  Public SchClubName As String
    Public Sub New()
        SchClubID = 0
        GameSite = ""
        GameSiteAddress = ""
        SchClubName = ""

        ItemId = 0
        DIDfld = "SiteDID"
        ItemType = "Site"
    End Sub

    ''' <summary>
    ''' A blank SchClubName is filled from XSchClubs and cached. For example, SchClubID 5 with club
    ''' "Central" and GameSite "Field 2" gives "Central Field 2". If club 5 is not loaded, the
    ''' result is " Field 2".
    ''' </summary>
    Public Overrides ReadOnly Property TextA() As String
        Get
            If SchClubID = 0 Then Return GameSite
            If SchClubName.Length = 0 Then
                If XSchClubs.oItems.Contains(SchClubID) Then
                    S = CType(XSchClubs.oItems(SchClubID), clsSchClub)
                    SchClubName = S.Name
                End If
            End If

            Return SchClubName + " " + GameSite
        End Get
    End Property

    Private Shared Function QuoteSql(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("'", "''")
    End Function

    Public Overrides Function AddtoDBSql() As String
        ' DID goes in through ToString, while Chp_ID and SchClubID are joined with &. All three
        ' are unquoted numeric literals; only the two text columns are quoted.
        Return "Insert into RS_Sites " + _
        "(DID,Chp_ID,SchClub_ID,GameSite,GameSiteAddress" + _
        ") values (" + _
      DID.ToString + "," & _
        Chp_ID & "," & _
        SchClubID & ",'" + _
        QuoteSql(GameSite) + "','" + _
        QuoteSql(GameSiteAddress) + "')"
    End Function

    Public Overrides Function SavetoDBSql() As String
        ' Updates the row whose Site_Id equals ItemId. DID and Chp_ID are left unchanged.
        Return "Update RS_Sites Set " + _
                  "SchClub_ID=" & SchClubID & "," + _
                                       "GameSite='" + QuoteSql(GameSite) + "'," + _
                                   "GameSiteAddress='" + QuoteSql(GameSiteAddress) + "'" + _
                                   "where Site_Id=" & ItemId
    End Function

    ''' <summary>
    ''' Removes the site row, sets Site_ID to 0 on every game that used it, and then deletes its
    ''' RS_DistTime rows. All three are separate statements inside one Try.
    ''' </summary>
    Public Overrides Function RemoveFromDB() As Boolean
        Dim Sql As String
        If NoWrite() Then Return False

        Try
            Sql = "Delete from RS_Sites where Site_Id=" & ItemId
            Dbo.GenNonQuerySql(Sql)

            Sql = "Update RS_Games Set Site_ID=0 Where Site_ID=" & ItemId
            Dbo.GenNonQuerySql(Sql)

            Sql = "Delete from RS_DistTime where Site_Id=" & ItemId        'deletes all dist miles where this site is the Game Site.
            Dbo.GenNonQuerySql(Sql)

            Return True
        Catch e As Exception
            MessageBox.Show("Unable to read Games/Sites Table in Database." + vbCrLf + _
                            "Table may be in Edit mode.")
            Return False
        End Try
    End Function

    Public Overrides Function GetFldsFromDBSql() As String
        ' The left join keeps sites that have no club. For those, SchClubName is null and the
        ' ItemText sum comes back null, which GetData turns into empty strings.
        Return "Select Si.*,S.SchClubName,S.SchClubName+' '+Si.GameSite as ItemText " + _
        "From (RS_Sites Si left join RS_SchClubs S on Si.SchClub_ID=S.SchClub_ID) "
    End Function

    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() + _
        " where Site_ID=" & ItemId
    End Function

    Public Overrides Function GetItemFromDBSql_DID() As String
        ' Finds the site by DID within the current Chp_ID.
        Return GetFldsFromDBSql() + _
              " Where Si.Chp_ID=" + Chp_ID.ToString + _
                    " and Si.DID=" + DID.ToString
    End Function
    Public Overrides Function GetItemIDFromDBSql() As String
        ' A site is identified by its club, its exact GameSite text and Chp_ID together.
        Return "Select Site_ID From RS_Sites Where SchClub_ID=" + SchClubID.ToString + " and GameSite='" + QuoteSql(GameSite) + "' and Chp_ID=" + Chp_ID.ToString
    End Function

    Public Overrides Function GetItemsFromDBSql() As String
        Return GetFldsFromDBSql() + _
                    " Where Si.Chp_ID=" + Chp_ID.ToString + Constraints + _
                    " Order by SchClubName, Si.GameSite "
    End Function

    Public Overrides Function GetItemTextFromDBSql() As String
        Return GetFldsFromDBSql() + _
                    " Where Si.Chp_ID=" + Chp_ID.ToString + _
                    " and GameSite='" + QuoteSql(GameSite) + "'  "
    End Function

    ''' <summary>
    ''' Fields are reset first, so null columns leave 0 or "" instead of values from an earlier row.
    ''' </summary>
    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)
        ItemId = Rw("Site_ID")
        DID = 0
        ItemText = ""
        SchClubID = 0
        GameSite = ""
        GameSiteAddress = ""
        SchClubName = ""

        If Not IsDBNull(Rw("DID")) Then DID = Rw("DID")
        If Not IsDBNull(Rw("ItemText")) Then ItemText = Rw("ItemText")

        If Not IsDBNull(Rw("SchClub_ID")) Then SchClubID = Rw("SchClub_ID")
        If Not IsDBNull(Rw("GameSite")) Then GameSite = Rw("GameSite")
        If Not IsDBNull(Rw("GameSiteAddress")) Then GameSiteAddress = Rw("GameSiteAddress")
        If Not IsDBNull(Rw("SchClubName")) Then SchClubName = Rw("SchClubName")

    End Sub

    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        Dim Sql As String, bOK As Boolean = True
        Dim dt As DataTable

        Try
            Sql = "Select * from RS_Games where RS_Games.Site_ID=" & ItemId
            dt = Dbo.GetTab(Sql, "GamesAtSite")
            ' When games use this site, the user is asked whatever bAsk is, because RemoveFromDB
            ' would set Site_ID to 0 on those games. With 3 games, for example, the prompt says
            ' "... assigned to 3 Game(s)."
            If dt.Rows.Count > 0 Then
                bOK = MessageBox.Show(Text + " is currently assigned to " + dt.Rows.Count.ToString + " Game(s)." + vbCrLf + _
                                      "Do you still want to delete the Site?", "Delete " + Text + "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes

            Else
                If bAsk Then
                    bOK = MessageBox.Show("Delete Site: " + Text() + "?", "Delete Site?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
                Else
                    bOK = True
                End If
            End If


            Return bOK
        Catch e As Exception
            MessageBox.Show("Unable to read Games Table in Database." + vbCrLf + _
              "Table may be in Edit mode.")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Setup runs before ShowItem is set. The form is shown modally, and a new instance is created
    ''' on each call.
    ''' </summary>
    Public Overrides Sub Show(ByVal SiteNum As Integer)
        frmSite = New formSiteAddEdit
        With frmSite
            .WindowState = FormWindowState.Normal
            .Setup()
            .ShowItem = SiteNum
            .BringToFront()
            .ShowDialog()
        End With
    End Sub
End Class
