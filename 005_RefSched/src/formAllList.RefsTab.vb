' The Refs tab of formAllList, which fills filter drop-downs and a function list, builds a SQL
' query from them, shows the result in DGRefs, and opens, adds or deletes refs. LoadTableRefs
' first calls LoadSelectorsRefs to refill the combos. It then writes the shared Sel, Frm, Whr, Grp
' and Ord fields, joins them into Sql and binds the table from Dbo.GetTab to the grid. ILoadedRefs
' is 0 while combos or the grid are being rebuilt, so the SelectedIndexChanged handlers skip
' reloading during that time. blnRefsChanged makes initRefs reload only when something has marked
' the refs as stale.
Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ILoadedRefs is set to 0 first so that refilling the combos, which can raise their
    ''' SelectedIndexChanged events, does not start LoadTableRefs again. It is set back to 1 at the
    ''' end.
    ''' </summary>
    Public Sub LoadSelectorsRefs()
        'Load Combos into table
        Try
            'Load selected combos with possible choices
            ILoadedRefs = 0
            NumCombos = 4
            ' ReDim discards earlier contents. Index 0 of both arrays is left unused and slots 1
            ' to 4 pair each drop-down with its field expression.
            ReDim ActualFldNames(NumCombos)
            ReDim ddlSelectDropDowns(NumCombos)

            ddlSelectDropDowns(1) = ddlRefsClass
            ddlSelectDropDowns(2) = ddlRefsActive
            ddlSelectDropDowns(3) = ddlRefsRef
            ddlSelectDropDowns(4) = ddlRefsCity

            ActualFldNames(1) = "Class"
            ActualFldNames(2) = "ActiveFlag"
            ' The ref filter works on a computed "Last, First" expression, the same text as the
            ' RefName alias in the ref combo query below.
            ActualFldNames(3) = "Lastname+', '+Firstname"
            ActualFldNames(4) = "City"

            Frm = " From RS_Refs "
            ' The base condition limits every combo to the current chapter.
            ' AddRefTimeAvailConstraint adds its time test only when chkAvailableTime is checked.
            Whr = " Chp_ID=" & Chp_ID.ToString

            AddRefTimeAvailConstraint(Whr)

            ' Whr now ends with an open " and " and is passed unchanged to each GetCmbWhr call.
            Whr &= " and "


            Sql = "Select Distinct Class " & Frm & GetCmbWhr(ddlRefsClass, ActualFldNames(1), Whr)
            LoadCombo(ddlRefsClass, Sql, "Class", 1)

            Sql = "Select Distinct ActiveFlag " & Frm & GetCmbWhr(ddlRefsActive, ActualFldNames(2), Whr)
            LoadCombo(ddlRefsActive, Sql, "ActiveFlag", 1)

            ' Ref_Id is selected together with the name, so Distinct works on the pair. Two refs
            ' with the same name still give two entries.
            Sql = "Select Distinct (Lastname+', '+Firstname) as RefName, Ref_Id " & Frm & GetCmbWhr(ddlRefsRef, ActualFldNames(3), Whr)
            LoadCombo(ddlRefsRef, Sql, "RefName", 1)

            Sql = "Select Distinct City " & Frm & GetCmbWhr(ddlRefsCity, ActualFldNames(4), Whr)
            LoadCombo(ddlRefsCity, Sql, "City", 1)

            ' The function list is built only when ILoaded is 0. Its order must match the
            ' SelectedIndex cases in LoadTableRefs: 1 is No Assignments, 7 is Not Paid, and 12 is
            ' without Email.
            If ILoaded = 0 Then
                cmbFunctionsRefs.Items.Clear()
                cmbFunctionsRefs.Items.Add("Show All")
                cmbFunctionsRefs.Items.Add("Show Refs with No Assignments")
                cmbFunctionsRefs.Items.Add("Show Refs without Rules Int. Meeting")
                cmbFunctionsRefs.Items.Add("Show Refs with # of Assignments")
                cmbFunctionsRefs.Items.Add("Show Refs with Dues not Paid")
                cmbFunctionsRefs.Items.Add("Show Refs with Fees Owed")
                cmbFunctionsRefs.Items.Add("Show Refs with Fees Due")
                cmbFunctionsRefs.Items.Add("Show Refs with Assignments Not Paid")
                cmbFunctionsRefs.Items.Add("Show Refs with Assignments Not Notified")
                cmbFunctionsRefs.Items.Add("Show Refs with Assignments Not Confirmed")
                cmbFunctionsRefs.Items.Add("Show Refs with Assignments Not Reminded")
                cmbFunctionsRefs.Items.Add("Show Refs with MeetingsAttended<6")
                cmbFunctionsRefs.Items.Add("Show Refs without Email")

                ' This raises cmbFunctionsRefs_SelectedIndexChanged, but ILoadedRefs is still 0
                ' here, so no reload happens.
                cmbFunctionsRefs.SelectedIndex = 0
            End If
            ILoadedRefs = 1

        Catch ex As Exception
            MessageBox.Show("LoadSelectors Employees Exception: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Whr is passed ByRef and the text is appended to the caller's string. It starts with " and ",
    ''' so Whr must already hold a condition. A row passes only if TimeAvailable is non-null and
    ''' non-blank and, read as a time, is no later than dtStartTime.
    ''' </summary>
    Public Sub AddRefTimeAvailConstraint(ByRef Whr As String)
        If chkAvailableTime.Checked Then
            Whr &= " and (not " & Dbo.SqlIsNull("TimeAvailable") & ") " &
                            " and Len(RTrim(" & Dbo.SqlNvl("TimeAvailable", "''") & "))>0 " &
                            " and " & Dbo.SqlCDate(Dbo.Sqliif("Len(RTrim(" & Dbo.SqlNvl("TimeAvailable", "''") & "))>0", "TimeAvailable", "'12:00 PM'")) & " <= " & Dbo.SqlCDate("'" & dtStartTime.Text & "'")
        End If
    End Sub

    Private Sub LoadTableRefs()
        Try
            Dim RSel As String = ""
            Dim RSelFrm As String = ""
            Dim NEE As String = ""
            Dim RSelWhr As String = ""
            Dim RSelGrp As String = ""

            ' The combos are refreshed before the query is built. LoadSelectorsRefs leaves
            ' ILoadedRefs at 1, so it is reset to 0 here. The reset to 1 at the end sits outside
            ' the Try, so it happens even after an error.
            LoadSelectorsRefs()
            ILoadedRefs = 0

            Select Case cmbFunctionsRefs.SelectedIndex
                ' Functions 1, 3, 7, 8, 9 and 10 run grouped queries whose GROUP BY list has no
                ' image column. For these the image option is forced off and locked.
                Case 1, 3, 7, 8, 9, 10 : chkShowImage.Checked = False : chkShowImage.Enabled = False
                Case Else : chkShowImage.Enabled = True
            End Select

            R = New clsRef
            ' TimeAvailable is added only for the plain query. The grouped cases reset Sel to RSel
            ' because RSelGrp does not list TimeAvailable.
            RSel = R.GridFlds(chkShowImage.Checked)
            Sel = RSel & ",TimeAvailable "


            Frm = "from RS_Refs R "
            Whr = "Where R.Ref_ID <> 0 "
            Grp = ""
            Ord = "Order by R.Lastname, R.Firstname "


            If cmbFunctionsRefs.SelectedIndex > 0 Then
                ' RSelFrm starts from refs with a left join, so refs with no RS_RefGame rows
                ' remain (case 1 depends on this). NEE starts from assignments and joins games so
                ' that RSelWhr can test the game status.
                RSelFrm = "from RS_Refs R Left Join RS_RefGame A on R.Ref_ID=A.Ref_ID "
                NEE = "from ((RS_RefGame A Left Join RS_Refs R on A.Ref_ID=R.Ref_ID) Left Join RS_Games on A.Game_ID=RS_Games.Game_ID)"

                RSelWhr = "Where A.Ref_ID <> 0 And RS_Games.Status <> 'Canceled' "
                RSelGrp = "Group by R.Ref_ID,R.DID,Firstname,Lastname,StreetAddr,City,State,Zip,HomePhone,WorkPhone,CellPhone," &
                        "StartDate,ActiveFlag,Class,DuesPaid,FeesOwed,FeesDue,MeetingsAttended,RulesIntAttended,Email "
            End If
            If cmbFunctionsRefs.SelectedIndex = 1 Then
                ' Show Refs with No Assignments
                Sel = RSel
                Frm = RSelFrm
                ' With the left join, a null A.Ref_ID means the ref has no assignment row at all.
                Whr = "Where (R.Ref_ID <> 0) and (" & Dbo.SqlIsNull("A.Ref_ID") & ") "
                Grp = RSelGrp
            ElseIf cmbFunctionsRefs.SelectedIndex = 2 Then
                ' Show Refs without Rules Int. Meeting
                Whr = "Where R.Ref_ID <> 0 and (" & Dbo.SqlIsNull("RulesIntAttended") & " or RulesIntAttended<>'Y') "
            ElseIf cmbFunctionsRefs.SelectedIndex = 3 Then
                ' Show Refs with # of Assignments
                Sel = RSel & ",Count(*) as NumGames "
                Frm = RSelFrm
                ' A.Ref_ID <> 0 is false for the null rows from the left join, so refs without
                ' assignments drop out. Count(*) then counts assignment rows. For example, a ref
                ' with 3 RS_RefGame rows shows NumGames 3 and is sorted near the top.
                Whr = "Where (A.Ref_ID <> 0) "
                Grp = RSelGrp
                Ord = "Order by Count(*) Desc,R.Lastname, R.Firstname "
            ElseIf cmbFunctionsRefs.SelectedIndex = 4 Then
                ' Show Refs with Dues not Paid
                Whr = "Where R.Ref_ID <> 0 and (" & Dbo.SqlIsNull("DuesPaid") & " or DuesPaid<>'Y') "
            ElseIf cmbFunctionsRefs.SelectedIndex = 5 Then
                ' Show Refs with Fees Owed
                Whr = "Where R.Ref_ID <> 0 and FeesOwed>0 "
            ElseIf cmbFunctionsRefs.SelectedIndex = 6 Then
                ' Show Refs with Fees Due
                Whr = "Where R.Ref_ID <> 0 and FeesDue>0 "
            ElseIf cmbFunctionsRefs.SelectedIndex = 7 Then
                ' Show Refs with Assignments Not Paid
                If dtFeesDueDate = #1/1/1900# Then
                    ' 1/1/1900 means no due date has been chosen yet, so the date dialog is shown
                    ' before the query is built.
                    dtFeesDueDate = GetFeesDueDate()
                End If
                ' The due date is written into the count column's header. The amount adds HRFee
                ' for rows with Pos = 1 and RefFee for all others.
                Sel = RSel & ",Count(*) as [NotPaidCount:" & Format(dtFeesDueDate, Pref.Display_mmddyy_Date) & "], " & Dbo.SqlCurrency("Sum(" & Dbo.Sqliif("A.Pos=1", "HRFee", "RefFee") & ")", DBPrefs.bPayAsCurrency) & " as NotPaidAmount "
                Frm = NEE
                ' A null GameDate is treated as 1/1/1900, so it counts as before the cutoff.
                ' Comparing with < due date + 1 day includes the whole due day: a 3/15 due date
                ' keeps games before 3/16, including any with a time of day on 3/15.
                Whr = RSelWhr & " and A.Paid <> 'Y' and " & Dbo.Sqliif(Dbo.SqlIsNull("GameDate"), Dbo.SqlDate(#1/1/1900#), "GameDate") & " < " & Dbo.SqlDate(dtFeesDueDate.AddDays(1))
                Grp = RSelGrp

            ElseIf cmbFunctionsRefs.SelectedIndex = 8 Then
                ' Show Refs with Assignments Not Notified
                Sel = RSel & ",Count(*) as [NotNotifiedCount] "
                Frm = NEE
                Whr = RSelWhr & "and A.Notified <> 'Y' "
                Grp = RSelGrp
            ElseIf cmbFunctionsRefs.SelectedIndex = 9 Then
                ' Show Refs with Assignments Not Confirmed
                Sel = RSel & ",Count(*) as [NotConfirmedCount] "
                Frm = NEE
                Whr = RSelWhr & " and A.Confirmed <> 'Y' "
                Grp = RSelGrp

            ElseIf cmbFunctionsRefs.SelectedIndex = 10 Then
                ' Show Refs with Assignments Not Reminded
                Sel = RSel & ",Count(*) as [NotRemindedCount] "
                Frm = NEE
                Whr = RSelWhr & " and A.ReminderSent <> 'Y' "
                Grp = RSelGrp

            ElseIf cmbFunctionsRefs.SelectedIndex = 11 Then
                ' Show Refs with MeetingsAttended<6
                Whr = "Where R.Ref_ID <> 0 and MeetingsAttended<6 "

            ElseIf cmbFunctionsRefs.SelectedIndex = 12 Then
                ' Show Refs without Email
                Whr = "Where R.Ref_ID <> 0 and (" & Dbo.SqlIsNull("Email") & " or len(Rtrim(Email))=0) "

            End If

            ' "ALL" means no filter. Single quotes are doubled for the SQL literal, so O'Brien is
            ' sent as O''Brien.
            If ddlRefsClass.Text <> "ALL" Then
                Whr &= " and Class='" & Replace(ddlRefsClass.Text, "'", "''") & "' "
            End If
            If ddlRefsActive.Text <> "ALL" Then
                Whr &= " and ActiveFlag='" & Replace(ddlRefsActive.Text, "'", "''") & "' "
            End If
            If ddlRefsCity.Text <> "ALL" Then
                Whr &= " and City='" & Replace(ddlRefsCity.Text, "'", "''") & "' "
            End If
            If ddlRefsRef.Text <> "ALL" Then
                Whr &= " and (Lastname+', '+Firstname)='" & Replace(ddlRefsRef.Text, "'", "''") & "' "
            End If
            ' Every branch above sets Whr to start with "Where", so the appended " and "
            ' conditions are always valid.
            AddRefTimeAvailConstraint(Whr)
            Whr &= " and R.Chp_ID=" & Chp_ID.ToString & " "
            ' The grid's RID column is sorted by the underlying R.DID column.
            If strSortKeyRefs = "RID" Then strSortKeyRefs = "R.DID"

            If Not strSortKeyRefs.Length = 0 Then
                Ord = "Order by " & strSortKeyRefs & strSortDirRefs
            End If
            If bAddChapterCode Then Sel &= ",'" & Chapter_Code & "' as Chapter_Code "

            Sql = Sel & Frm & Whr & Grp
            ' The ORDER BY is added only if the sort key appears in the select list. When
            ' strSortKeyRefs is empty, Contains("") is True, so the default Ord is used. A key
            ' absent from Sel produces no ORDER BY.
            If Sel.Contains(strSortKeyRefs) Then Sql &= Ord


            DGRefs.DataBindings.Clear()
            ' A row height of 50 matches the thumbnail height that ReSizeImg produces.
            If chkShowImage.Checked Then DGRefs.RowTemplate.Height = 50 Else DGRefs.RowTemplate = Nothing
            TblRefs = Dbo.GetTab(Sql, "RefL1")
            If chkShowImage.Checked Then
                ' The columns are cleared so that they are regenerated from the new table, which
                ' carries the resized image bytes.
                DGRefs.Columns.Clear()
                For Each dr As DataRow In TblRefs.Rows
                    ReSizeImg(dr)
                Next dr
            End If

            DGRefs.DataSource = TblRefs
            SetGridColors()

            ' The title shows rows displayed / total, where the total is the XRefs item count
            ' minus one. The tab caption shows only that total.
            lblRefsGridTitle.Text = "Refs" & "  (" & TblRefs.Rows.Count.ToString & " / " & (XRefs.oItems.Count - 1).ToString & ")"
            RefsTab.Text = "Refs" & "  (" & (XRefs.oItems.Count - 1).ToString & ")"    'Initial Load - use  all refs

            DGRefs.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGRefs.AutoResizeColumns()
            If DGRefs.RowCount > 0 Then DGRefs.Rows(0).Selected = True

            ' These lines index the grid columns by name, so the query must return Ref_ID and RID.
            DGRefs.Columns("Ref_ID").Visible = bAdminShowActualIDs
            DGRefs.Columns("RID").Visible = DBPrefs.bShowIDs
            ' Mono's grid makes no column for a Byte() field, so there may be no image column.
            If chkShowImage.Checked AndAlso DGRefs.Columns.Contains("Image_Content") Then
                DGRefs.Columns("Image_Content").Visible = chkShowImage.Checked
                DGRefs.Columns("Image_Content").HeaderText = "Image"
            End If
        Catch ex As Exception
            ' The sort key is cleared so that the next load falls back to the default order
            ' instead of repeating a failing ORDER BY.
            strSortKeyRefs = ""
            MessageBox.Show("AllList LoadTableRefs Problem: " & ex.Message)
        End Try

        Me.DGRefs.RowHeadersVisible = True

        ILoadedRefs = 1
    End Sub

    ''' <summary>
    ''' When IGridColor is 0, every tab gets the blue palette. When it is 1, every tab gets the gray
    ''' palette. Any other value lets each tab use the colors its caller passes in.
    ''' </summary>
    Public Sub SetGridColor(ByVal GV As DataGridView, ByVal tab As TabPage, ByVal grpSel As GroupBox, ByVal grpBtn As GroupBox, ByVal CLight As Color, ByVal CDark As Color, ByVal CMed As Color)
        If DBPrefs.IGridColor = 0 Then SetGridColor2(GV, tab, grpSel, grpBtn, Color.LightBlue, Color.Blue, Color.RoyalBlue) _
        Else If DBPrefs.IGridColor = 1 Then SetGridColor2(GV, tab, grpSel, grpBtn, Color.Gainsboro, Color.Black, Color.Silver) _
        Else SetGridColor2(GV, tab, grpSel, grpBtn, CLight, CDark, CMed)
    End Sub

    ''' <summary>
    ''' GV may be Nothing, in which case only the tab and the two group boxes are recolored. Any
    ''' exception is swallowed, so a coloring failure never stops a load.
    ''' </summary>
    Public Sub SetGridColor2(ByVal GV As DataGridView, ByVal tab As TabPage, ByVal grpSel As GroupBox, ByVal grpBtn As GroupBox, ByVal CLight As Color, ByVal CDark As Color, ByVal CMed As Color)
        Try
            tab.BackColor = CLight
            grpSel.BackColor = CLight
            grpBtn.BackColor = CLight
            If GV IsNot Nothing Then
                GV.AlternatingRowsDefaultCellStyle.BackColor = CLight
                GV.BackColor = CLight
                GV.BackgroundColor = CLight
                GV.ColumnHeadersDefaultCellStyle.BackColor = CLight
                GV.RowsDefaultCellStyle.SelectionBackColor = CDark
                GV.RowHeadersDefaultCellStyle.SelectionBackColor = CDark
                GV.RowHeadersDefaultCellStyle.BackColor = CLight
                GV.ForeColor = Color.Black
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each tab gets its own palette. The players tab is colored only when DBPrefs.bShowPlayerList
    ''' is set.
    ''' </summary>
    Public Sub SetGridColors()
        SetGridColor(DGRefs, RefsTab, grpSelRefs, GrpBtnRefs, Color.LightYellow, Color.SaddleBrown, Color.Tan)
        SetGridColor(DGSchClubs, SchClubTab, grpSelSchClub, grpBtnSchClub, Color.LightGreen, Color.Green, Color.MediumSeaGreen)
        SetGridColor(DGLeagues, LeaguesTab, grpSelLeagues, grpbtnLeagues, Color.Gainsboro, Color.Black, Color.Silver)
        SetGridColor(DGTeams, TeamsTab, grpSelTeams, grpBtnTeams, Color.LightPink, Color.Red, Color.Tomato)
        SetGridColor(DGSites, SitesTab, grpSelSites, grpBtnSites, Color.BlanchedAlmond, Color.Brown, Color.Tan)
        SetGridColor(DGGames, GamesTab, grpSelGames, grpBtnGames, Color.LightBlue, Color.Blue, Color.CornflowerBlue)
        SetGridColor(DGAsss, AsssTab, grpSelAsss, grpBtnAsss, Color.Plum, Color.DarkViolet, Color.Violet)
        SetGridColor(DGVideos, VideosTab, grpSelVideos, grpBtnVideos, Color.LightBlue, Color.Blue, Color.CornflowerBlue)
        If DBPrefs.bShowPlayerList Then SetGridColor(DGPlayers, PlayersTab, grpSelPlayers, grpBtnPlayers, Color.LightCyan, Color.DarkCyan, Color.Cyan)
    End Sub

    ''' <summary>
    ''' The image is scaled to a height of 50 while keeping its aspect ratio, and the row's bytes
    ''' are replaced with JPEG data. The variable ht holds the new width. For example, a 200x100
    ''' image gives asp 2 and becomes 100x50.
    ''' </summary>
    Public Sub ReSizeImg(ByRef dr As DataRow)
        If Not IsDBNull(dr.Item("Image_Content")) Then
            Dim arrImage(), NewArrImage() As Byte
            Dim ms As System.IO.MemoryStream
            arrImage = CType(dr.Item("Image_Content"), Byte()) 'This is the image read from the database
            Dim srcMs As New System.IO.MemoryStream(arrImage)
            Dim img As Image = Image.FromStream(srcMs)

            Dim asp = CType(img.Width, Double) / img.Height
            Dim ht = CInt(CType(50, Double) * asp)
            Dim bmp As New Bitmap(img, New Size(ht, CInt(50)))
            ms = New System.IO.MemoryStream()
            bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            dr.Item("Image_Content") = ms.ToArray
            ms.Dispose()
            bmp.Dispose()
            img.Dispose()
            srcMs.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' The dialog is modal, and the function returns the form's dtFeesDueDate field once the dialog
    ''' closes. If the dialog does not change that field, the earlier value comes back.
    ''' </summary>
    Public Function GetFeesDueDate() As DateTime
        Dim dueDateForm As New formRefFeesDueDate
        dueDateForm.ShowDialog()
        dueDateForm.Dispose()

        Return dtFeesDueDate
    End Function
    ''' <summary>
    ''' The table is reloaded only when something has set blnRefsChanged. The flag is then cleared
    ''' whether or not a reload ran.
    ''' </summary>
    Public Sub initRefs()
        If blnRefsChanged Then LoadTableRefs()
        blnRefsChanged = False

    End Sub

    ''' <summary>
    ''' Keeps IDNoRefs in step with the grid's current selection for the display and delete buttons.
    ''' </summary>
    Private Sub DataGridRefs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGRefs.Click
        GetIDNo(DGRefs, IDNoRefs)
    End Sub

    Private Sub DataGridRefs_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGRefs.CurrentCellChanged
        GetIDNo(DGRefs, IDNoRefs)
    End Sub

    ''' <summary>
    ''' Also handles a double-click on the grid. An IDNoRefs of 0 means no ref is selected, so
    ''' nothing opens. InitTables runs in either case.
    ''' </summary>
    Private Sub btnDisplayRefs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDisplayRefs.Click, DGRefs.DoubleClick
        Dim refItem As New clsRef

        GetIDNo(DGRefs, IDNoRefs)
        If Not IDNoRefs = 0 Then
            refItem.ItemID = IDNoRefs
            refItem.Show(refItem.ItemID)
        End If

        InitTables()
    End Sub

    Private Sub btnDeleteRefs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteRefs.Click
        Dim refItem As New clsRef

        GetIDNo(DGRefs, IDNoRefs)

        ' GetItem failing for the current ID is treated as "nothing selected", and the user is
        ' told before any removal is tried.
        If Not XRefs.GetItem(IDNoRefs, refItem) Then
            MessageBox.Show("No Ref is currently selected.", "No Ref selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Removing a ref also marks the games and assignments tabs as stale, because their rows
        ' may refer to it.
        If refItem.IsOkToRemoveFromDB(True) Then
            XRefs.Remove(IDNoRefs)
            blnRefsChanged = True
            blnGamesChanged = True
            blnAsssChanged = True
            InitItemsTables()
        End If
    End Sub

    Private Sub btnAddRefs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddRefs.Click
        Dim refItem As New clsRef

        ' An ItemID of 0 makes clsRef.Show open an empty ref for entry instead of an existing one.
        refItem.ItemID = 0

        refItem.Show(refItem.ItemID)

        InitTables()
    End Sub

    ''' <summary>
    ''' All four filter combos share this handler. The ILoadedRefs guard stops reloads while
    ''' LoadSelectorsRefs or LoadTableRefs is refilling them.
    ''' </summary>
    Private Sub cmbActiveRefs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlRefsClass.SelectedIndexChanged, ddlRefsCity.SelectedIndexChanged, ddlRefsActive.SelectedIndexChanged, ddlRefsRef.SelectedIndexChanged
        If ILoadedRefs = 1 Then LoadTableRefs()
    End Sub

    Private Sub cmbFunctionsRefs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFunctionsRefs.SelectedIndexChanged
        ' Choosing "Assignments Not Paid" asks for the due date every time the option is picked,
        ' before the table reloads.
        If cmbFunctionsRefs.SelectedIndex = 7 Then
            dtFeesDueDate = GetFeesDueDate()

        End If
        If ILoadedRefs = 1 Then LoadTableRefs()
    End Sub

    ''' <summary>
    ''' The selector group sits at the top and the grid fills the space down to the button group,
    ''' which is centered below it. For example, a width of 800 and a 300-wide button group give
    ''' Left = 250.
    ''' </summary>
    Private Sub ScreenSetupRefs()
        TC.Width = Me.ClientSize.Width
        TC.Height = Me.ClientSize.Height

        IWidth = TC.DisplayRectangle.Width
        IHeight = TC.DisplayRectangle.Height

        'Refs
        grpSelRefs.Left = 0
        grpSelRefs.Top = 0
        grpSelRefs.Width = IWidth

        DGRefs.Left = 0
        DGRefs.Top = grpSelRefs.Top + grpSelRefs.Height
        DGRefs.Width = IWidth
        DGRefs.Height = IHeight - (DGRefs.Top + GrpBtnRefs.Height + 0)

        GrpBtnRefs.Left = (IWidth - GrpBtnRefs.Width) \ 2
        GrpBtnRefs.Top = DGRefs.Top + DGRefs.Height + 0


    End Sub

    ''' <summary>
    ''' OSheet is late-bound, so the columns and AutoFit calls are resolved at run time. The count
    ''' is checked after each AutoFit: NEESel = 3 fits columns 1 to 3, and NEESel of 0 or 1 still
    ''' fits the first column.
    ''' </summary>
    Public Sub SetExcelAutoFit(ByVal NEESel As Integer, ByVal OSheet As Object)
        Dim I As Integer = 0
        For Each Col In OSheet.columns
            Col.EntireColumn.AutoFit()

            I += 1
            If I >= NEESel Then Exit For
        Next
    End Sub

End Class
