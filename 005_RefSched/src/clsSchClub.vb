Imports GenSubs.safestring
Imports OleDb

''' <summary>
''' Marked Serializable so instances can go through the .NET serialization formatters; every data
''' member is a public field.
''' </summary>
<Serializable()> _
Public Class clsSchClub
    Inherits clsItem

    ''' <summary>
    ''' These text fields are kept non-null, first by the constructor and then by GetData, so
    ''' Address, bAddressEntered and the SQL builders can concatenate and trim them without checking
    ''' for Nothing.
    ''' </summary>
    Public Name, StreetAddr, City, State, Zip, Phone As String
  Public ADFirstName, ADLastName, ADPhone, ADCellPhone As String
  Public Email, SchClubType As String
  ''' <summary>
  ''' Stored in the InternetPassword column, not in a column called Password.
  ''' </summary>
  Public Password As String
    ''' <summary>
    ''' Starts at 01/01/1900. AddtoDBSql writes it, but SavetoDBSql does not include it, so an
    ''' update leaves the stored login date as it was.
    ''' </summary>
    Public LastLoginDate As DateTime

    Public Sub New()
        Name = ""
        StreetAddr = ""
        City = ""
        State = ""
        Zip = ""
        Phone = ""
        ADFirstName = ""
        ADLastName = ""
        ADPhone = ""
        ADCellPhone = ""
        Email = ""
        SchClubType = ""
        Password = ""
        ' "01/01/1900" reads the same in month-first and day-first cultures, so CDate gives the
        ' same date under either.
        LastLoginDate = CDate("01/01/1900")

        ItemId = 0
        DIDfld = "SchClubDID"
        ItemType = "SchClub"
        SchClubType = ""
    End Sub

    Public Overrides ReadOnly Property TextA() As String
        Get
            Return Name
        End Get
    End Property

    ''' <summary>
    ''' Joins the parts with fixed separators. For example, "12 Main", "Troy", "NY", "12180" gives
    ''' "12 Main, Troy, NY 12180". With every part blank it still returns ", ,  ", so it cannot show
    ''' whether an address exists; bAddressEntered answers that.
    ''' </summary>
    Public ReadOnly Property Address() As String
        Get
            Return (StreetAddr + ", " + City + ", " + State + " " + Zip)
        End Get
    End Property

    Public ReadOnly Property bAddressEntered() As Boolean
        Get
        ' State is left out of the test because GetData can fill it from DBPrefs.gState. A record
        ' with only State "NY" and blank street, city and zip still returns False.
        Return (StreetAddr.Trim() + City.Trim() + Zip.Trim()).Length > 0
        End Get
    End Property

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal, so O'Neil becomes
    ''' O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function QuoteSql(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("'", "''")
    End Function


    ''' <summary>
    ''' The column list and the value list must stay in the same order. InternetPassword sits
    ''' between ADLastName and ADPhone in both. DID and Chp_ID go in as unquoted numbers, and
    ''' Dbo.SqlDateTime formats the date literal.
    ''' </summary>
    Public Overrides Function AddtoDBSql() As String
        Return "Insert into RS_SchClubs " + _
        "(DID,Chp_ID,SchClubName,StreetAddr,City,State,Zip,Phone,ADFirstName,ADLastName" + _
        ",InternetPassword,ADPhone,ADCellPhone,Email,SchClubType,LastLoginDate " + _
        ") values (" + _
      DID.ToString + "," + _
        Chp_ID.ToString + ",'" + _
        QuoteSql(Name) + "','" + _
        QuoteSql(StreetAddr) + "','" + _
        QuoteSql(City) + "','" + _
        QuoteSql(State) + "','" + _
        QuoteSql(Zip) + "','" + _
        QuoteSql(Phone) + "','" + _
        QuoteSql(ADFirstName) + "','" + _
        QuoteSql(ADLastName) + "','" + _
                       QuoteSql(Password) + "','" + _
        QuoteSql(ADPhone) + "','" + _
        QuoteSql(ADCellPhone) + "','" + _
        QuoteSql(Email) + "','" + _
        QuoteSql(SchClubType) + "'," + _
      Dbo.SqlDateTime(LastLoginDate) + _
        " )"
    End Function

    ''' <summary>
    ''' Updates the row whose SchClub_ID equals ItemId. DID, Chp_ID and LastLoginDate are not among
    ''' the columns it sets.
    ''' </summary>
    Public Overrides Function SavetoDBSql() As String
        Return "Update RS_SchClubs Set " + _
                                       "SchClubName='" + QuoteSql(Name) + "'," + _
                                       "StreetAddr='" + QuoteSql(StreetAddr) + "'," + _
                                       "City='" + QuoteSql(City) + "'," + _
                                       "State='" + QuoteSql(State) + "'," + _
                                       "Zip='" + QuoteSql(Zip) + "'," + _
                                       "Phone='" + QuoteSql(Phone) + "'," + _
                                       "ADFirstName='" + QuoteSql(ADFirstName) + "'," + _
                                       "ADLastName='" + QuoteSql(ADLastName) + "'," + _
                                       "InternetPassword='" + QuoteSql(Password) + "'," + _
                                       "ADPhone='" + QuoteSql(ADPhone) + "'," + _
                                       "ADCellPhone='" + QuoteSql(ADCellPhone) + "'," + _
                                       "Email='" + QuoteSql(Email) + "'," + _
                                       "SchClubType='" + QuoteSql(SchClubType) + "' " + _
                                       "where SchClub_ID=" & ItemId
    End Function

    ''' <summary>
    ''' Teams and sites are counted by reading every matching row. If either count is above zero, it
    ''' shows a message and refuses without asking. Only when both counts are zero does bAsk decide
    ''' whether the user must confirm.
    ''' </summary>
    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        Dim Sql As String, bOK As Boolean = True
        Dim CntTeams, CntSites As Integer
        Try
            Sql = "Select * from RS_Teams where RS_Teams.SchClub_ID=" & ItemId
            Dr = Dbo.GenGetReader(Sql)
            CntTeams = 0
            While Dr.Read
                CntTeams += 1
            End While
            Dr.Close() : Dr.Dispose()

            Sql = "Select * from RS_Sites where RS_Sites.SchClub_ID=" & ItemId
            Dr = Dbo.GenGetReader(Sql)
            CntSites = 0
            While Dr.Read
                CntSites += 1
            End While

            Dr.Close() : Dr.Dispose()

        Catch e As Exception
            ' The reader is closed before the message is shown, so a failed read does not leave it
            ' open.
            If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
            MessageBox.Show("Unable to read Teams Table in Database." + vbCrLf + _
                            "Table may be in Edit mode.")
            Return False
        End Try
        Try
            ' For example, 2 teams and 0 sites produce "... has 2 Team(s) and 0 Sites ..." and a
            ' result of False.
            If CntTeams > 0 Or CntSites > 0 Then
                MessageBox.Show("The " + DBPrefs.strOrgType + ": " + Name + " has " + CntTeams.ToString + " Team(s) and " + CntSites.ToString + " Sites.  You must first delete the Teams and Sites.")
                bOK = False
            Else
                If bAsk Then
                    bOK = MessageBox.Show("Delete " + DBPrefs.strOrgType + ": " + Text() + "?", "Delete " + DBPrefs.strOrgType + "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
                Else
                    bOK = True
                End If
            End If
            Return bOK
        Catch e As Exception
            MessageBox.Show("Error Checking if it's ok to delete " + DBPrefs.strOrgType + ": " + Name + " ." + vbCrLf + _
                            e.Message)
             Return False
        End Try
End Function

''' <summary>
''' NoWrite stops the method before anything is deleted. The club row goes first, then its
''' RS_DistTime rows with Site_Id=0. These are separate statements, so if the second fails, the
''' first delete has already taken effect.
''' </summary>
Public Overrides Function RemoveFromDB() As Boolean
  Dim Sql As String
  If NoWrite() Then Return False

  Try
    Sql = "Delete from RS_SchClubs where SchClub_ID=" & ItemId
    Dbo.GenNonQuerySql(Sql)

    Sql = "Delete from RS_DistTime where Site_Id=0 and SchClub_ID=" & ItemId
    Dbo.GenNonQuerySql(Sql)

    Return True
    Catch e As Exception
      MessageBox.Show("Unable to read RS_SchClubs Table in Database." + vbCrLf + _
                      "Table may be in Edit mode.")
      Return False
    End Try
End Function
''' <summary>
''' Builds the SQL for the club row only. Unlike RemoveFromDB, it does not touch RS_DistTime.
''' </summary>
Public Overrides Function RemoveFromDBSql() As String
  Return "Delete from RS_SchClubs " + _
          "where RS_SchClubs.SchClub_ID=" & ItemId
End Function

    Public Overrides Function GetFldsFromDBSql() As String
        ' SchClubName+'' produces a computed column named ItemText alongside all the table
        ' columns.
        Return "Select *, SchClubName+'' as ItemText from RS_SchClubs "
    End Function

    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() + _
        " where SchClub_Id=" & ItemId
    End Function

    Public Overrides Function GetItemIDFromDBSql() As String
        ' Looks the club up by exact name within one Chp_ID. Two clubs with the same name there
        ' would both be returned.
        Return "Select SchClub_ID From RS_SchClubs Where SchClubName='" + _
          QuoteSql(Name) + _
          "' " + _
          " and Chp_ID=" + Chp_ID.ToString
    End Function

    Public Overrides Function GetItemsFromDBSql() As String
        Return GetFldsFromDBSql() + _
                " Where Chp_ID=" + Chp_ID.ToString + Constraints + _
                " Order by SchClubName "
    End Function

    Public Overrides Function GetItemTextFromDBSql() As String
        Return GetFldsFromDBSql() + _
                " Where Chp_ID=" + Chp_ID.ToString + _
                " and " + Dbo.SqlUpper + "(SchClubName)='" + _
                QuoteSql(ItemText.ToUpper) + "' "
    End Function

    ''' <summary>
    ''' Every field is reset before the row is read, so nothing carries over from a previous record.
    ''' A null column leaves its default: State from DBPrefs.gState, Password from
    ''' DBPrefs.strDefRefIntPassword, SchClubType "HS". LastLoginDate is not reset here, so a null
    ''' keeps the value the object already held.
    ''' </summary>
    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)

        ItemId = Rw("SchClub_ID")
        DID = 0
        ItemText = ""
        Name = ""
        StreetAddr = ""
        City = ""
        State = DBPrefs.gState
        Zip = ""
        Phone = ""
        ADFirstName = ""
        ADLastName = ""
        Password = DBPrefs.strDefRefIntPassword
        ADPhone = ""
        ADCellPhone = ""
        Email = ""
        SchClubType = "HS"

        If Not IsDBNull(Rw("DID")) Then DID = Rw("DID")
        ' ItemText is taken from SchClubName, not from the ItemText alias that GetFldsFromDBSql
        ' adds.
        If Not IsDBNull(Rw("SchClubName")) Then ItemText = Rw("SchClubName")


        If Not IsDBNull(Rw("SchClubName")) Then Name = Rw("SchClubName")
        If Not IsDBNull(Rw("StreetAddr")) Then StreetAddr = Rw("StreetAddr")
        If Not IsDBNull(Rw("City")) Then City = Rw("City")
    If Not IsDBNull(Rw("State")) Then State = Rw("State")
    If Not IsDBNull(Rw("Zip")) Then Zip = Rw("Zip")
        If Not IsDBNull(Rw("Phone")) Then Phone = Rw("Phone")
        If Not IsDBNull(Rw("ADFirstname")) Then ADFirstName = Rw("ADFirstname")
        If Not IsDBNull(Rw("ADLastname")) Then ADLastName = Rw("ADLastName")
    If Not IsDBNull(Rw("ADPhone")) Then ADPhone = Rw("ADPhone")
  If Not IsDBNull(Rw("ADCellPhone")) Then ADCellPhone = Rw("ADCellPhone")

  If Not IsDBNull(Rw("Email")) Then Email = Rw("Email")
    If Not IsDBNull(Rw("SchClubType")) Then SchClubType = Rw("SchClubType")

  If Not IsDBNull(Rw("InternetPassword")) Then Password = Rw("InternetPassword")

  If Not IsDBNull(Rw("LastLoginDate")) Then LastLoginDate = Rw("LastLoginDate")

End Sub

    ''' <summary>
    ''' Opens a new edit form each time. LoadItems runs before ShowItem is set, and ShowDialog
    ''' blocks until the form closes.
    ''' </summary>
    Public Overrides Sub Show(ByVal RefNum As Integer)
    frmSch = New formSchClubAddEdit
        With frmSch
            .WindowState = FormWindowState.Normal
            .LoadItems()
            .ShowItem = RefNum
            .BringToFront()
            .ShowDialog()
        End With
    End Sub

''' <summary>
''' Builds one query against RS_Blocks with one OR'd condition per ref in Refs. An empty list
''' returns False before any query runs. It returns True only when blocks are found, and in that
''' case adds a header and one "name: Blocked." line per block to Msg.
''' </summary>
Public Function CheckBlocksRefs(ByRef Refs As ArrayList, ByRef Msg As String, ByRef G As clsGame) As Boolean
  Dim BlockDID As Integer, R As New clsRef, bOK As Boolean = False
  Dim sBased As String = "", x As String = ""
  If Refs.Count = 0 Then Return False
  Sql = "Select * from RS_Blocks B where B.UserType='A' " + _
"and B.Chp_ID=" & Chp_ID.ToString + " and B.Ref_DID=" & DID.ToString & " and ("
  For Each RefItem As clsRef In Refs
     ' Each term ends in ")  or ", so the finished list always has a trailing " or " to remove.
     Sql = Sql + "(B.Block_DID=" & RefItem.DID.ToString & " and B.Block_Subject=1 and B.Block_Type=1)  or "
  Next

  ' Dropping the last four characters removes the trailing " or " before the closing parenthesis.
  ' For example, "(...)  or " becomes "(...) )".
  Sql = Sql.Substring(0, (Sql.Length - 4)) + ")" 'cut the ending "or " from above loop

  Dr2 = Dbo.GenGetReader(Sql)
  If Dr2.HasRows Then
     sBased = vbCrLf + TextA + " has Ref(s) 'Blocked':" + vbCrLf

  While Dr2.Read
    BlockDID = CInt(Dr2("Block_DID"))
    ' The same clsRef object is reloaded by DID for each row. Only its NameFL is used.
    R.GetFromDB_DID(BlockDID)
    x = R.NameFL
    sBased += x + ": Blocked." + vbCrLf
  End While
  Dr2.Close()
  Msg += sBased
  bOK = True

End If
' Reached on both the found and not-found paths, so the reader is closed either way.
Dr2.Close()
Return bOK
End Function

End Class
