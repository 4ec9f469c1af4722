''' <summary>
''' Defines a chapter video record and its list. clsVideo builds the RS_Videos SQL that the clsItem
''' base class runs for insert, update, delete and lookups. It also reads a row back in GetData and
''' opens formVideoAddEdit to edit one entry. clsVideos sizes the import arrays in Init, names seven
''' import columns in SetCols and writes each column into VNew through SetFieldValue. Its deletion
''' and distinct-title queries are limited to Chp_ID.
''' </summary>
Public Class clsVideo
    Inherits clsItem
    Public Title As String = ""
    Public Url As String = ""
    Public Rating As String = ""
    Public Description As String = ""
    ''' <summary>
    ''' GetData also restores the default "Video" when the column is null.
    ''' </summary>
    Public Vid_Url As String = "Video"

    Public Sub New()
        ItemID = 0
        ItemType = "Video"
        DIDfld = "VidDID"
    End Sub
    Public Overrides ReadOnly Property TextA() As String
        Get
            Return Title
        End Get
    End Property
    ''' <summary>
    ''' Text values pass through SqlText so that embedded single quotes are doubled before they go
    ''' into quoted literals.
    ''' </summary>
    Public Overrides Function AddtoDBSql() As String
        Return "Insert into RS_Videos (DID,Chp_ID,Title,Url,Description,Rating,Vid_Url) values (" + DID.ToString + "," + CStr(Chp_ID) + ",'" _
                + SqlText(Title) + "','" + SqlText(Url) + "','" + SqlText(Description) + "','" + SqlText(Rating) + "','" + SqlText(Vid_Url) + "' )"
    End Function
    Public Overrides Function SavetoDBSql() As String
        Return "Update RS_Videos Set Title='" + SqlText(Title) + "',Url='" + SqlText(Url) + "',Description='" + SqlText(Description) + "',Rating='" + SqlText(Rating) + "',Vid_Url='" + SqlText(Vid_Url) + "'  where Vid_Id=" + CStr(ItemID)
    End Function
    Public Overrides Function RemoveFromDB() As Boolean
        If NoWrite() Then Return False
        Try
            Dim sql As String = "Delete from RS_Videos where Vid_Id=" + CStr(ItemID)
            Dbo.GenNonQuerySql(sql)
            Return True
        Catch ex As Exception
            MessageBox.Show("Unable to read Videos Table in Database.")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' DID is shown in the grid under the alias VID.
    ''' </summary>
    Public Overrides Function GridFlds(ByRef bImage As Boolean) As String
        Return "Select Vid_ID,DID as VID,Rating,Title, Url, Vid_Url "
    End Function
    Public Overrides Function GetFldsFromDBSql() As String
        ' ItemText is the Title under another name, so base lookups by item text work on titles.
        Return "Select V.*,Title as ItemText from RS_Videos V "
    End Function
    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() + " where Vid_ID=" + CStr(ItemID)
    End Function
    Public Overrides Function GetItemIDFromDBSql() As String
        Return "Select Vid_ID From RS_Videos Where Title='" + SqlText(Title) + "' and Chp_ID=" + Chp_ID.ToString
    End Function
    Public Overrides Function GetItemTextFromDBSql() As String
        ' Both sides are upper-cased, Dbo.SqlUpper on the column and ToUpper on the value, so the
        ' title match ignores case.
        Return GetFldsFromDBSql() + " Where V.Chp_ID=" + Chp_ID.ToString + " and " + Dbo.SqlUpper + "(V.Title)='" + SqlText(ItemText.ToUpper) + "' "
    End Function

    Public Overrides Function GetItemsFromDBSql() As String
        ' Constraints is appended directly after the chapter filter, before the title ordering.
        Return GetFldsFromDBSql() + " Where V.Chp_ID=" + Chp_ID.ToString + Constraints + " Order by Title "
    End Function

    Public Overrides Function GetItemFromDBSql_DID() As String
        Return GetFldsFromDBSql() + " where V.Chp_ID=" + Chp_ID.ToString + " and V.DID=" + CStr(DID)
    End Function

    ''' <summary>
    ''' Fields are reset before reading, so a null column does not keep the previous row's value.
    ''' Description is reset too, so a null Description reads as an empty string.
    ''' Vid_ID must not be null, since CInt fails on DBNull.
    ''' </summary>
    Public Overrides Sub GetData(Rw As OleDb.OleDbDataReader)
        ItemID = CInt(Rw.Item("Vid_ID"))
        DID = 0
        ItemText = ""
        Title = ""
        Url = ""
        Vid_Url = "Video"
        Rating = ""
        Description = ""
        If Not IsDBNull(Rw.Item("DID")) Then DID = CInt(Rw.Item("DID"))
        If Not IsDBNull(Rw.Item("ItemText")) Then ItemText = CStr(Rw.Item("ItemText"))
        If Not IsDBNull(Rw.Item("Title")) Then Title = CStr(Rw.Item("Title"))
        If Not IsDBNull(Rw.Item("Url")) Then Url = CStr(Rw.Item("Url"))
        If Not IsDBNull(Rw.Item("Description")) Then Description = CStr(Rw.Item("Description"))
        If Not IsDBNull(Rw.Item("Rating")) Then Rating = CStr(Rw.Item("Rating"))
        If Not IsDBNull(Rw.Item("Vid_Url")) Then Vid_Url = CStr(Rw.Item("Vid_Url"))
    End Sub

    ''' <summary>
    ''' Each call opens a new modal editor with VidNum as the item to show. The call returns only
    ''' when that form closes.
    ''' </summary>
    Public Overrides Sub Show(ByVal VidNum As Integer)
        frmVideo = New formVideoAddEdit                                             ' go to the form that shows this Standings line
        frmVideo.WindowState = FormWindowState.Normal
        frmVideo.Setup()
        frmVideo.ShowItem = VidNum
        frmVideo.BringToFront()
        frmVideo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string, so an unset field is written as ''.
    ''' </summary>
    Private Shared Function SqlText(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "''")
    End Function

End Class

''' <summary>
''' Chapter-scoped list of videos. Both constructors run Init, so ListName and the import arrays are
''' set either way.
''' </summary>
Public Class clsVideos
    Inherits clsItems
    Private V As clsVideo
    Public VNew As clsVideo

    Public Sub New()
        Init()
    End Sub
    Public Sub New(ByVal bWithItems As Boolean)
        Init()
    End Sub
    Public Sub Init()
        ListName = "Videos"
        ' NImpCols = 6 gives indexes 0 to 6. SetCols fills all seven slots without resizing, so
        ' Init must have run first.
        NImpCols = 6 ' number of Imp columns - does not include KeyField (Vid_ID) when searching for a match.  Could have more than one key.
        ReDim ImpColNames(NImpCols) ' size arrays
        ReDim ImpColLoc(NImpCols)
    End Sub
    ''' <summary>
    ''' VNew is replaced only when ID is a key in oItems. Otherwise the VNew already held, if any,
    ''' gets the empty title.
    ''' </summary>
    Public Overrides Sub SetNewRecordDefaults(ID As Integer)
        If oItems.Contains(ID) Then
            VNew = oItems(ID)
        End If
        If VNew IsNot Nothing Then
            VNew.Title = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns False without deleting when NoWrite blocks writing. Otherwise it clears the
    ''' chapter's videos and reloads the empty list.
    ''' </summary>
    Public Overrides Function DeleteAllItems() As Boolean
        If NoWrite() Then Return False

        Dbo.GenNonQuerySql("Delete from RS_Videos Where Chp_ID=" + Chp_ID.ToString)
        GetItemsFromDB()
        Return True
    End Function

    Public Overrides Sub SetCols()
        ImpColNames(0) = "Vid_ID"
        ImpColNames(1) = "Title"
        ImpColNames(2) = "Url"
        ImpColNames(3) = "Rating"
        ImpColNames(4) = "DID"
        ImpColNames(5) = "Vid_Url"
        ImpColNames(6) = "Description"
    End Sub
    Public Overrides Function GetNewItem() As clsItem
        VNew = CType(GetItemOfType(), clsVideo)
        INew = VNew
        Return VNew
    End Function
    Public Overrides Function GetItemOfType() As clsItem
        Return New clsVideo
    End Function

    Public Overrides Function DBSql(ByVal Db As RSCode.clsDbo) As String
        Dim sql As String
        sql = "Select V.* from RS_Videos V " _
        + "Where V.Chp_ID=" + Chp_ID2.ToString
        Return sql
    End Function
    ''' <summary>
    ''' Column 0 only passes the stored Vid_ID back through IDinDb2. Column 4 uses CInt, so
    ''' non-numeric DID text goes to the catch.
    ''' </summary>
    Public Overrides Function SetFieldValue(j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Try
            Select Case j
                Case 0
                    IDinDb2 = CInt(tmp)
                Case 1
                    VNew.Title = tmp
                Case 2
                    VNew.Url = tmp
                Case 3
                    VNew.Rating = tmp
                Case 4
                    VNew.DID = CInt(tmp)
                Case 5
                    VNew.Vid_Url = tmp
                Case 6
                    VNew.Description = tmp
                Case -1  ' key field so skip, just increment
            End Select

        Catch ex As Exception
            ' Unlike the site and team imports, any error shows the message and returns False at
            ' once, with no option to continue.
            MessageBox.Show("Import Problem: " + ex.Message)
            SetFieldValue = False
            Exit Function
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns one row per distinct title in the chapter, in a table named VideoNames.
    ''' </summary>
    Public Function GetDistinctNames() As DataTable
        Return Dbo.GetTab("Select Distinct Title from RS_Videos Where Chp_ID=" + Chp_ID.ToString, "VideoNames")
    End Function
End Class
