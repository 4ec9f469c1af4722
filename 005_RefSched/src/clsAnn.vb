''' <summary>
''' Turns an announcement record into SQL text for the RS_Announcements table and fills its fields
''' back from a query row. Each statement is built by string concatenation, with single quotes
''' doubled in text values; inserts, DID lookups and list queries are limited to clsGlobals.Chp_ID.
''' GetData resets every field it reads to its default before copying non-NULL columns, and mirrors
''' the loaded key into IAnn_ID2, which the update statement uses as its key.
''' </summary>
<Serializable>
Public Class clsAnn : Inherits clsItem
    Public Name As String = ""
    Public Ann_Message As String
    Public Ann_Date As String = ""
    Public Ann_Hide As String = "N"
    Public IRefAssignerID As Integer
    Public IAnn_ID2 As Integer

    Public Sub New()
        Me.ItemID = 0
        DIDfld = "AnnDID"
    End Sub

    Public Overrides ReadOnly Property TextA As String
        Get
            Return Name
        End Get

    End Property
    Public Overrides Function AddtoDBSql() As String
        ' Numbers go in unquoted and text goes in quoted, so a message It's becomes 'It''s'.
        Return "Insert into RS_Announcements (DID,RefAuthor_ID,Ann_Date,Message,Ann_Hide,Chp_ID ) values (" + DID.ToString + "," + IRefAssignerID.ToString + ",'" + Replace(Ann_Date, "'", "''") + "','" + Replace(Ann_Message, "'", "''") + "','" + Replace(Ann_Hide, "'", "''") + "', " + clsGlobals.Chp_ID.ToString + " )"
    End Function
    Public Overrides Function SavetoDBSql() As String
        ' Chp_ID and DID are left out of the SET list, so an update never moves a row to another
        ' Chp_ID.
        Return "Update RS_Announcements Set RefAuthor_ID=" + IRefAssignerID.ToString + ", Ann_Date='" + Replace(Ann_Date, "'", "''") + "', Message='" + Replace(Ann_Message, "'", "''") + "', Ann_Hide='" + Replace(Ann_Hide, "'", "''") + "' Where Ann_ID=" + IAnn_ID2.ToString
    End Function
    Public Overrides Function RemoveFromDBSql() As String
        Return "Delete from RS_Announcements where RS_Announcements.Ann_ID=" & ItemID
    End Function
    Public Overrides Function GetFldsFromDBSql() As String
        ' Message is also selected as ItemText, so the rows have an ItemText column besides their
        ' own fields.
        Return "Select *, Message as ItemText from RS_Announcements "
    End Function
    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() & " where Ann_ID=" & ItemID
    End Function
    Public Overrides Function GetItemIDFromDBSql() As String
        Return "Select Ann_ID From RS_Announcements Where DID=" & DID & " and Chp_ID=" + clsGlobals.Chp_ID.ToString
    End Function
    Public Overrides Function GetItemsFromDBSql() As String
        ' Constraints comes straight after the Chp_ID number, so it needs its own leading space
        ' and operator.
        Return GetFldsFromDBSql() & " Where Chp_ID=" + clsGlobals.Chp_ID.ToString + Constraints + " Order by Ann_Date Desc "

    End Function
    Public Overrides Sub GetData(Rw As OleDb.OleDbDataReader)
        ItemID = CInt(Rw("Ann_ID")) : IAnn_ID2 = ItemID
        DID = 0
        ItemText = ""
        Name = ""
        Ann_Message = "" : Ann_Date = "" : Ann_Hide = "N"

        If Not IsDBNull(Rw("DID")) Then DID = CInt(Rw("DID"))
        ' In this one-line If, both statements after Then run only when Message is not NULL.
        If Not IsDBNull(Rw("Message")) Then ItemText = CStr(Rw("Message")) : Ann_Message = ItemText
        If Not IsDBNull(Rw("Ann_Date")) Then Ann_Date = CStr(Rw("Ann_Date"))
        If Not IsDBNull(Rw("Ann_Hide")) Then Ann_Hide = CStr(Rw("Ann_Hide"))
        If Not IsDBNull(Rw("RefAuthor_ID")) Then IRefAssignerID = CInt(Rw("RefAuthor_ID"))
    End Sub
    Public Overrides Sub Show(IAnnNum As Integer)

    End Sub

End Class
