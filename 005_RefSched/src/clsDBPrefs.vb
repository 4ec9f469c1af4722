' Holds one chapter's database preferences in public fields that start with defaults, and moves
' them between those fields and the preference store with Dbo.WriteDb and Db.ReadDb. GetPrefFromDB
' loads a chapter's values, normalizes the organization type and can copy the email settings into
' the program preferences Pref. PutPrefInDB writes them back. Both end with SetNewRecords so the X
' record objects reset their new-record defaults. Import_DBPrefs reads from a second database,
' writes to the open one, then calls SetupNewOrgTitles to relabel the forms. GetCurChp_IDFromDB
' decides which chapter is current and creates one if the chapters table is empty.
Option Explicit On

Imports RSCode
Imports GenSubs.GSubs

Public Class clsDBPrefs
    Public Dr As OleDb.OleDbDataReader
    'Default values for Reffing page
    Public DefNumberRefs As Int32 = 2
    Public DefMaxRefs As Int32 = 3
    Public DefHRFee As Double = 50
    Public DefRefFee As Double = 50
    Public ChapterTitle As String = ""
    ''' <summary>
    ''' RefTit matches the exact texts "Baseball", "Softball", "Basketball", "Football" and
    ''' "Soccer". Any other value gets the generic "Ref" plus number titles.
    ''' </summary>
    Public Sport As String = "Soccer" 'Baseball/softball, Basketball, Football, and Soccer
    Public gState As String = "PA" '+
    'Allow Ref assignments
    Public bAssignRefs As Boolean = False '+
    'Default next game time
    Public strGameTime As String = "07:00 PM" '+

    'Default fields for Add New Referees
    Public bRefPersonalPage As Boolean = True
    ''' <summary>
    ''' Clamped to at least 1 each time it is loaded, so a stored 0 or negative value becomes 1.
    ''' </summary>
    Public IDefRefIDPriv As Int32 = 1
    ''' <summary>
    ''' Has no initializer, so it is Nothing until loaded, and Nothing is what ReadDb receives as
    ''' the fallback on the first load.
    ''' </summary>
    Public strDefRefIntPassword As String
    Public bAutoEmailsOff As Boolean = True

    Public bSendReminderEmail As Boolean = False
    Public bInformReminderEmail As Boolean = False
    Public bInformReminderEmailEvenifNone As Boolean = False
    Public bSendAssignmentEmails As Boolean = False
    Public IReminderDays As Int32 = 2
    ''' <summary>
    ''' Only the singular form is stored, under the OrgType key. The plural strOrgTypes is rebuilt
    ''' from it with Plrl on every load.
    ''' </summary>
    Public strOrgType As String = "School"
    Public strOrgTypes As String = "Schools"
    Public GenGameSiteMgrEmail As String
    Public ImportFileName As String = ""
    Public bShowIDs As Boolean = True
    Public bShowAssGameIDs As Boolean = False
    Public AssignersEmailToAddr As String = ""
    Public bShowPlayerList As Boolean = False
    Public bImportExportImages As Boolean = True
    Public bAllowSpectatorLogin As Boolean = False '4.21.0
    Public bUseGmail As Boolean = True
    Public EmailServer As String = "" '6.1.0
    Public intEmailPort As Integer = 0 '6.1.0
    Public AssignersEmailAddr As String = ""
    Public EmailPassword As String = ""
    Public bAvailableRefsOnly As Boolean = True
    Public GameMinuteLength As Int32 = 60 '6.2.n
    Public bAllowBlocks As Boolean = True '6.3.c
    Public bRefRoleTitles As Boolean = True '6.3.d
    Public bUseLeagueDefRefFees As Boolean = True '6.4.0
    ''' <summary>
    ''' Stored under the SchedBlueGrid key. On load, "true" becomes 1, other text is parsed as an
    ''' integer, and text that cannot be parsed gives 0.
    ''' </summary>
    Public IGridColor As Int32
    Public GoogleDistanceMatrixKey As String = "" '6.4.0
    Public bDistTimeMetric As Boolean = False '6.6.b
    Public bShowImagesInGrid As Boolean = True '6.6.b
    Public bPayAsCurrency As Boolean = True '6.6.e

    ''' <summary>
    ''' Relabels menu items, group captions, labels, the tab and tooltips on frmMain and frmAll2
    ''' from strOrgType and strOrgTypes, so it must run after those fields are loaded. For example,
    ''' with strOrgType "Club" the add button's tooltip reads "Add a New Club".
    ''' </summary>
    Public Sub SetupNewOrgTitles()
        frmMain.tsmiSchoolClubs.Text = strOrgTypes 'Schools/
        frmMain.tsmiViewSchoolClubs.Text = strOrgTypes & " Form..."
        frmMain.tsmiImportSchools.Text = strOrgTypes

        'Schools/Clubs form
        frmAll2.ToolTip1.SetToolTip(frmAll2.btnDeleteSchClubsAll, "Delete all " & strOrgTypes)
        frmAll2.ToolTip1.SetToolTip(frmAll2.btnDeleteSchClubsAllDisplayed, "Delete all " & strOrgTypes)
        frmAll2.ToolTip1.SetToolTip(frmAll2.btnDisplaySchClub, "Display or Edit the " & strOrgType)
        frmAll2.ToolTip1.SetToolTip(frmAll2.btnDeleteSchClub, "Delete the currently selected " & strOrgType & ".")
        frmAll2.ToolTip1.SetToolTip(frmAll2.btnAddSchClub, "Add a New " & strOrgType)
        frmAll2.grpSelSchClub.Text = "Display " & strOrgTypes
        frmAll2.ToolTip1.SetToolTip(frmAll2.btnShowAllSch, "Remove constraints, Show All " & strOrgTypes)
        frmAll2.ToolTip1.SetToolTip(frmAll2.ddlSchClubsSchoolType, "Show " & strOrgTypes & " for the Selected Type.")
        frmAll2.ToolTip1.SetToolTip(frmAll2.ddlSchClubsCity, "Show " & strOrgTypes & " for the Selected City.")
        frmAll2.ToolTip1.SetToolTip(frmAll2.ddlSchClubsState, "Show " & strOrgTypes & " for the Selected State.")

        'Teams form
        frmAll2.ToolTip1.SetToolTip(frmAll2.btnCreateTeams, "Add a League for Every " & strOrgType)
        frmAll2.Label8.Text = strOrgType
        frmAll2.ToolTip1.SetToolTip(frmAll2.ddlTeamsSchClub, "Show Teams for the Selected " & strOrgType)

        'Sites form
        frmAll2.Label30.Text = strOrgType
        frmAll2.ToolTip1.SetToolTip(frmAll2.ddlSitesSchClub, "Show Sites for the Selected " & strOrgType)
        frmAll2.ToolTip1.SetToolTip(frmAll2.chkGamesHomeOnly, "Home Games Only for Team or " & strOrgType)

        'Games form
        frmAll2.Label11.Text = strOrgType 'Game in League.
        frmAll2.ToolTip1.SetToolTip(frmAll2.ddlGamesSchClub, "Show Games for the Selected " & strOrgType)
        frmAll2.ToolTip1.SetToolTip(frmAll2.chkAsssHomeOnly, "Home Games Only for Team or " & strOrgType)

        'Assignments form
        frmAll2.Label25.Text = strOrgType
        frmAll2.ToolTip1.SetToolTip(frmAll2.ddlAsssSchClub, "Show Assignments for the Selected " & strOrgType)

        'Tab at top left corner of form
        frmAll2.SchClubTab.Text = strOrgTypes
        frmAll2.SchClubTab.ToolTipText = "List " & strOrgTypes
    End Sub

    ''' <summary>
    ''' Writes the chapter number under Current_Chp_ID with Dbo.Chp_ID forced to 0, the same chapter
    ''' scope GetCurChp_IDFromDB uses to read it back.
    ''' </summary>
    Public Sub PutCurChpInDB()
        'Put in the current Chp_ID
        Dbo.Chp_ID = 0
        Dbo.WriteDb("Current_Chp_ID", Chp_ID.ToString)
    End Sub

    ''' <summary>
    ''' Resolves the current chapter in up to three steps: the ID saved under Current_Chp_ID
    ''' (fallback "1"), else the lowest Chp_ID in RS_Chapters, else a new chapter with code "1" that
    ''' is inserted and read back. Results come back through the ByRef arguments and are left as
    ''' passed when no row is found.
    ''' </summary>
    Public Sub GetCurChp_IDFromDB(ByRef Chp_ID As Int32, ByRef Chapter_Code As String) 'clsDBPrefs
        'Get the current Chp_ID
        Dim dt As DataTable
        Dim IChp_ID As Int32
        ' Scopes the Current_Chp_ID lookup to chapter 0 rather than whichever chapter Dbo last
        ' pointed at.
        Dbo.Chp_ID = 0
        IChp_ID = Dbo.ReadDb("Current_Chp_ID", "1")
        Try
            'Check to see if the Chp_ID=1 row contains the Current Chp_ID
            Sql = "Select * from RS_Chapters Where Chp_ID=" & IChp_ID.ToString
            dt = Dbo.GetTab(Sql, "Chapters2")
            ' Exactly one row means the saved ID still names an existing chapter. Zero rows, as
            ' when that chapter was deleted, falls through to the chapter with the lowest Chp_ID.
            If dt.Rows.Count = 1 Then
                Chp_ID = dt.Rows(0).Item("Chp_ID")
                Chapter_Code = dt.Rows(0).Item("Chapter_Code").ToString
            Else
                'Use the first chapter
                Sql = "Select * from RS_Chapters Order by Chp_ID Asc"
                dt = Dbo.GetTab(Sql, "Chapters2")
                If dt.Rows.Count > 0 Then
                    Chp_ID = dt.Rows(0).Item("Chp_ID")
                    Chapter_Code = dt.Rows(0).Item("Chapter_Code").ToString
                Else
                    'No chapter yet, add one
                    Chapter_Code = "1"
                    ' Chp_ID is not supplied in the insert. The table was empty, so the ascending
                    ' select that follows returns the new row and its assigned ID.
                    Sql = "Insert into RS_Chapters (Chapter_Code) values ('1')"
                    Dbo.GenNonQuerySql(Sql)
                    Sql = "Select * from RS_Chapters Order by Chp_ID Asc"
                    dt = Dbo.GetTab(Sql, "Chapters2")
                    If dt.Rows.Count > 0 Then
                        Chp_ID = dt.Rows(0).Item("Chp_ID")
                        Chapter_Code = dt.Rows(0).Item("Chapter_Code").ToString
                    End If
                End If
            End If
        Catch ex As Exception 'If first record is null (when installed), RS_Chapters table will have no record.
            MessageBox.Show("Problem getting Current Chp_ID", "Chp_ID", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when NoWrite() is true. Otherwise it points Dbo at the Chp_ID in scope, which
    ''' is not a member of this class, writes each persisted field as a key/value pair, and then
    ''' refreshes the record defaults.
    ''' </summary>
    Public Sub PutPrefInDB()
        If NoWrite() Then Exit Sub
        Dbo.Chp_ID = Chp_ID
        Dbo.WriteDb("DefMaxRefs", DefMaxRefs)
        Dbo.WriteDb("DefNumberRefs", DefNumberRefs)
        Dbo.WriteDb("DefHRFee", DefHRFee)
        Dbo.WriteDb("DefRefFee", DefRefFee)
        Dbo.WriteDb("ChapterTitle", ChapterTitle)
        Dbo.WriteDb("Sport", Sport)
        Dbo.WriteDb("State", gState)
        Dbo.WriteDb("AssignRefs", bAssignRefs.ToString)
        Dbo.WriteDb("DefGameTime", strGameTime)

        Dbo.WriteDb("DefIDP", IDefRefIDPriv.ToString)
        Dbo.WriteDb("DefInternetPassword", strDefRefIntPassword)
        Dbo.WriteDb("SendReminderEmail", bSendReminderEmail.ToString)
        Dbo.WriteDb("InformReminderEmail", bInformReminderEmail.ToString)
        Dbo.WriteDb("InformReminderEmailEvenifNone", bInformReminderEmailEvenifNone.ToString)
        Dbo.WriteDb("SendAssignmentEmails", bSendAssignmentEmails.ToString)
        Dbo.WriteDb("ReminderDays", IReminderDays.ToString)
        Dbo.WriteDb("AutoEmailOff", bAutoEmailsOff.ToString)
        ' Only the singular organization type is written. GetPrefFromDB derives the plural on the
        ' next load.
        Dbo.WriteDb("OrgType", strOrgType)
        Dbo.WriteDb("GenGameSiteMgrEmail", GenGameSiteMgrEmail)
        Dbo.WriteDb("ShowAssGameIDs", bShowAssGameIDs.ToString)
        Dbo.WriteDb("EmailToAddress", AssignersEmailToAddr)
        Dbo.WriteDb("ShowPlayerList", bShowPlayerList)
        Dbo.WriteDb("ImportExportImages", bImportExportImages)
        Dbo.WriteDb("AllowSpectatorLogin", bAllowSpectatorLogin)
        Dbo.WriteDb("AvailableRefsOnly", bAvailableRefsOnly)
        Dbo.WriteDb("GameLength", GameMinuteLength.ToString)
        Dbo.WriteDb("UseGmail", bUseGmail.ToString)        '6.1.0

        Dbo.WriteDb("HostEmailServer", EmailServer)       '6.1.0
        Dbo.WriteDb("HostEmailPort", intEmailPort.ToString) '6.1.0
        Dbo.WriteDb("GmailAddress", AssignersEmailAddr)
        Dbo.WriteDb("GmailPassword", EmailPassword)
        Dbo.WriteDb("AllowBlocks", bAllowBlocks.ToString) '6.3.c
        Dbo.WriteDb("RefRoleTitles", bRefRoleTitles.ToString) '6.3.d
        Dbo.WriteDb("UseLeagueDefRefFees", bUseLeagueDefRefFees.ToString) '6.4.0
        Dbo.WriteDb("PayAsCurrency", bPayAsCurrency.ToString) '6.6.e
        ' GetPrefFromDB accepts either "true" or an integer under this key, so the integer written
        ' here reads back unchanged.
        Dbo.WriteDb("SchedBlueGrid", IGridColor.ToString)
        Dbo.WriteDb("GoogleDistanceMatrixKey", GoogleDistanceMatrixKey) '6.4.0
        Dbo.WriteDb("DistTimeMetric", bDistTimeMetric.ToString) '6.6.b

        Dbo.WriteDb("ShowImages", bShowImagesInGrid.ToString) '6.6.f
        SetNewRecords()
    End Sub

    ''' <summary>
    ''' Writes only the five email settings, and takes them from the program preferences Pref rather
    ''' than from this object's fields. It does not set Dbo.Chp_ID, so they go to whatever chapter
    ''' Dbo currently points at.
    ''' </summary>
    Public Sub PutTheseProgPrefInDB() '6.1.0
        Dbo.WriteDb("UseGmail", Pref.bUseGmail.ToString)
        Dbo.WriteDb("HostEmailServer", Pref.EmailServer)
        Dbo.WriteDb("HostEmailPort", Pref.intEmailPort.ToString)
        Dbo.WriteDb("GmailAddress", Pref.AssignersEmailAddr)
        Dbo.WriteDb("GmailPassword", Pref.EmailPassword)
    End Sub

    'Get Chapter's preferences from the database Db
    Public Sub GetPrefFromDB(ByVal Db As clsDbo, ByVal IChpID As Integer, ByVal bGetEmailInfoAlso As Boolean)  'clsDBPrefs
        ' Records that a stored "League" organization type was renamed, so the corrected
        ' preferences are written back with PutPrefInDB at the end.
        Dim bChangeOrgTypeToAssociation As Boolean = False
        Try
            ' Setting Db.Chp_ID first makes every ReadDb below read this chapter's keys. The Int32
            ' and Double fields take ReadDb's text through VB's implicit conversion. A non-numeric
            ' stored value therefore throws into the outer Catch, and the fields after it keep
            ' their previous values.
            Db.Chp_ID = IChpID
            DefMaxRefs = Db.ReadDb("DefMaxRefs", DefMaxRefs.ToString)
            DefNumberRefs = Db.ReadDb("DefNumberRefs", DefNumberRefs.ToString)
            DefHRFee = Db.ReadDb("DefHRFee", DefHRFee.ToString)
            DefRefFee = Db.ReadDb("DefRefFee", DefRefFee.ToString)
            ChapterTitle = Db.ReadDb("ChapterTitle", "")
            Sport = Db.ReadDb("Sport", Sport)
            gState = Db.ReadDb("State", gState)
            ' Booleans are read by comparing the lower-cased text to "true". "True" gives True,
            ' while "", "yes" or "1" all give False.
            bAssignRefs = Db.ReadDb("AssignRefs", "false").ToLower = "true"
            strGameTime = Db.ReadDb("DefGameTime", strGameTime)
            IDefRefIDPriv = Db.ReadDb("DefIDP", IDefRefIDPriv.ToString)
            If IDefRefIDPriv < 1 Then IDefRefIDPriv = 1
            strDefRefIntPassword = Db.ReadDb("DefInternetPassword", strDefRefIntPassword)
            bSendReminderEmail = Db.ReadDb("SendReminderEmail", "false").ToLower = "true"
            bInformReminderEmail = Db.ReadDb("InformReminderEmail", "false").ToLower = "true"
            bInformReminderEmailEvenifNone = Db.ReadDb("InformReminderEmailEvenifNone", "false").ToLower = "true"
            bSendAssignmentEmails = Db.ReadDb("SendAssignmentEmails", "false").ToLower = "true"
            bAutoEmailsOff = Db.ReadDb("AutoEmailOff", "false").ToLower = "true"
            strOrgType = Db.ReadDb("OrgType", "School")
            ' The comparison runs on Sing(strOrgType), so the rename fires for any stored text
            ' that Sing reduces to "League".
            If Sing(strOrgType) = "League" Then
                MessageBox.Show("'TeamType' is now called 'League' and is also an added 'Subject Type'." & vbCrLf & vbCrLf & _
                "'Organization Type' can now be anything but 'League'. It can be: 'Division','Association','Club','Group', or 'School', etc. ." & vbCrLf & vbCrLf & _
                "'Organization Type' for this database has been changed from 'League' to 'Association'.", "Leagues is now a 'Subject Type'", MessageBoxButtons.OK, MessageBoxIcon.Information)
                strOrgType = "Association"
                bChangeOrgTypeToAssociation = True
            End If
            ' A blank type becomes "School" before Sing and Plrl run, so both the singular and
            ' plural fields always end up non-empty.
            If strOrgType.Trim.Length = 0 Then strOrgType = "School"
            strOrgType = Sing(strOrgType)
            strOrgTypes = Plrl(strOrgType)
            IReminderDays = Db.ReadDb("ReminderDays", IReminderDays.ToString)
            GenGameSiteMgrEmail = Db.ReadDb("GenGameSiteMgrEmail", "")
            ' Unlike the other Booleans, this one relies on VB's implicit string-to-Boolean
            ' conversion, which accepts the "True"/"False" text PutPrefInDB writes.
            bUseGmail = Db.ReadDb("UseGmail", "true")
            EmailServer = Db.ReadDb("HostEmailServer", "")
            intEmailPort = Db.ReadDb("HostEmailPort", "0")
            AssignersEmailAddr = Db.ReadDb("GmailAddress", "")
            EmailPassword = Db.ReadDb("GmailPassword", "")
            bShowAssGameIDs = Db.ReadDb("ShowAssGameIDs", "false").ToLower = "true"
            AssignersEmailToAddr = Db.ReadDb("EmailToAddress", "")
            bShowPlayerList = Db.ReadDb("ShowPlayerList", "false").ToLower = "true"
            bImportExportImages = Db.ReadDb("ImportExportImages", "true").ToLower = "true" 'Defaults to true
            bAllowSpectatorLogin = Db.ReadDb("AllowSpectatorLogin", "false").ToLower = "true"
            bAvailableRefsOnly = Db.ReadDb("AvailableRefsOnly", "false").ToLower = "true"
            GameMinuteLength = Db.ReadDb("GameLength", GameMinuteLength.ToString)
            bAllowBlocks = Db.ReadDb("AllowBlocks", "true").ToLower = "true"
            bRefRoleTitles = Db.ReadDb("RefRoleTitles", "true").ToLower = "true"
            bUseLeagueDefRefFees = Db.ReadDb("UseLeagueDefRefFees", "true").ToLower = "true"
            bPayAsCurrency = Db.ReadDb("PayAsCurrency", "true").ToLower = "true"
            ' The inner Try keeps a bad grid-color value from aborting the rest of the load. For
            ' example, "true" gives 1, "2" gives 2, and "blue" makes CInt throw, which gives 0.
            Try
                tmp = Db.ReadDb("SchedBlueGrid", "0").ToLower
                If tmp.ToLower = "true" Then
                    IGridColor = 1
                Else
                    IGridColor = CInt(tmp)
                End If
            Catch
                IGridColor = 0
            End Try
            GoogleDistanceMatrixKey = Db.ReadDb("GoogleDistanceMatrixKey", "")
            bDistTimeMetric = Db.ReadDb("DistTimeMetric", "false").ToLower = "true"
            bShowImagesInGrid = Db.ReadDb("ShowImages", "true").ToLower = "true" '6.6.f

            'If DBPrefs' SMTP settings are different from program preferences'.
            If bDoImport And Not bImportAll And ( _
                bUseGmail <> Pref.bUseGmail Or _
                EmailServer <> Pref.EmailServer And Not bUseGmail Or _
                intEmailPort <> Pref.intEmailPort And Not bUseGmail Or _
                AssignersEmailAddr <> Pref.AssignersEmailAddr And AssignersEmailAddr.Trim.Length > 0 Or _
                EmailPassword <> Pref.EmailPassword And EmailPassword.Trim.Length > 0) _
            Then
                ' The prompt appears only during a partial import (bDoImport and not bImportAll).
                ' Because And binds tighter than Or, it fires when the Gmail flags differ, when
                ' the server or port differs while Gmail is off, or when a non-blank address or
                ' password differs. For example, with Gmail on in both, a different server alone
                ' raises no prompt.
                If MessageBox.Show("'Database Chapter Preferences' Email Settings are different than current 'Program Preference' Email Settings." & vbCrLf & vbCrLf & _
                "Change the 'Program Preferences' Email Settings to this Database Chapter's Email Settings?", "'Database Chapter Preferences' and 'Program Preferences' Email Settings Differ", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                = DialogResult.Yes Then

                    Pref.bUseGmail = bUseGmail
                    Pref.EmailServer = EmailServer
                    Pref.intEmailPort = intEmailPort
                    Pref.AssignersEmailAddr = AssignersEmailAddr
                    Pref.EmailPassword = EmailPassword
                    ' Persists the program preferences, so the chapter's email settings stay in
                    ' effect beyond this load.
                    Pref.Write()
                End If
            End If

            ' Runs even when the load was only partial up to this point. PutPrefInDB then writes
            ' through Dbo and the Chp_ID in scope, not through the Db and IChpID passed here.
            SetNewRecords()
            If bChangeOrgTypeToAssociation Then PutPrefInDB()
        Catch ex As Exception
            ' Fields read before the failure keep their new values, and the remaining fields keep
            ' their old ones.
            MessageBox.Show("Problem reading Database Preferences: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Called at the end of both PutPrefInDB and GetPrefFromDB, so each of the eight record objects
    ''' runs SetNewRecordDefaults after the preference fields change.
    ''' </summary>
    Public Sub SetNewRecords()
        XRefs.SetNewRecordDefaults(0)
        XSchClubs.SetNewRecordDefaults(0)
        XLeagues.SetNewRecordDefaults(0)
        XTeams.SetNewRecordDefaults(0)
        XSites.SetNewRecordDefaults(0)
        XGames.SetNewRecordDefaults(0)
        XAsss.SetNewRecordDefaults(0)
        XPlayers.SetNewRecordDefaults(0)
    End Sub

    Public Sub DeleteAllItems()
        ' Removes only the preference rows of the Chp_ID in scope. Other chapters' rows and the
        ' chapter-0 Current_Chp_ID row are untouched unless that Chp_ID is 0.
        Sql = "Delete from RS_Preferences Where Chp_ID=" & Chp_ID.ToString
        Dbo.GenNonQuerySql(Sql)
    End Sub

    ''' <summary>
    ''' Needs an open Dbo as the target. With bOpenDb2 it opens a new Dbo2 and lets
    ''' OpenDb2GetChp_ID2 choose Chp_ID2. Otherwise the caller must already have Dbo2 and Chp_ID2
    ''' set. Dbo2 is closed only when it was opened here.
    ''' </summary>
    Public Sub Import_DBPrefs(ByRef bOpenDb2 As Boolean)
        If Not Dbo.bDBOpen Then
            MessageBox.Show("No Database is currently open to import to.", "No Database is open.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Chapters As DataTable = Nothing
        If bOpenDb2 Then
            'Open Db2 to import from
            Dbo2 = New clsDbo
            ' If the source database cannot be opened, the sub returns before reading, and the
            ' current fields and database stay as they were.
            If Not OpenDb2GetChp_ID2(Chapters) Then Exit Sub
        End If
        ' Reads the source chapter into these fields, which can raise the email-settings prompt
        ' when an import is in progress. PutPrefInDB then copies them into the open database's
        ' current chapter.
        GetPrefFromDB(Dbo2, Chp_ID2, True)
        PutPrefInDB()
        If bOpenDb2 Then Dbo2.CloseDB()
        SetupNewOrgTitles()
    End Sub

    'Get referee role title from number of refs and ref's number to display in grid
    Public Function RefTit(ByVal IRef As Integer, ByVal NRefs As Integer) As String
        ' Builds the grid column title from the sport, the referee's position IRef (starting at 1)
        ' and the total NRefs. It reads the global DBPrefs instance rather than this object. With
        ' titles off it returns "Ref 3" with a space, while an unknown sport returns "Ref3"
        ' without one.
        If DBPrefs.bRefRoleTitles Then
            Select Case DBPrefs.Sport
                ' With three umpires this gives "Plate", "Bases1", "Bases2". With two it gives
                ' "Plate", "Bases".
                Case "Baseball", "Softball"
                    If IRef = 1 Then
                        RefTit = "Plate"
                    Else
                        If NRefs > 2 Then
                            RefTit = "Bases" & (IRef - 1).ToString
                        Else
                            RefTit = "Bases"
                        End If
                    End If
                Case "Basketball"
                    If IRef = 1 Then
                        RefTit = "Ref"
                    Else
                        If NRefs > 2 Then
                            RefTit = "Ump" & (IRef - 1).ToString
                        Else
                            RefTit = "Ump"
                        End If
                    End If
                Case "Football"
                    ' With five officials this gives "Ref", "Ump", "Linesman1", "Linesman2",
                    ' "Judge1". If IRef is 3 or more but NRefs is 2 or less, the result falls back
                    ' to "Ref".
                    If IRef = 1 Then
                        RefTit = "Ref"
                    ElseIf IRef = 2 Then
                        RefTit = "Ump"
                    Else 'IRef 3,4
                        If IRef > 4 And NRefs > 4 Then
                            RefTit = "Judge" & (IRef - 4).ToString
                        ElseIf IRef > 2 And NRefs > 2 Then
                            RefTit = "Linesman" & (IRef - 2).ToString
                        Else
                            RefTit = "Ref"
                        End If
                    End If
                Case "Soccer"
                    ' With three referees this gives "Center Ref", "AR1", "AR2". With two it gives
                    ' "Center Ref", "AR".
                    If IRef = 1 Then
                        RefTit = "Center Ref"
                    Else
                        If NRefs > 2 Then
                            RefTit = "AR" & (IRef - 1).ToString
                        Else
                            RefTit = "AR"
                        End If
                    End If
                Case Else
                    RefTit = "Ref" & IRef.ToString
            End Select
        Else
            RefTit = "Ref " & IRef.ToString
        End If
    End Function

End Class
