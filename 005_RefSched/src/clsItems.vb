' Keeps an in-memory list of one kind of record, loaded from the open database and indexed both by
' ID and by lowercased full text. It also imports new records into that list from a second Access
' database, an Excel sheet, or a comma-, tab- or fixed-width text file. Loading clears both
' tables, adds a placeholder item, then reads rows through a query supplied by that placeholder.
' An import runs Import, then OpenSetupImpDSCols (open the source, read header titles, SetCols,
' SetColLoc), then IdentifyCols, then a GetNextRecord, GetFieldValue, SetFieldValue and AddItem
' loop, then ShowImportMessages, then GetItemsFromDB. Subclasses supply item types, column names,
' field handling and SQL through the Overridable members, while the read position, header layout
' and report counters live in shared public fields.
Imports RSCode
Imports GenSubs.GSubs

Public MustInherit Class clsItems
    ''' <summary>
    ''' Keyed by ItemID. After GetItemsFromDB or DeleteAllItems it also holds the placeholder under
    ''' key 0, which is why the limit checks allow one extra entry and why failed lookups fall back
    ''' to key 0.
    ''' </summary>
    Public oItems As New Hashtable
    ''' <summary>
    ''' Keyed by each item's TextAFull in lower case. A duplicate text gets a numbered key from
    ''' oAdd, so a key here need not equal the item's own text.
    ''' </summary>
    Public oItemsText As New Hashtable
    ''' <summary>
    ''' Scratch item shared by AddFirstItem, ChkRemove and LoadComboWithItems; each of them
    ''' overwrites it.
    ''' </summary>
    Public oItem As clsItem
    Public ListName As String = "Items"
    Public bItemsChanged As Boolean
    Public Dr As OleDb.OleDbDataReader

    Public IBlank As Integer
    Public tmp As String
    Public NImpCols As Integer

    ''' <summary>
    ''' Count of target columns matched by SetColLoc; IdentifyCols compares it with NImpSrcCols to
    ''' decide whether to ask the user.
    ''' </summary>
    Public NImpSrcColsIdentified As Integer = 0

    ''' <summary>
    ''' Report counters and texts: reset by InitImportMessages, filled by AddItem and Import, and
    ''' shown by ShowImportMessages. Each list names at most 15 records, then adds one 'plus
    ''' more...' line.
    ''' </summary>
    Public NAlreadyExist As Integer = 0
    Public NNotAdded As Integer = 0
    Public NAdded As Integer = 0
    Public MessItemsAlreadyExist As String = ""
    Public MessItemsNotAdded As String = ""
    Public MessItemsAdded As String = ""

    Public SplitStr As String = ","
    ''' <summary>
    ''' Layout of the current text import: 1 fixed-width, 2 comma, 3 tab. OpenSetupImpDSCols sets it
    ''' to 0 before the header is read.
    ''' </summary>
    Public ISplitType As Integer = 1
    Public NameParts() As String = {""}
    Public NCol As Integer
    ''' <summary>
    ''' Serves as both the array bound and the column cap: the ImpSrcCol arrays get slots 0 to 100,
    ''' and a source with more than 100 columns is refused.
    ''' </summary>
    Private Const MaxImpSrcCol As Integer = 100
    Public NImpSrcCols As Integer = MaxImpSrcCol
    ''' <summary>
    ''' Start and width of each fixed-width column, indexed from 1, with a sentinel at NCol + 1
    ''' holding the header line's length.
    ''' </summary>
    Public ImpSrcColStartPos(NImpSrcCols) As Integer
    Public ImpSrcColLen(NImpSrcCols) As Integer
    ''' <summary>
    ''' Per source column, indexed from 0: its upper-cased title, and 1 if SetColLoc matched it to a
    ''' target.
    ''' </summary>
    Public ImpSrcColTit(NImpSrcCols) As String
    Public ImpSrcColIdentified(NImpSrcCols) As Integer
    Public IDinDb2 As Integer
    Public bExit As Boolean
    ''' <summary>
    ''' Chooses the branch in every import step: table rows for AccessSS and Excel, StreamReader
    ''' lines for Text.
    ''' </summary>
    Public ImpDataSrc As DSrc

    Public SR As IO.StreamReader
    Public SRLine As String
    Public SRLineNew As String = ""
    Public InputTbl As DataTable
    Public InputRow As DataRow
    ''' <summary>
    ''' Records read so far. GetNextRecord uses it as the next row index for table sources.
    ''' </summary>
    Public IRec As Integer
    Public INew As clsItem
    ''' <summary>
    ''' Item cap applied only when bLimitedVersion is set; 0 means no cap.
    ''' </summary>
    Public LimMax As Integer
    Public bLimMaxInformed As Boolean
    Public blnItemsChanged As Boolean

    ''' <summary>
    ''' Target field names and, for each, the source column holding it (-1 if none). These
    ''' initializers run while NImpCols is still 0, so both arrays start with one slot; SetCols runs
    ''' before SetColLoc reads them.
    ''' </summary>
    Public ImpColNames(NImpCols) As String
    Public ImpColLoc(NImpCols) As Integer
    Public bCreateNextDIDs As Boolean = False
    ''' <summary>
    ''' Target column whose value is never read from the source; Import hands SetFieldValue an empty
    ''' string for it.
    ''' </summary>
    Public ImageColNum As Integer = -1 'for Refs/Officials

    ''' <summary>
    ''' Called first by OpenSetupImpDSCols so an import can't start without a target database; it
    ''' shows the reason itself.
    ''' </summary>
    Function DboNotOpen() As Boolean
        If Not dbo.bDBOpen Then
            MessageBox.Show("No Database is currently open. First open, or create a database to import into.", "No Database is open.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DboNotOpen = True
        Else : DboNotOpen = False
        End If
    End Function

    ''' <summary>
    ''' On a miss, Item is still set: to the entry under key 0, or to a fresh item when the table is
    ''' empty. If entries exist but none has key 0, the Hashtable indexer gives Nothing.
    ''' </summary>
    Function FindItemWithID(ByVal ID As Integer, ByRef Item As clsItem) As Boolean
        If oItems.Contains(ID) Then
            Item = DirectCast(oItems(ID), clsItem)
            Return True
        Else
            If oItems.Count > 0 Then
                Item = DirectCast(oItems.Item(0), clsItem)
            Else
                Item = GetItemOfType()
            End If
            Return False
        End If
    End Function

    Function FindItemWithText(ByVal textIn As String, ByRef Item As clsItem) As Boolean
        ' The match ignores case and surrounding spaces. The keys stored by oAdd are TextAFull
        ' lowercased; the shown Text (a team's short "Club;Nickname" form) is matched as well.
        Dim tmpText As String = textIn.ToLower.Trim
        If oItemsText.ContainsKey(tmpText) Then
            Item = DirectCast(oItemsText(tmpText), clsItem)
            Return True
        Else
            ' Fallback scan over display Text, skipping the placeholder (ItemID 0), so the short
            ' form still finds an item whose stored key is the full text.
            For Each de As DictionaryEntry In oItems
                If DirectCast(de.Value, clsItem).ItemID <> 0 AndAlso DirectCast(de.Value, clsItem).Text.ToLower.Trim = tmpText Then Item = DirectCast(de.Value, clsItem) : Return True
            Next
            If oItems.Count > 0 Then
                Item = DirectCast(oItems.Item(0), clsItem)
            Else
                Item = GetItemOfType()
            End If
            Return False
        End If
    End Function

    Overridable Function oAdd(ByVal ItemAdd As clsItem) As Boolean
        ' Hashtable.Add throws on a key already present; the Catch warns and stores the item under
        ' a numbered key instead.
        Try
            oItemsText.add(ItemAdd.TextAFull.ToLower, ItemAdd)
        Catch
            MessageBox.Show(ListName + ": '" + ItemAdd.Text + "' exists in the Database multiple times." + vbCrLf + vbCrLf + "Titles need to be Unique.  Please make them unique - first thing.", "Title Exists Multiple Times", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim tmpCount As Integer = 2
            ' The first retry is the full text plus 2 in lower case, e.g. 'lions2'. Later tries
            ' append 3, 4 and so on to Text as it stands.
            Dim strCount As String = (ItemAdd.TextAFull + tmpCount.ToString).ToLower
            While oItemsText.Contains(strCount)
                tmpCount += 1
                strCount = ItemAdd.Text + tmpCount.ToString
            End While
            oItemsText.add(strCount, ItemAdd)
        End Try

        ' This line is outside the Try: an ItemID already in oItems makes Add throw to the caller.
        ' Reaching the end always returns True.
        oItems.add(ItemAdd.ItemID, ItemAdd)
        Return True
    End Function

    Sub Clear()
        oItems.Clear()
        oItemsText.Clear()
    End Sub


    ''' <summary>
    ''' Deletes the item from the database first, and drops it from both tables only when
    ''' RemoveFromDB returns True. True here means no exception was thrown. When NoWrite() is True
    ''' nothing runs and the default False is returned.
    ''' </summary>
    Overridable Function Remove(ByRef Item As clsItem) As Boolean
        If Not NoWrite() Then
            Try
                If Item.RemoveFromDB Then
                    If oItems.Contains(Item.ID) Then
                        oItems.Remove(Item.ID)
                        oItemsText.Remove(Item.TextAFull.ToLower)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error deleting " + Sing(ListName) + ": " + Item.Text + " ." + vbCrLf + ex.Message)
                Return False
            End Try
            Return True
        End If
    End Function

    ''' <summary>
    ''' Finds the item by key and hands it to the other overload. An unknown ID does nothing and
    ''' still returns True.
    ''' </summary>
    Overridable Function Remove(ByVal ID As Integer) As Boolean
        Dim Item As clsItem = Nothing
        If Not NoWrite() Then
            Try
                If oItems.Contains(ID) Then
                    Item = DirectCast(oItems.Item(ID), clsItem)
                    Me.Remove(Item)
                End If
            Catch ex As Exception
                MessageBox.Show("Error deleting " + Sing(ListName) + ": " + Item.Text + " ." + vbCrLf + ex.Message)
                Return False
            End Try
            Return True
        End If
    End Function

    ''' <summary>
    ''' Removes an item only if it has a positive ID (GetItem never returns the placeholder) and its
    ''' own IsOkToRemoveFromDB accepts it.
    ''' </summary>
    Overridable Function ChkRemove(ByVal ID As Integer) As Boolean
        If GetItem(ID, oItem) AndAlso oItem.IsOkToRemoveFromDB(False) Then
            Remove(oItem)
        End If
    End Function

    ''' <summary>
    ''' Rebuilds both tables from the database. The placeholder is added first because its
    ''' GetItemsFromDBSql supplies the query, so the subclass's item type decides which rows are
    ''' read.
    ''' </summary>
    Overridable Function GetItemsFromDB() As Boolean
        Dim tmpItem As clsItem = Nothing
        Dim strsql As String
        Try
            Clear()
            AddFirstItem()
            tmpItem = DirectCast(oItems(0), clsItem)
            strsql = tmpItem.GetItemsFromDBSql
            Dr = Dbo.GenGetReader(strsql)

            While Dr.Read()
                tmpItem = GetNewItem()
                tmpItem.GetData(Dr)
                oAdd(tmpItem)
            End While
            Dr.Close()
            Dr.Dispose()
            ' The check runs after loading, so on False the rows already read stay in the tables.
            If LimitExceeded() Then
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Unable to read " + ListName + " Table in Database." + vbCrLf + "Table may be in Edit mode, or" + vbCrLf + "Database may not be a Ref Scheduler Database.")
            Return False
        End Try
        Return True
    End Function

    Overridable Function LimitExceeded() As Boolean
        ' The +1 allows for the placeholder. With LimMax 50, 50 real items plus the placeholder
        ' make a Count of 51, which passes. A 51st real item makes 52 and fails. LimMax 0 switches
        ' the check off.
        If bLimitedVersion And LimMax <> 0 And oItems.Count > LimMax + 1 Then
            MessageBox.Show("Maximum " + ListName + " of " + LimMax.ToString + " exceeded in Database:" + vbCrLf + vbCrLf + Dbo.DbName + vbCrLf + vbCrLf + "This database cannot be used in the Limited Version of Ref Scheduler:" + vbCrLf + vbCrLf + "Ref Scheduler Limited Version " + CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart) + "." + CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart).ToString + vbCrLf + vbCrLf + "The Ref Scheduler Release Version is needed to read this database." + vbCrLf + vbCrLf + "The Release Version is available at www.refscheduler.example.", "Ref Scheduler Database Max " + ListName + " Exceeded", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Creates the placeholder that GetItemsFromDB reads back through key 0, giving
    ''' SetNewRecordDefaults an ID of 0.
    ''' </summary>
    Overridable Sub AddFirstItem()
        oItem = GetNewItem()
        SetNewRecordDefaults(0)
        oAdd(oItem)
    End Sub

    ''' <summary>
    ''' Hook for subclasses to set defaults on a new record; the base does nothing.
    ''' </summary>
    Overridable Sub SetNewRecordDefaults(ID As Integer)
    End Sub


    Overridable Function DeleteAllItems() As Boolean
        If Not NoWrite() Then
            ' Deletes the Items rows with the current Chp_ID, then resets the list to just the
            ' placeholder. When NoWrite() is True it does nothing and returns False.
            dbo.GenNonQuerySql("Delete from Items Where Chp_ID=" + Chp_ID.ToString)
            Clear()
            AddFirstItem()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Lists every item's Text, placeholder included, sorted in ArrayList.Sort's default string
    ''' order. '(new)' is kept when bIncludeFirst is set and shown as 'None' otherwise. Duplicate
    ''' texts appear more than once.
    ''' </summary>
    Sub LoadComboWithItems(ByRef cmb As ComboBox, bIncludeFirst As Boolean)
        Dim tmpList As ArrayList = New ArrayList
        Dim enume As IDictionaryEnumerator = oItems.GetEnumerator
        Dim entry As DictionaryEntry
        While enume.MoveNext
            entry = enume.Current
            oItem = DirectCast(entry.Value, clsItem)
            tmpList.Add(oItem.Text)
        End While
        tmpList.Sort()
        cmb.Items.Clear()
        For Each strItem As String In tmpList
            If strItem = "(new)" Then
                If bIncludeFirst Then
                    cmb.Items.Add(strItem)
                Else
                    cmb.Items.Add("None")
                End If
            Else : cmb.Items.Add(strItem)
            End If
        Next
    End Sub

    Overridable Function IsOkToAddtoDB(ByRef Item As clsItem, ByRef Msg As String) As Boolean
        Dim ItFound As clsItem = Nothing
        Dim bRet As Boolean = True
        ' VB's And binds tighter than Or. A new item (ItemID 0) clashes with any text match, while
        ' an existing item clashes only with a different saved item (ID > 0).
        If FindItemWithText(Item.TextA, ItFound) AndAlso (Item.ItemID = 0 Or ItFound.ID > 0 And ItFound.ID <> Item.ItemID) Then
            Msg += Item.Text + " already Exists." & vbCrLf
            bRet = False
        End If
        ' Checked only when no duplicate was reported, so Msg gets at most one reason.
        If bRet And Item.TextA = "(new)" Then
            Msg += "Item Name cannot be '(new)'."
            bRet = False
        End If
        Return bRet
    End Function

    ''' <summary>
    ''' Refuses IDs of 0 or below, so the placeholder is never returned. On False, It is left
    ''' untouched.
    ''' </summary>
    Function GetItem(ByVal ID As Integer, ByRef It As clsItem) As Boolean
        If ID > 0 And oItems.Contains(ID) Then
            It = DirectCast(oItems(ID), clsItem)
            Return True
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Picks the layout from the header line: any comma means comma-separated, else any tab means
    ''' tab-separated, else a double space means fixed-width. A line with none of these keeps the
    ''' previous SplitStr and becomes a single title. SRLine is ByRef, so the caller's line is
    ''' rewritten in the fixed-width case.
    ''' </summary>
    Sub SetupTextCols(ByRef SRLine As String)
        Dim BInField As Boolean = False
        NCol = 0
        ReDim ImpSrcColStartPos(100)
        ReDim ImpSrcColLen(100)

        If SRLine.Contains(",") Then
            SplitStr = ","
            ISplitType = 2
        ElseIf SRLine.Contains(vbTab) Then
            SplitStr = vbTab
            ISplitType = 3
        ElseIf SRLine.Contains("  ") Then
            'Find Columns and get SRLinenew with , seperated.
            ISplitType = 1
            ' A column starts at each non-space that follows two or more spaces. "Name  Short" gives
            ' starts 0 and 6, a sentinel at 11, and lengths 6 and 5. A single space inside a title
            ' stays in its column, as the split on two spaces below keeps it in one title.
            For i = 0 To SRLine.Length - 1
                If SRLine.Substring(i, 1) = " " Then
                    If BInField And SRLine.Substring(i).StartsWith("  ") Then BInField = False
                ElseIf Not BInField Then
                    If NCol < MaxImpSrcCol Then
                        BInField = True
                        NCol += 1
                        ImpSrcColStartPos(NCol) = i
                    End If
                End If
            Next
            ' The sentinel makes the last column run to the end of the header line, so each width
            ' is the gap to the next start.
            ImpSrcColStartPos(NCol + 1) = SRLine.Length
            For i = 1 To NCol
                ImpSrcColLen(i) = ImpSrcColStartPos(i + 1) - ImpSrcColStartPos(i)
            Next
            'Find Where Line Splits with more than one blank
            While SRLine.Contains("   ")
                SRLine = SRLine.Replace("   ", "  ")
            End While
            SplitStr = ","
            SRLine = SRLine.Trim
            SRLine = SRLine.Replace("  ", SplitStr)
        End If
        NameParts = SRLine.Split(CChar(SplitStr))
    End Sub

    Overridable Sub SetCols()

    End Sub

    ''' <summary>
    ''' Matches each target name to the first source title that is equal once both are upper-cased
    ''' and stripped of underscores and spaces, so 'Short_Name' finds 'SHORT NAME'. A target with no
    ''' match keeps -1.
    ''' </summary>
    Sub SetColLoc()
        Dim ImpTest As String
        NImpSrcColsIdentified = 0

        For i = 0 To NImpSrcCols - 1
            ImpSrcColIdentified(i) = 0
        Next

        For j = 0 To NImpCols
            ImpColLoc(j) = -1
            For i = 0 To NImpSrcCols - 1
                ImpTest = ImpSrcColTit(i).ToUpper.Replace("_", "").Replace(" ", "")
                tmp = ImpColNames(j).ToUpper
                tmp = tmp.Replace("_", "")
                tmp = tmp.Replace(" ", "")
                If ImpTest = tmp Then
                    ImpColLoc(j) = i
                    ImpSrcColIdentified(i) = 1
                    NImpSrcColsIdentified += 1
                    Exit For
                End If
            Next
        Next
    End Sub

    Sub InitImportMessages()
        NAlreadyExist = 0
        NNotAdded = 0
        NAdded = 0
        ' Assignment imports report on the games they touch rather than on the list's own items.
        If TypeOf (Me) Is clsAsss Then
            MessItemsNotAdded = "The following Assignments were not added:" + vbCrLf + vbCrLf
            MessItemsAlreadyExist = "The following Games were updated new by the Assignments:" + vbCrLf + vbCrLf
            MessItemsAdded = "The following Games were added to the Database by the Assignments:" + vbCrLf + vbCrLf
        Else
            MessItemsAlreadyExist = "The following " + ListName + " already exist in the Database:" + vbCrLf + vbCrLf
            MessItemsNotAdded = "The following " + ListName + " were not added:" + vbCrLf + vbCrLf
            MessItemsAdded = "The following " + ListName + " were added to the Database:" + vbCrLf + vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Ends an import: it closes the text reader, refreshes the tables on frmAll2, restores the
    ''' cursor and shows one box for each non-zero counter.
    ''' </summary>
    Sub ShowImportMessages()
        If ImpDataSrc = DSrc.Text Then
            SR.Close()
        End If
        frmAll2.InitItemsTables()
        Cursor.Current = Cursors.Default
        If NAdded > 0 Then MessageBox.Show(MessItemsAdded, NAdded.ToString + " " + ListName + " Added to the Database.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        If NAlreadyExist > 0 Then MessageBox.Show(MessItemsAlreadyExist, NAlreadyExist.ToString + " " + ListName + " already Exist in the Database.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        If NNotAdded > 0 Then MessageBox.Show(MessItemsNotAdded, NNotAdded.ToString + " " + ListName + " Not Added because they did not have Title/Name.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    ''' <summary>
    ''' Opens the chosen source, reads its column titles, then resets the report and maps columns.
    ''' Any failure, including an exception, shows a message and returns False. SetCols must fill
    ''' the target names before SetColLoc matches them.
    ''' </summary>
    Function OpenSetupImpDSCols(ByRef bOpenDb2 As Boolean) As Boolean
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim TmpDT As DataTable = Nothing
            ISplitType = 0
            bExit = False
            IRec = 0
            If DboNotOpen() Then Return False
            bCreateNextDIDs = (oItems.Count > 1)'don't create next do if import into empty database.
            'Import Orgs?  then Set ListNAmes to ORgtypes
            If ListName = "SchClubs" Then ListName = DBPrefs.strOrgTypes
            If ImpDataSrc = DSrc.AccessSS Then 'Starship Sched Data
                ' With bOpenDb2, a new clsDbo is made and OpenDb2GetChp_ID2 must succeed;
                ' otherwise the Dbo2 already open is used.
                If bOpenDb2 Then
                    Dbo2 = New clsDbo
                    If Not OpenDb2GetChp_ID2(TmpDT) Then Return False
                End If
                InputTbl = Dbo2.GetTab(DBSql(Dbo2), "ImportTbl")
                NImpSrcCols = InputTbl.columns.count
                ' ImpSrcColTit has slots 0 to 100, so more than 100 source columns are refused
                ' before any titles are copied.
                If NImpSrcCols > MaxImpSrcCol Then
                    MessageBox.Show("Max Import Source Columns of " + MaxImpSrcCol.ToString + " Exceded.", "Max Import Columns Exceded", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Return False
                End If
                For i = 0 To NImpSrcCols - 1
                    ImpSrcColTit(i) = InputTbl.Columns(i).Caption.ToUpper
                Next
            ElseIf ImpDataSrc = DSrc.Excel Then 'Excel Spread Sheet
                bCreateNextDIDs = True
                InputTbl = GetExcelDatatable()
                NImpSrcCols = InputTbl.Columns.Count
                If NImpSrcCols > MaxImpSrcCol Then
                    MessageBox.Show("Max Import Source Columns of " + MaxImpSrcCol.ToString + " Exceded.", "Max Import Columns Exceded", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Return False
                End If
                For i = 0 To NImpSrcCols - 1
                    ImpSrcColTit(i) = InputTbl.Columns(i).Caption.ToUpper
                Next
            ElseIf ImpDataSrc = DSrc.Text Then 'Text or Excel is from Ncaa DIvs.
                bCreateNextDIDs = True
                ' The first line is the header. An empty file gives Nothing from ReadLine, which
                ' fails inside SetupTextCols and lands in the Catch.
                SR = New IO.StreamReader(ImportFileName)
                SRLine = SR.ReadLine
                SetupTextCols(SRLine)
                NImpSrcCols = NameParts.Length
                If NImpSrcCols > MaxImpSrcCol Then
                    MessageBox.Show("Max Import Source Columns of " + MaxImpSrcCol.ToString + " Exceded.", "Max Import Columns Exceded", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Return False
                End If
                For i = 0 To NImpSrcCols - 1
                    ImpSrcColTit(i) = NameParts(i).ToUpper
                Next
            Else
                MessageBox.Show("Import Data Source not specified.", "Import Data Source problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            InitImportMessages()
            SetCols()
            SetColLoc()

        Catch ex As Exception
            MessageBox.Show("Problem opening or setting up the Data Source: " + ex.Message, "Problem with Data Source", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    Sub IdentifyCols()
        Dim MessColsIdentified As String = ""
        Dim MessColsNotIdentified As String = ""
        Dim Mess As String = ""
        Dim BIdColLoc As Boolean = False
        Dim IC As Integer
        Dim IdMatches As Integer
        Dim ImpIdMatches(100) As String
        Dim ImpSrcColLocs(100) As Integer
        Dim NMatches As Integer
        Dim SelectResult As Integer
        Dim MatchesSelected(100) As Integer
        Dim MatchRes(100) As Integer
        Dim NColsNotIdentified = NImpSrcCols - NImpSrcColsIdentified
        ' Asks only when some source columns are unmatched and either fewer than half matched or
        ' target 1 or 2 has no column. With 6 source columns and 4 matched, including targets 1
        ' and 2, there is no prompt. With only 2 matched, it prompts, since 2 < 3.
        If NImpSrcCols <> NImpSrcColsIdentified AndAlso (NImpSrcColsIdentified < NImpSrcCols / 2 Or ImpColLoc(1) = -1 Or ImpColLoc(2) = -1) Then
            'See if all cols identified, or only a few identified.
            For i = 0 To NImpSrcCols - 1
                If ImpSrcColIdentified(i) = 1 Then
                    MessColsIdentified += ImpSrcColTit(i) + vbCrLf
                Else
                    MessColsNotIdentified += ImpSrcColTit(i) + vbCrLf
                End If
            Next
            Mess = ""
            If MessColsIdentified.Length > 0 Then Mess += "The Following Import Columns were Identified." + vbCrLf + vbCrLf + MessColsIdentified + vbCrLf
            If MessColsNotIdentified.Length > 0 Then
                Mess += "The Following Import Columns were Not Identified." + vbCrLf + vbCrLf + MessColsNotIdentified + vbCrLf
                Mess += "Did you want To Try To Identify them?"
            End If
            BIdColLoc = (MessageBox.Show(Mess, "Several Import Columns could not be Identified.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes)
        End If
        If BIdColLoc Then

            ' For each source column, rebuilds the 1-based list of targets 1 to NImpCols that
            ' still have no column, so a target picked earlier is no longer offered. Target 0 is
            ' never offered.
            For i = 0 To NImpSrcCols - 1 'For Each Input Col
                IdMatches = 0 'Find Column Matches
                For ICol = 1 To NImpCols
                    If ImpColLoc(ICol) = -1 Then
                        IdMatches += 1
                        ImpIdMatches(IdMatches) = ImpColNames(ICol)
                        ImpSrcColLocs(IdMatches) = ICol
                    End If
                Next
                If ImpSrcColIdentified(i) <> 1 Then
                    SelectResult = 2
                    ' SelectResult is treated as the number of choices made. More than one warns
                    ' and asks again; zero asks whether to go on, and No leaves this column
                    ' unmatched.
                    While SelectResult > 1
                        MatchesSelected = New Integer(100) {}
                        MatchRes = New Integer(100) {}
                        SelectResult = -1
                        GetSelm(ImpIdMatches, MatchesSelected, IdMatches, "Select Column Identity For:    " + ImpSrcColTit(i), SelectResult, MatchRes, NMatches)
                        If SelectResult > 1 Then
                            MessageBox.Show("Please Select Only One Column to Identify: " + vbCrLf + vbCrLf + ImpSrcColTit(i), "Select Only One Column", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf SelectResult = 0 Then
                            If MessageBox.Show("Do you want to Identify " + ImpSrcColTit(i) + "?", "Identity for Column '" + ImpSrcColTit(i) + "' not selected.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then Exit While
                        End If
                    End While
                    ' MatchRes(1) indexes the offered list. The source column takes the target's
                    ' name, and the target points at this column for GetFieldValue.
                    If SelectResult = 1 Then
                        'Mark Col Identified.
                        ImpSrcColTit(i) = ImpIdMatches(MatchRes(1))
                        ImpColLoc(ImpSrcColLocs(MatchRes(1))) = i
                    End If
                End If
            Next
        End If
        ' Restores the wait cursor for the record loop that follows in Import.
        Cursor.Current = Cursors.WaitCursor
    End Sub

    ''' <summary>
    ''' Leaves the next record in InputRow or NameParts. Returns False at the end of the data, which
    ''' ends Import's loop.
    ''' </summary>
    Function GetNextRecord(ByRef IRec As Integer) As Boolean
        If ImpDataSrc = DSrc.AccessSS Then 'Starship Sched Data
            If IRec >= InputTbl.Rows.Count Then Return False
            InputRow = InputTbl.Rows.Item(IRec)
        ElseIf ImpDataSrc = DSrc.Excel Then 'Excel Spread Sheet
            If IRec >= InputTbl.Rows.Count Then Return False
            InputRow = InputTbl.Rows.Item(IRec)
        Else
            'Get another record
            SRLine = SR.ReadLine
            ' In VB, comparing a String with = Nothing is also True for an empty string, so a
            ' blank line ends a text import just as end of file does.
            If SRLine = Nothing Then Return False
            If ISplitType = 1 Then
                SRLineNew = ""
                ' A line shorter than the header is padded, so its empty last fields cut as "".
                SRLine = SRLine.PadRight(ImpSrcColStartPos(NCol + 1))
                ' Cuts each column at its header position, drops commas so they can't split the
                ' field, trims, and rejoins with commas. With starts 0 and 6 and widths 6 and 5,
                ' 'Eagles  EAG' gives 'Eagles,EAG'. Text past the header's length is dropped.
                For j = 1 To NCol
                    SRLineNew += SRLine.Substring(ImpSrcColStartPos(j), ImpSrcColLen(j)).Replace(",", "").Trim + CStr(IIf(j < NCol, ",", ""))
                Next
                SRLine = SRLineNew
            End If
            NameParts = SRLine.Split(CChar(SplitStr))
        End If
        ' Incremented only after a successful read, so it is also the 1-based record number used
        ' by GetFirst3Columns.
        IRec += 1
        Return True
    End Function

    ''' <summary>
    ''' Maps target j to its source column through ImpColLoc; Import calls this only when that is
    ''' not -1. A DBNull cell, or a text line with too few fields, gives an empty string.
    ''' </summary>
    Function GetFieldValue(ByRef j As Integer) As String
        If ImpDataSrc = DSrc.AccessSS Or ImpDataSrc = DSrc.Excel Then 'Starship Sched Data or Excel
            If IsDBNull(InputRow(ImpColLoc(j))) Then Return ""
            Return InputRow(ImpColLoc(j)).ToString
        ElseIf ImpDataSrc = DSrc.Text And ImpColLoc(j) < NameParts.Length Then
            Return NameParts(ImpColLoc(j)).Trim
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Labels a record skipped for having no title. With more than three columns it gives the first
    ''' value, a space, then the second and third joined, so A,B,C,D gives 'A BC'; otherwise it
    ''' gives 'Record' and the count.
    ''' </summary>
    Function GetFirst3Columns() As String
        If ImpDataSrc = DSrc.AccessSS Or ImpDataSrc = DSrc.Excel Then 'Starship Sched Data or Excel
            If InputTbl.Columns.Count > 3 Then
                Return InputRow(0).ToString + " " + InputRow(1).ToString + InputRow(2).ToString + vbCrLf
            Else : Return "Record " + IRec.ToString + vbCrLf
            End If
        Else
            If NameParts.Length > 3 Then
                Return NameParts(0).ToString + " " + NameParts(1).ToString + NameParts(2).ToString + vbCrLf
            Else : Return "Record " + IRec.ToString + vbCrLf
            End If
        End If
    End Function

    ''' <summary>
    ''' Query run against Dbo2 for AccessSS imports; subclasses override it. The base filters rows
    ''' on Chp_ID2.
    ''' </summary>
    Overridable Function DBSql(ByVal Db As clsDbo) As String
        Return "Select * from Table where Chp_ID=" + Chp_ID2.ToString
    End Function

    ''' <summary>
    ''' Loads the sheet named by GetWorkBookName into a DataTable. HDR=YES makes the first row the
    ''' column captions read as titles. A name containing .xlsx uses the ACE 12 provider; any other
    ''' uses Jet 4.
    ''' </summary>
    Function GetExcelDatatable() As DataTable
        Dim WorkBookName As String = ""
        Dim dsMain As DataSet
        Dim strSql As String
        Dim cnMain As OleDb.OleDbConnection
        Dim path As String = ""
        Dim file As String = ""

        FileParts(ImportFileName, path, file)
        GetWorkBookName(ImportFileName, WorkBookName)

        If InStr(LCase(ImportFileName), ".xlsx") > 0 Then
            strSql = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ImportFileName & ";Extended Properties=""Excel 12.0;HDR=YES;"""
        Else
            strSql = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ImportFileName & ";Extended Properties=""Excel 8.0;HDR=YES;"""
        End If
        cnMain = New OleDb.OleDbConnection(strSql)
        Dim daMain As New OleDb.OleDbDataAdapter("Select * From ['" + WorkBookName + "']", cnMain)
        dsMain = New DataSet
        ' Fill opens the closed connection itself and closes it again.
        daMain.Fill(dsMain)
        InputTbl = dsMain.Tables(0)
        cnMain.Close()
        cnMain.Dispose()

        Return InputTbl
    End Function

    ''' <summary>
    ''' The new item is also kept in INew, which Import reads after its field loop.
    ''' </summary>
    Overridable Function GetNewItem() As clsItem
        INew = GetItemOfType()
        Return INew
    End Function
    ''' <summary>
    ''' Subclasses override this so that loads and imports build their own item class.
    ''' </summary>
    Overridable Function GetItemOfType() As clsItem
        Return New clsItem
    End Function

    ''' <summary>
    ''' Hook that applies one field value to the new item; returning False stops the whole import.
    ''' </summary>
    Overridable Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Adds a record unless its TextA already matches an item or the limited-version cap is
    ''' reached. Import passes its own counter and message fields ByRef. Returns False when
    ''' NoWrite() is True or the cap is hit, which stops Import's loop.
    ''' </summary>
    Overridable Function AddItem(ByRef IAdd As clsItem, ByRef NAlreadyExist As Integer, ByRef Mess As String, ByRef NAdded As Integer, ByRef MessItemsAdded As String, bNotify As Boolean) As Boolean
        Dim InDB As clsItem = Nothing
        If NoWrite() Then Return False
        If Not FindItemWithText(IAdd.TextA, InDB) Then
            ' The placeholder counts. With LimMax 50, an add is allowed while Count is at most 50,
            ' so the list can end with 50 real items, matching LimitExceeded.
            If bLimitedVersion = False Or LimMax = 0 Or oItems.Count <= LimMax Then
                ' Written to the database before oAdd indexes it by ItemID.
                IAdd.AddtoDB(bNotify, bCreateNextDIDs)
                oAdd(IAdd)
                NAdded += 1
                If NAdded <= 15 Then
                    MessItemsAdded += IAdd.Text + vbCrLf
                ElseIf NAdded = 16 Then
                    MessItemsAdded += "plus more..." + vbCrLf
                End If
                blnItemsChanged = True
            Else
                ' The cap message is shown once; after that bLimMaxInformed stays set.
                If bLimMaxInformed = False Then
                    MessageBox.Show("Maximum " + ListName + " allowed in the Limited version: " + LimMax.ToString, "Limited Version Maximum " + ListName + " Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                bLimMaxInformed = True
                Return False
            End If
        Else
            NAlreadyExist += 1
            If NAlreadyExist <= 15 Then
                Mess += IAdd.TextA + vbCrLf
            ElseIf NAlreadyExist = 16 Then
                Mess += "plus more..." + vbCrLf
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sets the import flag globally and on both database objects, on Dbo2 only when it exists.
    ''' </summary>
    Sub setDoImports(bval As Boolean)
        bDoImport = bval
        dbo.bDoImport = bDoImport
        If Not Dbo2 Is Nothing Then
            dbo2.bDoImport = bDoImport
        End If

    End Sub

    ''' <summary>
    ''' Records are read only when target 1 or 2 has a source column. Each record becomes a new item
    ''' filled from its mapped columns; one with an empty TextARaw is counted as not added. The
    ''' import flag is cleared on the normal end and in the Catch.
    ''' </summary>
    Overridable Function Import(ByRef bOpenDb2 As Boolean, ImpDS As DSrc) As Boolean
        Dim Intest As Integer
        Dim strImpId As String
        Try
            ImpDataSrc = ImpDS
            setDoImports(True)
            If OpenSetupImpDSCols(bOpenDb2) = False Then Return False

            IdentifyCols()
            If ImpColLoc(1) > -1 Or ImpColLoc(2) > -1 Then 'LongName Or Short Name
                While GetNextRecord(IRec)
                    INew = GetNewItem()
                    For j = 0 To NImpCols
                        If ImpColLoc(j) > -1 Then
                            tmp = ""
                            If j <> ImageColNum Then 'default empty
                                tmp = GetFieldValue(j)
                            End If
                            If Not SetFieldValue(j, tmp, IDinDb2) Then Exit While 'tmp is input, but can be modified to change color code entry to  value 
                        End If
                    Next
                    If INew.TextARaw.Length > 0 Then
                        If Not AddItem(INew, NAlreadyExist, MessItemsAlreadyExist, NAdded, MessItemsAdded, False) Then Exit While
                    Else
                        NNotAdded += 1
                        If NNotAdded <= 15 Then
                            MessItemsNotAdded += GetFirst3Columns()
                        ElseIf NNotAdded = 16 Then
                            MessItemsNotAdded += "plus more..." + vbCrLf
                        End If
                    End If
                End While
                ' With bImportAll set, the per-list report is not shown here.
                If Not bImportAll Then ShowImportMessages()
            Else
                MessageBox.Show("Could Not locate '" + ImpColNames(1) + "' or '" + ImpColNames(2) + "' columns.", "Import Not Done - ID and First two Columns not found in Input.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            If bOpenDb2 Then
                Dbo2.CloseDB()
            End If
            ' Reloading rebuilds both tables from the database, so the in-memory keys match what
            ' was written.
            GetItemsFromDB()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
            setDoImports(False)
            Return False
        End Try
        setDoImports(False)
        Return True
    End Function
End Class
