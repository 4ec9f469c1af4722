#Region "Imports statements"
Imports SqlClient
Imports System.Xml.Serialization

#End Region

''' <summary>
''' List of referees for one season, imported column by column. Access imports also bring in each
''' referee's unavailable days.
''' </summary>
Public Class clsRefs
    Inherits clsItems

    Dim R As clsRef = Nothing
    Public RNew As clsRef        'New referee just created
    Public Sub New()
        ListName = "Refs"
        LimMax = 10
        SetCols()
    End Sub
    ''' <summary>
    ''' Set defaults for a new record
    ''' </summary>
    Public Overrides Sub SetNewRecordDefaults(ID As Integer)
        ' When ID is not in the list, RNew keeps the referee it last held, and that referee
        ' receives the defaults.
        If oItems.Contains(ID) Then
            RNew = oItems(ID)
        End If
        If RNew IsNot Nothing Then
            RNew.Firstname = "(new)"
            RNew.State = DBPrefs.gState
            RNew.InternetDisplayPrivilege = DBPrefs.IDefRefIDPriv
            RNew.Password = DBPrefs.strDefRefIntPassword
            RNew.TimeAvailable = strDefTimeAvailable
        End If
    End Sub
    ''' <summary>
    ''' Set the columns names to be imported from the Input file that make up the default table row.
    ''' </summary>
    ''' <remarks>Position in array corresponds to position of input file.</remarks>
    Public Overrides Sub SetCols()
        ' ReDim takes an upper bound, so 28 gives indexes 0 to 28, which is 29 columns. Positions
        ' must match the Case numbers in SetFieldValue.
        NImpCols = 28
        ReDim ImpColNames(NImpCols)
        ReDim ImpColLoc(NImpCols)
        ImpColNames(0) = "Ref_ID"
        ImpColNames(1) = "Firstname"
        ImpColNames(2) = "Lastname"
        ImpColNames(3) = "StreetAddr"
        ImpColNames(4) = "City"
        ImpColNames(5) = "State"
        ImpColNames(6) = "Zip"
        ImpColNames(7) = "Homephone"
        ImpColNames(8) = "WorkPhone"
        ImpColNames(9) = "CellPhone"
        ImpColNames(10) = "StartDate"
        ImpColNames(11) = "ActiveFlag"
        ImpColNames(12) = "Class"
        ImpColNames(13) = "DuesPaid"
        ImpColNames(14) = "FeesOwed"
        ImpColNames(15) = "FeesDue"
        ImpColNames(16) = "MeetingsAttended"
        ImpColNames(17) = "RulesIntAttended"
        ImpColNames(18) = "Email"
        ImpColNames(19) = "InternetDisplayPrivilege"
        ImpColNames(20) = "InternetPassword"
        ImpColNames(21) = "TimeAvailable"
        ImpColNames(22) = "Image_Content"
        ImageColNum = 22
        ImpColNames(23) = "LastLoginDate"
        ImpColNames(24) = "DID"
        ' Non-Access sources name this column RID, but it still fills DID.
        If ImpDataSrc <> DSrc.AccessSS Then
            ImpColNames(24) = "RID"
        End If
        ImpColNames(25) = "BirthDate"
        ImpColNames(26) = "AltEmail"
        ImpColNames(27) = "RefGuid"
        ImpColNames(28) = "bPPAcnt"
    End Sub
    ''' <summary>
    ''' Delete all refs from the database.
    ''' </summary>
    Public Overrides Function DeleteAllItems() As Boolean
        If NoWrite() Then
            Return False
        Else
            ' Removes the referees and their per-season rows for this Chp_ID.
            Dbo.GenNonQuerySql("Delete from RS_Refs Where Chp_ID=" & Chp_ID.ToString)
            Dbo.GenNonQuerySql("Delete from RS_UnAvailableDays Where Chp_ID=" & Chp_ID.ToString)
            Dbo.GenNonQuerySql("Delete from RS_Blocks Where Chp_ID=" & Chp_ID.ToString)
            Dbo.GenNonQuerySql("Delete from RS_DistTime Where Chp_ID=" & Chp_ID.ToString)
            ' Games are kept but unassigned, and their notify, confirm, reminder and paid flags
            ' are reset to 'N'.
            Dbo.GenNonQuerySql("Update RS_RefGame Set Ref_ID=0,Notified='N',Confirmed='N',ReminderSent='N',Paid='N' Where Chp_ID=" & Chp_ID.ToString)
            GetItemsFromDB()
            Return True
        End If
    End Function
    Public Overrides Function GetNewItem() As clsItem
        RNew = GetItemOfType()
        INew = RNew
        Return RNew
    End Function
    Public Overrides Function GetItemOfType() As clsItem
        Return New clsRef()
    End Function
    ''' <summary>
    ''' Return the sql string to access the items database table.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function DBSql(Db As RSCode.clsDbo) As String
        Return "Select * from RS_Refs Where Chp_ID=" & Chp_ID2.ToString
    End Function
    ''' <summary>
    ''' SetFieldValue - set the value of field j, given the text value input.
    ''' </summary>
    ''' <param name="j">Column Number of the column to which value is to be assigned.</param>
    ''' <param name="tmp">Input text value.</param>
    ''' <param name="IDinDb2">ID of item in database being updated.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Dim Image_Stream As IO.MemoryStream = New IO.MemoryStream
        Try
            ' Blank text leaves the field unchanged, except for the image column, whose value is
            ' read from the raw row.
            If tmp.Length = 0 And j <> ImageColNum Then Return True                'Only Image is allowed to be blank
            Select Case j
                Case 0 : IDinDb2 = tmp
                Case 1 : RNew.Firstname = tmp
                Case 2 : RNew.Lastname = tmp
                Case 3 : RNew.StreetAddr = tmp
                Case 4 : RNew.City = tmp
                Case 5 : RNew.State = tmp
                Case 6 : RNew.Zip = tmp
                Case 7 : RNew.HomePhone = tmp
                Case 8 : RNew.WorkPhone = tmp
                Case 9 : RNew.CellPhone = tmp
                Case 10 : RNew.StartDate = tmp
                Case 11 : RNew.ActiveFlag = tmp
                Case 12 : RNew.Clss = tmp
                Case 13 : RNew.DuesPaid = tmp
                Case 14 : RNew.FeesOwed = tmp
                Case 15 : RNew.FeesDue = tmp
                Case 16 : RNew.MeetingsAttended = tmp
                Case 17 : RNew.RulesIntAttended = tmp
                Case 18 : RNew.Email = tmp
                Case 19 : RNew.InternetDisplayPrivilege = tmp
                Case 20 : RNew.Password = tmp
                Case 21 : RNew.TimeAvailable = IIf(tmp.Length = 0, "12:00 PM", tmp)
                Case 22 'do when j=ImageColNum
                    If ImpDataSrc = DSrc.AccessSS And DBPrefs.bImportExportImages Then    'Note: importing uses same pref as exporting.
                        If InputRow(ImpColLoc(j)) IsNot DBNull.Value Then
                            RNew.Image_Bytes = InputRow(ImpColLoc(j))
                            If RNew.Image_Bytes.Length > 0 Then
                                Image_Stream = New IO.MemoryStream(RNew.Image_Bytes.Length)
                                Image_Stream.Write(RNew.Image_Bytes, 0, RNew.Image_Bytes.Length)
                            End If
                        End If
                    End If
                Case 23 : If tmp.Length > 0 Then
                        If ImpDataSrc = DSrc.AccessSS Then
                            RNew.LastLoginDate = InputRow(ImpColLoc(j))
                        Else
                            RNew.LastLoginDate = tmp
                        End If
                    End If
                Case 24 : RNew.DID = tmp
                Case 25 : RNew.BirthDate = tmp
                Case 26 : RNew.AltEmail = tmp
            End Select
        Catch ex As Exception
            If MessageBox.Show("Import Problem: " & ex.Message & vbCrLf & vbCrLf & "Do you want to continue the Importing " & ListName & "?",
                               "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Return False
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Open the database; loop thru each input data row creating a clsStaff object to insert into the database table.
    ''' </summary>
    ''' <param name="bOpenDb2">Whether database should be closed or remain open after Importing is completed.</param>
    ''' <remarks></remarks>
    Public Overrides Function Import(ByRef bOpenDb2 As Boolean, ImpDS As DSrc) As Boolean
        ' Rows are imported only when Firstname or Lastname is found in the input. A False from
        ' SetFieldValue or AddItem stops all remaining rows.
        Dim j As Integer
        Try
            ImpDataSrc = ImpDS
            If Not OpenSetupImpDSCols(bOpenDb2) Then Return False
            IdentifyCols()
            'Loop thru data rows and insert into database
            If ImpColLoc(1) > -1 Or ImpColLoc(2) > -1 Then
                While GetNextRecord(IRec)
                    INew = GetNewItem()
                    For j = 0 To NImpCols
                        If ImpColLoc(j) > -1 Then
                            tmp = ""
                            ' The image column is not read as text. SetFieldValue takes its bytes
                            ' from the input row.
                            If j <> ImageColNum Then tmp = GetFieldValue(j)
                            If Not SetFieldValue(j, tmp, IDinDb2) Then Exit While
                        End If
                    Next j
                    ' Blank rows are counted. The first 15 are listed, and the 16th adds "plus
                    ' more...".
                    If INew.TextARaw.Length > 0 Then			'Don't insert a record that is all spaces
                        ' IDinDb2 holds the source Ref_ID from column 0. The days are attached
                        ' before AddItem receives the referee.
                        If ImpDataSrc = DSrc.AccessSS Then AddUnAvailableDays(IDinDb2, INew)
                        If Not AddItem(INew, NAlreadyExist, MessItemsAlreadyExist, NAdded, MessItemsAdded, False) Then Exit While
                    Else
                        NNotAdded += 1
                        If NNotAdded <= 15 Then
                            MessItemsNotAdded &= GetFirst3Columns()
                        ElseIf NNotAdded = 16 Then
                            MessItemsNotAdded &= "plus more..." & vbCrLf
                        End If
                    End If
                End While
                If Not bImportAll Then ShowImportMessages()
            Else
                MessageBox.Show("Could not locate '" & ImpColNames(1) & "' or '" & ImpColNames(2) & "' columns.",
                                "Import Not Done - ID and First two Columns not found in Input.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The list is reloaded even when the required columns were not found.
            If bOpenDb2 Then Dbo2.CloseDB()
            GetItemsFromDB()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Check for rows in RS_UnAvailableDays table for this ref and put into clsUADay object, then into clsRef object
    ''' </summary>
    ''' <param name="IDinDb2">Ref_ID - part of key to find record in UAvailableDays table</param>
    ''' <param name="RNew">The clsRef object that the clsUADay object will be inserted into.</param>
    ''' <remarks></remarks>
    Public Sub AddUnAvailableDays(ByRef IDinDb2 As Integer, ByRef RNew As clsRef)
        Dim UADay As clsUADay
        Try
            ' Reads from the import source Dbo2, ordered by day then start time, so the list is
            ' chronological.
            Dr = Dbo2.GenGetReader("Select * from RS_UnAvailableDays Where Ref_ID=" & IDinDb2.ToString & " Order by UnAvailableDay Asc, StartTime Asc ")
            While Dr.Read
                ' Rows without a day are skipped. Other null columns leave the clsUADay values
                ' unset.
                If Not IsDBNull(Dr("UnAvailableDay")) Then
                    UADay = New clsUADay
                    UADay.dtUADate = Dr("UnAvailableDay")
                    If Not IsDBNull(Dr("UADayEnd")) Then UADay.dtUADateEnd = Dr("UADayEnd")
                    If Not IsDBNull(Dr("MultiDay")) Then UADay.IMultiDay = Dr("MultiDay")
                    If Not IsDBNull(Dr("PartialDay")) Then UADay.IPartialDay = Dr("PartialDay")
                    If Not IsDBNull(Dr("StartTime")) Then UADay.dtStart = Dr("StartTime")
                    If Not IsDBNull(Dr("EndTime")) Then UADay.dtEnd = Dr("EndTime")
                    RNew.UnAvailableDays.Add(UADay)
                End If
            End While
            ' Any error ends reading silently. Days added before the error stay on RNew.
            Dr.Close()
        Catch
            If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        End Try
    End Sub
End Class
