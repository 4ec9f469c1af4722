Imports EvroVan.GSubs
Imports OleDb
Public Class clsETEleTab
    Dim I As Integer, J As Integer
    Public NAtFlds, NAtFldsO, NAtFldsExt As Integer
    Friend SelMenuF As SelMenuS
    Public cnn As OleDbConnection
    Public NElmt As Integer
    Private tmp As String
    Public Nse As Integer
    Private IseA() As Integer, IseFA() As Boolean
    Public NAtrSrt, IAtrSrt() As Integer, IAtrFldPosinTab() As Integer
    Public NAtrDsp, IAtrDsp() As Integer
    Public dsInfo As New EvroVan.clsDBAccessInfo
    Public DBI As New EvroVan.clsDBAccessInfo
    Private IdxFldTyp As Integer
    Public IdxFldIdx As Integer
    Public IdxFld, Name, Desc As String
    Private UName, TableNameOnly, TableName As String
    Public DefaultUName As String
    Public bNameAsked As Boolean = False
    Public bDateTrunc As Boolean = False
    Public DT As DataTable
    Public DV As DataView
    Public RSSql As String
    Private Adt As OleDbDataAdapter
    Private Dset As DataSet
    Private Col As DataColumn
    Public Source As String
    Public ICurRec, NEESel As Integer
    Public IEESel() As Integer  'Column array of the sequence of the table columns to be loaded into Excel
    Public mAtVals(,) As String
    Public mNAtVals(), NEEDecPlc, NTitFlds As Integer
    Private mAtFldTyp() As Integer
    Public mAtFldTit(), TitFlds() As String
    Private mAtFldTab(), mAtFldTabIdx(), mAtFldTabFld() As String
    Public mDspOnly() As Integer
    Public NTabTits As Integer
    Public TabTits() As String
    Public NAgg As Integer      'Total number of fields to aggregate
    Public IAgg() As Integer    'Array of fields to aggregate
    Public NAggGrp As Integer   'Number of group by levels for aggregation
    Public IAggGrp() As Integer 'Arry of group by levels in heirarchy
    Public IDBTyp As Integer    'Database type (0=Access,1=DB2,2=Oracle)
    Private mFstRec As Object
    Public ISorted As Integer
    Public IPeople As Integer
    Public IHelpOn As Integer
    Public ExcelOn As Boolean
    'Backup Selected variables
    Private NseCan As Integer, IseCan() As Integer
    Private NAtrSrtCan As Integer, IAtrSrtCan() As Integer
    Private strSourceCan As String

    'Temporary variables used to prepare Excel extract data
    Public bTotalsOnly As Boolean = False
    Public bEEJustNum As Boolean = True

    Public IHierOn, IncludeFldName, ISepNodesLeaves, NHicLev, NAvl As Integer
    Private IAvlA() As Integer
    Public IFullTable As Integer   'Flag whether current NAtVals and IAvl correspond to full table
    Public IAtSetup As Integer     'Flag whether AtSetup has been executed
    Public ILVAvail As Integer     'Flag to show that an object-list is available
    Public IModalCancel As Integer      'Flag marking that a modal form has been called and needs cancelling
    Public ICancel As Integer           'Flag that that modal form has been cancelled
    Public IChanged As Integer
    Public bSaveHierInfo As Boolean = False
    Private objSrchVal() As Object

    Public Event Help(ByRef IHelp As Integer)
    Public Event Unload(ByRef ICancel As Integer)
    Public Helpfile As String
    Public bMDAD As Boolean = False
    Public bLimitedVersion As Boolean
    Public MDABuilder As New MDA_Creator.clsMDABuilder
    Public bAskNameOff As Boolean = False

    ''' <summary>
    ''' IAvl(k) is the record number (1-based view position) at available position k. It is the
    ''' default property, so the class can be indexed directly.
    ''' </summary>
    Default Public Property IAvl(ByVal I As Integer) As Integer
        Get
            IAvl = IAvlA(I)
        End Get
        Set(ByVal Value As Integer)
            IAvlA(I) = Value
        End Set
    End Property

    Public ReadOnly Property IAtrSrtP(ByVal I As Integer) As Integer
        Get
            IAtrSrtP = IAtrSrt(I)
        End Get
    End Property

    Public ReadOnly Property IAtrDspP(ByVal I As Integer) As Integer
        Get
            IAtrDspP = IAtrDsp(I)
        End Get
    End Property

    ''' <summary>
    ''' Ise(k) is the record number of the k-th selected record. IseF(record) flags which records
    ''' are selected.
    ''' </summary>
    Public Property Ise(ByVal I As Integer) As Integer
        Get
            Ise = IseA(I)
        End Get
        Set(ByVal Value As Integer)
            IseA(I) = Value
        End Set
    End Property

    Public Property IseF(ByVal I As Integer) As Boolean
        Get
            IseF = IseFA(I)
        End Get
        Set(ByVal Value As Boolean)
            IseFA(I) = Value
        End Set
    End Property

    Public ReadOnly Property NAtVal(ByVal I As Integer) As Integer
        Get
            NAtVal = mNAtVals(I)
        End Get
    End Property

    Public ReadOnly Property AtFldTit(ByVal IFld As Integer) As String
        Get
            AtFldTit = mAtFldTit(IFld)
        End Get
    End Property

    Public ReadOnly Property AtFldTyp(ByVal IFld As Integer) As Integer
        Get
            AtFldTyp = mAtFldTyp(IFld)
        End Get
    End Property

    Public ReadOnly Property AtDesc(ByVal I As Integer, ByVal IFld As Integer, ByVal IncFldName As Integer) As String
        Get
            If IncFldName <> 0 Then
                AtDesc = AtFldTit(IFld) & ": " & mAtVals(I, IFld)
            Else
                AtDesc = mAtVals(I, IFld)
            End If
        End Get
    End Property

    Public ReadOnly Property AtVal(ByVal I As Integer, ByVal IFld As Integer) As String
        Get
            AtVal = mAtVals(I, IFld)
        End Get
    End Property

    Public ReadOnly Property TitFld(ByVal I As Integer) As String
        Get
            TitFld = TitFlds(I)
        End Get
    End Property

    Public ReadOnly Property DspOnly(ByVal I As Integer)
        Get
            DspOnly = mDspOnly(I)
        End Get
    End Property

    Public Sub SetDisplay(ByRef NAtrDspI As Integer, ByRef IAtrDspI() As Integer)
        Dim I As Integer

        NAtrDsp = NAtrDspI
        For I = 1 To NAtrDsp
            IAtrDsp(I) = IAtrDspI(I)
        Next I
    End Sub

    ''' <summary>
    ''' Sets the sort fields and rebuilds the view when the resulting sort string changed. The same
    ''' records stay selected, in their selection order.
    ''' </summary>
    Public Sub SetSort(ByRef NAtrSrtI As Integer, ByRef IAtrSrtI() As Integer)
        Dim I, J, NseP As Integer
        Dim strSource As String
        Dim IGE1() As DataRow

        'Save Ise before resort so as to reload
        ReDim IGE1(Nse)
        If Nse > 0 Then
            For I = 1 To Nse
                IGE1(I) = DV(Ise(I) - 1).Row
            Next I
        End If
        NseP = Nse

        NAtrSrt = NAtrSrtI
        For I = 1 To NAtrSrt
            IAtrSrt(I) = IAtrSrtI(I)
        Next I

        'Add 1 to NAtrSrt if last Fld is not NAtrFlds+1 which is Name. This will
        'allow section for sorting on names when IDs are not sufficient. In other
        'words, it will allow errors created because a child category can have more
        'than one parent and sorting is done only on the category which is the
        'lowest level in the hierarchy.
        If NAtrSrt > 0 Then
            If Not IAtrSrtP(NAtrSrt) = NAtFlds + 1 Then
                NAtrSrt = NAtrSrt + 1
                IAtrSrt(NAtrSrt) = NAtFlds + 1
            End If
        End If

        If NAtrSrt <= 0 Then
            MessageBox.Show("No Sort Order Specified.", "Unexpected Parameters.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ISorted = 0
            Source = ""
            GoTo UndoChanges
        End If
        ' The view sort string lists field titles, with the name level expanded into all title
        ' fields. Example: titles Region and Type, TitFlds Last and First, NAtFlds = 2 and IAtrSrt
        ' = 2, 3 give "Type, Last, First".
        strSource = ""
        For I = 1 To NAtrSrt
            'If sorting on the TitFlds has been selected then loop through
            'all title fields and add them to the strSource
            If IAtrSrt(I) = NAtFlds + 1 Then
                For J = 1 To NTitFlds
                    strSource = strSource & TitFlds(J)
                    If J <> NTitFlds Then
                        strSource = strSource & ", "
                    End If
                Next J
            Else
                strSource = strSource & mAtFldTit(IAtrSrt(I))
            End If

            If I <> NAtrSrt Then strSource = strSource & ", "
        Next I

        'Sort table
        If ISorted = 0 Or strSource <> Source Then
            Source = strSource
            Sort()
            ISorted = 1
        End If
' This is also reached when no order was given. The selection is then rebuilt against the
' unchanged view.
UndoChanges:
        SetZeroSel()
        'reaload Ise for sorted list
        For I = 1 To NseP
            For J = 0 To NElmt - 1
                If Equals(IGE1(I), DV(J).Row) Then
                    AddSel(J + 1, Nse + 1)
                    Exit For
                End If
            Next J
        Next I
    End Sub

    Public Sub GetSortOrd(ByRef NAtrSrtO As Integer, ByRef IAtrSrtO() As Integer)
        Dim I As Integer
        NAtrSrtO = NAtrSrt
        For I = 1 To NAtrSrt
            IAtrSrtO(I) = IAtrSrt(I)
        Next I
    End Sub

    Public Function Display(ByRef IRec As Integer) As String
        Dim I As Integer
        Display = ""
        ' Display fields are joined with spaces. Example: Region and the name give "Europe Smith,
        ' John".
        For I = 1 To NAtrDsp
            'add a check to the IAtrDsp values.
            'because A maximum of NAtFlds may be displayed
            If IAtrDsp(I) > NAtFlds Then
                Display = Display & FullName(IRec)
            Else
                Display = Display & GetAtDesc(IRec, IAtrDsp(I))
            End If
            If I < NAtrDsp Then Display = Display & " "
        Next I
        If NAtrDsp = 0 Then Display = FullName(IRec)
    End Function

    ' Function GetAtVal
    '   Returns the value of attribute field IFld of record IRec as a string.
    '   Fields beyond NAtFlds return the full name of the record.
    Public Function GetAtVal(ByRef IRec As Integer, ByRef IFld As Integer) As String
        If IFld > NAtFlds Then
            GetAtVal = FullName(IRec)
            Exit Function
        End If

        GetAtVal = StrV2(DV(IRec - 1), mAtFldTit(IFld), mAtFldTyp(IFld))

    End Function

    Public Function GetAtDesc(ByRef IRec As Integer, ByRef IFld As Integer) As String
        GetAtDesc = GetAtVal(IRec, IFld)
    End Function

    'Concatenate the TitFlds to giver the name of the record
    Public Function FullName(ByRef I As Integer) As String
        Dim K As Integer, tmp As String
        Dim s As String

        FullName = ""
        s = ""
        ' Out-of-range record numbers give a single space.
        If I < 1 Or I > NElmt Then
            FullName = " "
            Exit Function
        End If

        For K = 1 To NTitFlds
            tmp = StrV2(DV(I - 1), TitFlds(K), 1)
            ' Empty title values are skipped. The "null" text from a database null is not empty
            ' and is included. Example: "Smith", "", "J" gives "Smith, J".
            If Len(tmp) > 0 Then
                If Len(s) > 0 Then
                    s = s & ", " & tmp
                Else
                    s = tmp
                End If
            End If
        Next K
        FullName = Trim(s)
    End Function

    Public Function ID(ByRef I As Integer) As String
        ID = DV(I - 1).Item(IdxFldIdx).ToString
    End Function

    'SrchCL2 - Searches an array for the position of a char. value.
    '          Same as SrchCL, Except that the search is performed
    '          on the Ith Dimension of the array
    '   CLook - Char; Value to be looked for
    '   CRay  - Char Array; Array to be searched
    '   INum  - Int; Maximum position in array to search
    '   I     - Int; Char array dimension to be used for searching
    '  IMode  - Integer; 1= found; 0= not found
    '  IPos   - Integer; If int found then position in array
    '                    If int not found then position where
    '                      int would have to be inserted
    '                      in order to keep the array
    '                      stricktly monotonically increasing

    Private Sub SrchCL2(ByRef CLook As String, ByRef CRay(,) As String, ByRef IFld As Integer, ByRef INum As Integer, ByRef IMode As Integer, ByRef IPos As Integer)
        ' L and H start one outside the searched range 1 to INum, so IPos always falls inside it.
        ' Example: searching {"B","D"} for "C" tries IPos 1, then 2, and ends with IMode 0 and
        ' IPos 2, where "C" would be inserted. INum = 0 returns IPos 1.
        Dim H, L As Integer
        L = 0
        H = INum + 1
        If INum = 0 Then GoTo Srch1Exit
Srch1:
        IPos = Int((H - L) / 2) + L
        If CLook > CRay(IPos, IFld) Then GoTo MovLH
        If CLook < CRay(IPos, IFld) Then GoTo MovHL
        IMode = 1
        Exit Sub
MovLH:  L = IPos
        If H - L <= 1 Then GoTo Srch1Exit Else GoTo Srch1
MovHL:  H = IPos
        If H - L <= 1 Then GoTo Srch1Exit Else GoTo Srch1
Srch1Exit:
        IMode = 0
        IPos = H
    End Sub

    'Read Hierarchy Information from the hierarchy table.
    Public Sub ReadHierF()
        Dim tab As DataTable = Nothing
        Dim I, Valu As Integer

        NAtrSrt = 0
        NAtrDsp = 0

        ' Rows for a table, ordered by Rec_Order, hold: sort field numbers, then 9999, then
        ' display field numbers, then 9999, then IHierOn, IncludeFldName, ISepNodesLeaves and
        ' ILVAvail. WritHierF writes this same layout.
        Dim sql As String = "Select * From t_GARTEVO_EleTabsHierarchy2 Where Table_Rs=" & FixSqlConst(TableName) & _
                " Order by Rec_Order"
        If Not OpenTable(sql, tab) Then
            Exit Sub
        End If


        ' When the user's key has no rows, the key built from DefaultUName and the table name is
        ' tried instead.
        If tab.Rows.Count = 0 Then
            tab.Dispose()
            Dset.Dispose()
            sql = "Select * From t_GARTEVO_EleTabsHierarchy2 Where Table_Rs=" & FixSqlConst(Trim(DefaultUName & " " & TableNameOnly)) & _
                " Order by Rec_Order"
            OpenTable(sql, tab)

            If tab.Rows.Count = 0 Then
                Exit Sub
            End If
        End If


        'Read order of fields to be searched on.
        Valu = 0
        For I = 0 To tab.Rows.Count - 1
            If Valu = 9999 Then Exit For
            Valu = Val(tab.Rows(I)("Valu").ToString)
            ' Sort entries above NAtFlds are dropped, including the name entry NAtFlds + 1 written
            ' by WritHierF. AfterReadHier and SetSort append the name level again.
            If Valu > NAtFlds Then Continue For
            NAtrSrt = NAtrSrt + 1
            IAtrSrt(NAtrSrt) = Valu
        Next I

        'Read order of fields to be displayed.
        Valu = 0
        For I = I To tab.Rows.Count - 1
            If Valu = 9999 Then Exit For
            Valu = Val(tab.Rows(I)("Valu").ToString)
            ' Display entries may include NAtFlds + 1, the full name.
            If Valu > NAtFlds + 1 Then Continue For
            NAtrDsp = NAtrDsp + 1
            IAtrDsp(NAtrDsp) = Valu
        Next I

        ' Each flag is read only while rows remain, so a shorter list leaves the remaining flags
        ' unchanged.
        If I < tab.Rows.Count Then
            IHierOn = Val(tab.Rows(I)("Valu").ToString)
            I = I + 1
        End If

        If I < tab.Rows.Count Then
            IncludeFldName = Val(tab.Rows(I)("Valu").ToString)
            I = I + 1
        End If

        If I < tab.Rows.Count Then
            ISepNodesLeaves = Val(tab.Rows(I)("Valu").ToString)
            I = I + 1
        End If
        If I < tab.Rows.Count Then
            ILVAvail = Val(tab.Rows(I)("Valu").ToString)
        End If


        tab.Dispose()
        Dset.Dispose()


    End Sub

    Public Sub WritHierF()
        Dim tab As New DataTable
        Dim IRec, I, IRetc As Integer

        ' WritHierF does nothing unless bSaveHierInfo is set.
        If Not bSaveHierInfo Then Exit Sub

        Dim cmd As OleDbCommand

        ' If the settings table cannot be read, it is created.
        If Not OpenTable("Select * from t_GARTEVO_EleTabsHierarchy2", tab) Then
            If Not CreateHierTable() Then Exit Sub
        End If

        tab.Dispose()
        Dset.Dispose()

        ' All rows for this table are deleted first, so the inserts below replace them.
        Dim Sql As String = "Delete from t_GARTEVO_EleTabsHierarchy2 where Table_Rs=?"
        cmd = New OleDbCommand(Sql, cnn)
        cmd.CommandText = Sql
        cmd.Parameters.AddWithValue("Table_Rs", TableName)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error deleting t_GARTEVO_EleTabsHierarchy2 Recs.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' AddHierTableRow numbers Rec_Order from 1 through IRec, which gives the order ReadHierF
        ' reads back.
        IRec = 0
        For I = 1 To NAtrSrt
            IRetc = AddHierTableRow(IRec, TableName, IAtrSrt(I).ToString)
        Next I

        IRetc = AddHierTableRow(IRec, TableName, "9999")

        For I = 1 To NAtrDsp
            'If we have 5 attribute fields (including 'Name') then 
            'NEndFld = NAtFlds+1
            IRetc = AddHierTableRow(IRec, TableName, CStr(IAtrDsp(I)))
        Next I

        IRetc = AddHierTableRow(IRec, TableName, "9999")

        IRetc = AddHierTableRow(IRec, TableName, CStr(IHierOn))
        IRetc = AddHierTableRow(IRec, TableName, CStr(IncludeFldName))
        IRetc = AddHierTableRow(IRec, TableName, CStr(ISepNodesLeaves))
        IRetc = AddHierTableRow(IRec, TableName, CStr(ILVAvail))

    End Sub

    ''' <summary>
    ''' Returns the rows affected, or 0 after showing an error.
    ''' </summary>
    Private Function AddHierTableRow(ByRef IRec As Integer, ByVal TblName As String, ByVal v As String) As Integer
        Dim cmd As OleDbCommand
        Dim Sql As String

        IRec = IRec + 1
        Sql = "Insert into t_GARTEVO_EleTabsHierarchy2 (Rec_Order,Table_Rs,Valu) values (?,?,?)"
        cmd = New OleDbCommand(Sql, cnn)
        cmd.CommandText = Sql
        ' OleDb parameters are positional, so they must be added in the order of the ? marks.
        cmd.Parameters.AddWithValue("Rec_Order", IRec)
        cmd.Parameters.AddWithValue("Table_Rs", TableName)
        cmd.Parameters.AddWithValue("Valu", v)

        Try
            AddHierTableRow = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error adding t_GARTEVO_EleTabsHierarchy2 rec.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End Try
    End Function

    'MyFindFirst - This function looks for the first record that matches the
    '              selected values. Each value is matched with the corresponding
    '              array element and the array is searched. It does not made it
    '              a dataset.
    'Assumes that Dataview has been made Sorted on the selected attributes in
    'order of selection
    'NSrc       -input- =number of attributes selected on which to search
    '             i.e. the Dataview is sorted according to NSrc attributes which
    '             take the same order as the first NSrc attributes in Iavl
    'IParents_Inx() -input- Array of values to be searched. Only the first NSrc are used
    'ICurRw     -input- where to start search if nothing can be found
    'MyFindFirst-output- returned record position in IAvl array
    Public Function MyFindFirst(ByRef NSrc As Integer, ByVal IParents_Inx() As Integer, ByRef ICurRw As Integer) As Integer
        Dim I, IPos As Integer

        For I = 1 To NAtrSrt
            If I <= NSrc Then
                objSrchVal(I - 1) = ObjVal(AtVal(IParents_Inx(I), IAtrSrtP(I)), AtFldTyp(IAtrSrtP(I)))
            Else
                objSrchVal(I - 1) = Nothing
            End If
        Next I

        MyFindFirst = DV.Find(objSrchVal) + 1

        If MyFindFirst = 0 Then
            MyFindFirst = ICurRw + 1
        End If

    End Function

    'PRESENT retains the act of displaying the selection form
    Public Sub Present(ByRef Mode As Integer)
        SelMenuF = New SelMenuS
        SelMenuF.SelAts = Nothing

        If ISorted = 0 Then ReSort()

        SelMenuF.Selat = Me
        ' Mode 0 shows the form modeless; any other value shows it modal.
        If Mode = 0 Then
            SelMenuF.Show()
        Else
            SelMenuF.ShowDialog()
            SelMenuF.Dispose()
        End If

    End Sub

    'SetCancel - Backups up current attribute selection prior to the user entering
    'the SelMenu so that the selection can be cancelled.
    Public Sub SetCancel()
        Dim I As Integer

        strSourceCan = Source
        NAtrSrtCan = NAtrSrt
        ReDim IAtrSrtCan(NAtrSrt)
        For I = 1 To NAtrSrt
            IAtrSrtCan(I) = IAtrSrt(I)
        Next I
        NseCan = Nse
        ReDim IseCan(NseCan)
        For I = 1 To Nse
            IseCan(I) = Ise(I)
        Next I
    End Sub

    Public Sub Cancel()
        Dim I, II As Integer

        ' Re-sorts only when the sort string changed. The saved record numbers are valid again
        ' once the saved order is back.
        If Source <> strSourceCan Then
            Source = strSourceCan
            NAtrSrt = NAtrSrtCan
            For I = 1 To NAtrSrtCan
                IAtrSrt(I) = IAtrSrtCan(I)
            Next I
            Sort()
            ISorted = 1
        End If

        Nse = NseCan
        ReDim IseFA(NElmt)
        For I = 1 To NseCan
            Ise(I) = IseCan(I)
            IseF(IseCan(I)) = True
        Next I
    End Sub

    'Create PartHier if a hierarchy is required.
    Public Sub CreatePartHier()
        ' Hierarchy levels are the sort levels without a trailing name level. Example: Region,
        ' Type and the name give NHicLev 2.
        NHicLev = NAtrSrt

        'If selected attributes are only Name or are
        'greater than the number of attributes existing
        'then return
        If NHicLev >= 1 And IAtrSrtP(NHicLev) = NAtFlds + 1 Then NHicLev = NHicLev - 1

        If NHicLev <= 0 Then
            IHierOn = 0
            Exit Sub
        End If

        IHierOn = 1
        If bSaveHierInfo Then WritHierF()

    End Sub

    ''' <summary>
    ''' Moves IFstRec to the first available position at or after it whose first ILevInx - 1 sort
    ''' values equal the parents' values, and returns True. When there is none it returns False and
    ''' leaves IFstRec unchanged. With ILevInx = 1 the first position always matches.
    ''' </summary>
    Public Function GetFirstParentalMatchRec(ByRef IFstRec As Integer, ByVal ILevInx As Integer, _
                    ByVal IParents_Inx() As Integer) As Boolean
        Dim I, J, IEq As Integer

        For J = IFstRec To NAvl
            IEq = 1
            For I = 1 To ILevInx - 1
                If GetAtVal(IAvl(J), IAtrSrtP(I)) = AtVal(IParents_Inx(I), IAtrSrtP(I)) Then
                Else
                    IEq = 0
                    Exit For
                End If
            Next I
            If IEq <> 0 Then
                IFstRec = J
                GetFirstParentalMatchRec = True
                Exit For
            End If
            If J > NAvl Then
                GetFirstParentalMatchRec = False
                Exit For
            End If
        Next J
    End Function

    'Used to flag all the first level childred
    'of the top sort attribute in a hierarchy.
    Private Sub FlagChildren(ByRef I As Integer, ByVal ILevInx As Integer, ByVal IAtrFld As Integer, ByVal IParents_Inx() As Integer, _
                ByRef IChld() As Integer)
        Dim J, K As Integer

        ReDim IChld(NAtVal(IAtrFld))
        For J = 1 To NAtVal(IAtrFld)
            'Flag child J while the current record has its value.
            'If we reach the end of the table or the parents no longer
            'match then exit Sub.
            While GetAtVal(IAvl(I), IAtrFld) = AtVal(J, IAtrFld)
                IChld(J) = 1
                I = I + 1
                If I > NAvl Then
                    Exit Sub
                End If
                For K = 1 To ILevInx - 1
                    If GetAtVal(IAvl(I), IAtrSrtP(K)) <> AtVal(IParents_Inx(K), IAtrSrtP(K)) Then
                        Exit Sub
                    End If
                Next K
            End While
        Next J
    End Sub

    'The next routine is recursive. It is used to construct a hierarchy
    'which when completed is expanded to be user friendly

    'PartHier(I, Lev, Att1(Lev), C1(), Par1,Ch1b, IChild)
    ' I      -inout- In - current record for which to create hierarchy
    '                Out- Current record being processed (NOT FULLY TESTED FOR THIS)
    'Lev     -input- Hierarchy level
    'IParents_Inx   -input- Array of element values at higher level
    'Par1    -input- Array of higher lev parents
    'Ch1b    -temp - Array a level b chilldren which may turn out to be childless
    'IChild  -temp - Array with flags switched on for the Lev+1 chilldren which
    '                have children

    Public Sub PartHier(ByRef ParentNode As System.Windows.Forms.TreeNode, ByRef IParents_Inx() As Integer, ByRef ILevInx As Integer, ByRef IFullExpand As Integer, ByVal IFstRec As Integer)
        Dim CurNode As System.Windows.Forms.TreeNode
        Dim clsN As EvroVan.clsPNode
        Dim IAtrFld, I, J, X As Integer
        Dim IEq As Integer
        Dim IChld(0 To 0) As Integer
        Dim strDesc As String

        'When the node selected at parent level has no children this leads
        'to a situation where the algorith could give erroneous answers
        'Therefore the node is first checked to see if there are first
        'level children below in the available list. If none then exit the
        'sub
        If Not GetFirstParentalMatchRec(IFstRec, ILevInx, IParents_Inx) Then Exit Sub

        'I = Index of the first record which obeys the same higher level parentage
        'of the record passed to it. This index is returned to the calling procedure
        J = IFstRec

        If ILevInx = NHicLev + 1 And ISepNodesLeaves = 0 Then

            IAtrFld = IAtrSrtP(ILevInx - 1)
            'By looking ahead we can find out if
            'a grandchild for I for which IEq=true exists
            'If not, then do not generate a child Node
            IEq = 0
            'GET PARENT OF CURRENT RECORD AND DIVERT
            'TRUE IF ANY CHILD ATTRIBUTES MATCH
            X = IParents_Inx(NHicLev)

            ' Records before the first match are skipped. After a match the loop stops at the
            ' first record whose parents differ, since in the sorted list one parent's records are
            ' contiguous.
            While J <= NAvl
                If GetAtVal(IAvl(J), IAtrFld) = AtVal(X, IAtrFld) Then
                    IEq = 1
                    CurNode = SelMenuF.CreateTNode(ParentNode, ILevInx, 1, IAvl(J), Display(IAvl(J)), X)
                    J = J + 1
                Else
                    J = J + 1
                End If
                If J > NAvl Then
                    Exit While
                ElseIf IEq Then
                    'CHECKS THAT PARENTS REMAIN CONSTANT DOWN ORDER
                    For I = 1 To ILevInx - 1
                        If Not GetAtVal(IAvl(J), IAtrSrtP(I)) = AtVal(IParents_Inx(I), IAtrSrtP(I)) Then Exit While
                    Next I
                End If
            End While
        ElseIf ILevInx <= NHicLev Then
            'IAtrFld is the first attribute of the Hierarchy; note that IAt
            'is only used at level 1 to identify the highest level parent field
            IAtrFld = IAtrSrtP(ILevInx)

            ' The progress bar is used only at the top level.
            If ILevInx = 1 Then SelMenuF.ProgressBarSetup(NAtVal(IAtrFld))

            'This procedure will flag in the array IChld() the records (within the
            'available list: IAvl()) which have the same higher level parents as
            'passed in the source parents. The sub is passed the array: IParents_Inx()
            'which corresponds to the source record ID's, and J, the index of
            'the first record in the available list which matches the source records
            'IParents_Inx()
            FlagChildren(J, ILevInx, IAtrFld, IParents_Inx, IChld)
            'J is where the IAvlPs is currently passing through the table
            For X = 1 To NAtVal(IAtrFld)
                If IChld(X) > 0 Then
                    IParents_Inx(ILevInx) = X
                    CurNode = SelMenuF.CreateTNode(ParentNode, ILevInx, 0, X, AtDesc(X, IAtrFld, IncludeFldName), X)
                    ' With full expansion the subtree is built now. Otherwise a placeholder child
                    ' is added so the node shows an expand marker. No placeholder is added at the
                    ' last hierarchy level when leaves are kept separate, because such a node has
                    ' no tree children.
                    If IFullExpand <> 0 Then
                        PartHier(CurNode, IParents_Inx, ILevInx + 1, IFullExpand, IFstRec)
                    ElseIf ILevInx < NHicLev Or ISepNodesLeaves = 0 Then
                        SelMenuF.CreateTNode(CurNode, ILevInx + 1, 1, 0, "FalseChild 1", X)
                    End If
                End If
                If ILevInx = 1 Then SelMenuF.ProgressBar1.Value = X
            Next X
            If ILevInx = 1 Then SelMenuF.ProgressBar1.Visible = False
        End If
        clsN = SelMenuF.PNodes(ParentNode.Tag)
        clsN.IExpanded = True

    End Sub

    'Quote a Sql Constant, doubling any single quotes in it
    Public Function FixSqlConst(ByVal strConst As String) As String
        Dim strS, Char1, strSR As String
        Dim I As Integer

        strSR = ""
        ' Example: O'Neil becomes 'O''Neil'.
        FixSqlConst = "'" & strConst & "'"
        'If there is no single quotation in the string then return
        'the string quoted
        If InStr(strConst, "'") = 0 Then Exit Function

        'Otherwise, double all single quotes
        strS = strConst
        For I = 1 To Len(strS)
            Char1 = Mid(strS, I, 1)
            If Char1 = "'" Then
                strSR = strSR & "'"
            End If
            strSR = strSR & Char1
        Next I
        FixSqlConst = "'" & strSR & "'"
    End Function

    ''' <summary>
    ''' Returns an SQL literal by type. "Null" passes unquoted, text (0) and dates (2) are quoted,
    ''' and other types pass unchanged.
    ''' </summary>
    Public Function FixSQLConst2(ByRef strConst As String, ByRef IDatatyp As Integer) As String
        FixSQLConst2 = strConst

        If strConst = "Null" Then
            FixSQLConst2 = FixSQLConst2
        ElseIf IDatatyp = 0 Then
            FixSQLConst2 = FixSqlConst(strConst)
        ElseIf IDatatyp = 2 Then
            ' Truncated dates come from StrV2 as yyyy/MM/dd and are read here by position (year
            ' 0-3, month 5-6, day 8-9), then written out in the current culture's format.
            If bDateTrunc Then
                Try
                    Dim myDate As New DateTime(Convert.ToInt32(strConst.Substring(0, 4)), Convert.ToInt32(strConst.Substring(5, 2)), Convert.ToInt32(strConst.Substring(8, 2)))
                    FixSQLConst2 = FixSqlConst(myDate.ToString)
                Catch ex As Exception
                    ' If parsing fails, the current date and time is used.
                    FixSQLConst2 = FixSqlConst(Now.ToString)
                End Try
            Else
                FixSQLConst2 = FixSqlConst(strConst)
            End If
        End If
    End Function

    'The IAvl array could lose its sort order. This could cause problems with the
    'order of display in the listbox and the IAvlSt array (used to determine which
    'item has been selected in the listbox) This sub ensures that the IAvl
    'array remains in Increasing IAvl order.
    Public Sub SortIAvl()
        Dim I As Integer
        ' A single out-of-order pair triggers a full reorder of all NAvl entries, after telling
        ' the user.
        For I = 1 To NAvl - 1
            If IAvl(I) > IAvl(I + 1) Then
                MsgBox("Current Available Selection List will be put is Sort Order.", MsgBoxStyle.Information, _
                       "ReOrdering Available List")
                SortBW(IAvlA, IAvlA, NAvl, 1)
                Exit Sub
            End If
        Next I
    End Sub

    Public Function CreateHierTable() As Boolean
        Dim tab As New DataTable
        Dim cmd As OleDbCommand
        Dim Sql As String

        Sql = ""
        ' Column types differ by database type. For IDBTyp 3 no table is created. Any unlisted
        ' type leaves Sql empty, so the command fails and False is returned.
        Select Case IDBTyp
            Case 2
                Sql = "Create Table t_GARTEVO_EleTabsHierarchy2 (Rec_Order Numeric,Table_Rs Varchar2(50),Valu Varchar2(25))"
            Case 0, 1
                Sql = "Create Table t_GARTEVO_EleTabsHierarchy2 (Rec_Order integer,Table_Rs Text(50),Valu Text(25))"
            Case 3
                Return False
        End Select

        Try
            cmd = New OleDbCommand(Sql, cnn)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error creating table t_GARTEVO_EleTabsHierarchy2.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    'Setup all the tables. This involves:
    '    1. :Number of attribute field titles
    '    2. :Attribute titles
    '    3. :Attribute table names
    '    4. :Attrubute table index fields
    Public Sub TabSetup(ByRef cnnI As OleDbConnection, _
                       ByRef DTI As DataTable, ByVal UNamei As String, _
                       ByRef RSDesc As String, _
                       ByRef strTabIdx As String, _
                       ByRef NTitFldsI As Integer, _
                       ByRef strTitFldsI() As String, _
                       ByRef NAt As Integer, _
                       ByRef strAtFldTit() As String, _
                       ByRef IDspOnly() As Integer, _
                       ByRef IAtrFldPosinTabI() As Integer)
        Dim S1, s, Char1 As String
        Dim I, IFLD As Integer
        Dim NEElmt, bTitle, bIdentifier As Integer

        Try


            S1 = ""
            cnn = cnnI
            DT = DTI
            ' Makes string comparisons in the view's sorting and Find case-sensitive.
            DT.CaseSensitive = True
            UName = UNamei
            TableNameOnly = RSDesc
            ' TableName keys the settings rows. Example: UName "u1" and RSDesc "Orders" give "u1
            ' Orders"; an empty UName gives "Orders".
            TableName = Trim(UName & " " & RSDesc)
            Desc = RSDesc
            IdxFld = strTabIdx
            NTitFlds = NTitFldsI
            ReDim TitFlds(NTitFlds)
            For IFLD = 1 To NTitFlds
                TitFlds(IFLD) = strTitFldsI(IFLD)
            Next IFLD
            NAtFlds = NAt

            ' Arrays are 1-based; slot NAtFlds + 1 holds the title of the name level.
            ReDim mAtFldTit(NAtFlds + 1)
            ReDim mAtFldTyp(NAtFlds + 1)
            ReDim Preserve mAtFldTab(NAtFlds + 1)
            ReDim Preserve mAtFldTabIdx(NAtFlds + 1)
            ReDim Preserve mAtFldTabFld(NAtFlds + 1)
            ReDim mNAtVals(NAtFlds)

            ' Sort resizes this to NAtrSrt entries.
            ReDim objSrchVal(NAtFlds - 1)

            ReDim mDspOnly(NAtFlds)
            ReDim IAtrFldPosinTab(NAtFlds)

            For I = 1 To NAtFlds
                mAtFldTit(I) = strAtFldTit(I)
                mDspOnly(I) = IDspOnly(I)
                IAtrFldPosinTab(I) = IAtrFldPosinTabI(I)

                If EvroVan.GSubs.RemoveBraket(mAtFldTit(I)) = "Name" Then
                    mFstRec = 1
                End If
                If EvroVan.GSubs.RemoveBraket(mAtFldTit(I)) = "Title" Then
                    bTitle = 1
                End If
                If EvroVan.GSubs.RemoveBraket(mAtFldTit(I)) = "IDentifier" Then
                    bIdentifier = 1
                End If
            Next I

            ' The name level takes the first of "Name", "Title" and "IDentifier" that is not
            ' already a field title, or "ID Name" when all three are taken.
            If mFstRec = 0 Then
                mAtFldTit(NAtFlds + 1) = "Name"
            ElseIf bTitle = 0 Then
                mAtFldTit(NAtFlds + 1) = "Title"
            ElseIf bIdentifier = 0 Then
                mAtFldTit(NAtFlds + 1) = "IDentifier"
            Else
                mAtFldTit(NAtFlds + 1) = "ID Name"
            End If

            ' Placed in a try catch clause so the adding of / is not a problem for Selections
            Try
                DV = New DataView(DT, Nothing, AddBraket(mAtFldTit(1)), DataViewRowState.CurrentRows)
            Catch ex As Exception

                For I = 1 To NAtFlds
                    J = mAtFldTit(I).LastIndexOf(".")
                    If J > 0 Then
                        mAtFldTit(I) = mAtFldTit(I).Remove(0, J + 1)
                    End If
                Next

                For I = 1 To NTitFlds
                    J = (TitFlds(I).LastIndexOf("."))
                    If J > 0 Then
                        TitFlds(I) = TitFlds(I).Remove(0, J + 1)
                    End If
                Next

                DV = New DataView(DT, Nothing, AddBraket(mAtFldTit(1)), DataViewRowState.CurrentRows)
            End Try

            ' The first pass counts distinct values per field, so mAtVals can be sized by the
            ' largest count. Display-only fields are skipped and keep a count of 0. Example:
            ' values A, A, B, C count as 3.
            I = 0
            NEElmt = 0
            For I = 1 To NAtFlds
                If mDspOnly(I) = 0 Then
                    DV.Sort = AddBraket(AtFldTit(I))
                    IFLD = 0
                    If DV.Count > 0 Then
                        ' Field types are set only for sortable fields of a non-empty table.
                        ' Others stay 0 and are formatted as text.
                        mAtFldTyp(I) = ISetFldTyp(DT.Columns(RemoveBraket(mAtFldTit(I))).DataType.Name)
                        IFLD = 1     'Increment counter
                        tmp = StrV2(DV(0), mAtFldTit(I), mAtFldTyp(I))
                        For J = 1 To DV.Count
                            If tmp <> StrV2(DV(J - 1), mAtFldTit(I), mAtFldTyp(I)) Then
                                IFLD = IFLD + 1
                                tmp = StrV2(DV(J - 1), mAtFldTit(I), mAtFldTyp(I))
                            End If
                        Next J
                        mNAtVals(I) = IFLD
                        If IFLD > NEElmt Then
                            NEElmt = IFLD
                        End If
                    End If
                End If
            Next I

            'Populate mAtVals and mNAtVals
            ReDim mAtVals(NEElmt, NAtFlds)
            For I = 1 To NAtFlds
                If mDspOnly(I) = 0 Then
                    DV.Sort = AddBraket(mAtFldTit(I))
                    IFLD = 0
                    If DV.Count > 0 Then
                        IFLD = 1
                        mAtVals(IFLD, I) = StrV2(DV(0), mAtFldTit(I), mAtFldTyp(I))
                        For J = 2 To DV.Count
                            If mAtVals(IFLD, I) <> StrV2(DV(J - 1), mAtFldTit(I), mAtFldTyp(I)) Then
                                IFLD = IFLD + 1
                                mAtVals(IFLD, I) = StrV2(DV(J - 1), mAtFldTit(I), mAtFldTyp(I))
                            End If
                        Next J
                        mNAtVals(I) = IFLD
                    End If
                End If
            Next I

            'Create Sort order. This is usually done in the ElementTable Classes but this
            'is not an element table class and therefore the sort order has to be
            'set here
            ReDim IAtrSrt(NAtFlds + 1 + 1)
            ReDim IAtrDsp(NAtFlds + 1 + 1)

            S1 = ""

            For I = Len(s) To 1 Step -1
                Char1 = Mid(s, I, 1)
                If Char1 = "\" Then
                    S1 = Mid(s, 1, I)
                    Exit For
                End If
            Next I

            ' Without saved settings, AfterReadHier falls back to sorting and displaying by name.
            If bSaveHierInfo Then ReadHierF()

            AfterReadHier()

        Catch ex As Exception
            MessageBox.Show("Problem in Element Table Setup (TabSetup).", "Table Setup problem", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Completes setup: appends the name level to the sort, sets a default display, sorts, finds
    ''' the index column and clears the selection.
    ''' </summary>
    Public Sub AfterReadHier()
        Dim IAdd As Integer

        'Add name to sort list if it is not selected. Name = NAtFlds + 1
        IAdd = 1
        For I = 1 To NAtrSrt
            If IAtrSrt(I) = NAtFlds + 1 Then IAdd = 0
        Next I
        If IAdd = 1 Then
            NAtrSrt = NAtrSrt + 1
            IAtrSrt(NAtrSrt) = NAtFlds + 1
        End If

        'If no display order has been read in then add name
        If NAtrDsp = 0 Then
            NAtrDsp = 1
            IAtrDsp(1) = NAtFlds + 1
        End If

        SetSort(NAtrSrt, IAtrSrt)
        SetDisplay(NAtrDsp, IAtrDsp)


        'Determine field position of IDX field in DT.Column array
        For I = 0 To DT.Columns.Count - 1
            If DT.Columns(I).ColumnName.ToLower = IdxFld.ToLower Then
                IdxFldIdx = I
                Exit For
            End If
        Next I
        IdxFldTyp = ISetFldTyp(DT.Columns(IdxFldIdx).DataType.Name)
        SetZeroSel()

    End Sub

    'Sort - This procedure sorts the dataview.
    Public Sub Sort()
        Dim I As Integer

        ' With an empty Source the current view is kept.
        If Len(Source) > 0 Then
            DV = New DataView(DT, Nothing, Source, DataViewRowState.CurrentRows)
            ReDim objSrchVal(NAtrSrt - 1)
        End If

        NElmt = DV.Count
        NAvl = NElmt
        ' Resets the available list to every record in view order, 1 to NElmt.
        ReDim IAvlA(NElmt)
        For I = 1 To NAvl
            IAvl(I) = I
        Next I
        IFullTable = 1
    End Sub

    ''' <summary>
    ''' Fills the list view with the children of ParentNode: value items above the leaf level and
    ''' record items at NHicLev + 1.
    ''' </summary>
    Public Sub LoadlvAvlwTv(ByRef ParentNode As System.Windows.Forms.TreeNode)
        Dim ILvPre, IFldI, J, I, NLv As Integer
        Dim Mtxt As String
        Dim IChld() As Integer
        Dim IPar(NHicLev + 1) As Integer
        Dim IEq As Integer
        Dim IAt As Integer
        Dim IChngd As Boolean
        Dim IMode As Integer
        Dim strNodeTxt As String
        Dim IStp(0 To 0) As Integer     'Default zero value to avoid broadcast errors

        Cursor.Current = Cursors.WaitCursor
        SelMenuF.lvAvlwTv.Visible = True
        SelMenuF.Expand(ParentNode, 0)
        SelMenuF.lvAvlwTv.Items.Clear()
        SelMenuF.lvAvlwTv.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        For I = SelMenuF.LVPnodes.Count To 1 Step -1
            SelMenuF.LVPnodes.Remove(I)
        Next I
        SelMenuF.LVwTVNode_Key = NElmt + 1
        'Get parents
        SelMenuF.GetParents(ParentNode, IPar, NLv)
        ' Builds a path label, such as "\Europe\Retail\" for two parents.
        Mtxt = "\"
        For I = 1 To NLv
            Mtxt = Mtxt & AtDesc(IPar(I), IAtrSrt(I), 0) & "\"
        Next I
        SelMenuF.Label4.Text = Mtxt
        NLv = NLv + 1
        J = 1
        If Not GetFirstParentalMatchRec(J, NLv, IPar) Then Exit Sub

        I = J
        If ILvPre <> NLv Then
            SelMenuF.MakeLVHeading(NLv, SelMenuF.lvAvlwTv)
        End If
        ILvPre = NLv
        I = J
        If NLv = NHicLev + 1 Then

            'ILev is the attribute at the previous level
            IFldI = IAtrSrtP(NLv - 1)
            IEq = 0
            'GET PARENT OF CURRENT RECORD AND DIVERT
            'TRUE IF ANY CHILD ATTRIBUTES MATCH
            IAt = IPar(NHicLev)
            While I <= NAvl
                If GetAtVal(IAvl(I), IFldI) = AtVal(IAt, IFldI) Then
                    IEq = 1
                    SelMenuF.CreateLVwTVNode(NLv, 1, IAvl(I), ParentNode.Tag, ParentNode, True)
                    I = I + 1
                Else
                    I = I + 1
                End If
                If I > NAvl Then
                    Exit While
                ElseIf IEq Then
                    'CHECKS THAT PARENTS REMAIN CONSTANT DOWN ORDER
                    For J = 1 To NLv - 1
                        If Not GetAtVal(IAvl(I), IAtrSrtP(J)) = AtVal(IPar(J), IAtrSrtP(J)) Then Exit While
                    Next J
                End If
            End While

            SelMenuF.Label5.Text = Str(SelMenuF.lvAvlwTv.Items.Count) & " " & SingPlrl(SelMenuF.Selat.Desc, SelMenuF.lvAvlwTv.Items.Count) & " Available"
        ElseIf NLv <= NHicLev Then
            'IAtrSrt(IPar-1), assign attribute field to be searched to IFldI
            '                 on the basis of the hierarchy level. If first level, IFldI
            '                 if first attr selected else ith attr selected.
            'NChld(I)      , assign value of attribute item
            IFldI = IAtrSrtP(NLv)
            ReDim IStp(NAtVal(IFldI))

            SelMenuF.ProgressBarSetup(NAtVal(IFldI))

            'I variable may be used as an index to the Iavl() array
            FlagChildren(I, NLv, IFldI, IPar, IStp)
            'J variable may be used to compare IStp() with NAtVal()
            'so as to map out in Iavl all children of the parent
            For J = 1 To NAtVal(IFldI)
                If IStp(J) > 0 Then
                    IPar(NLv) = J
                    SelMenuF.CreateLVwTVNode(NLv, 0, J, ParentNode.Tag, ParentNode, False)
                End If
                SelMenuF.ProgressBar1.Value = J
            Next J
            SelMenuF.ProgressBar1.Visible = False
            SelMenuF.Label5.Text = Str(SelMenuF.lvAvlwTv.Items.Count) & " " & SingPlrl(AtFldTit(IAtrSrt(NLv)), SelMenuF.lvAvlwTv.Items.Count) & " Available"

        End If

        'Set the small and large images list
        SelMenuF.lvAvlwTv.SmallImageList = SelMenuF.ImageList1
        SelMenuF.lvAvlwTv.LargeImageList = New ImageList

        'Autosize columns to fit the contents
        SelMenuF.lvAvlwTv.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        Cursor.Current = Cursors.Default

    End Sub

    'StrV2c - Returns field value from a DataRowView
    '         as a string
    'rw       -input- DataRowView
    '                 Row from which StrV is returned
    'fld      -input- string
    '                 Field whose value is required
    'IFldTyp  -input- integer
    '                 Field type corresponding to the
    'StrV     -output-string
    '                 String value returned
    Public Function StrV2c(ByRef rw As DataRowView, ByVal fld As String, ByVal IFldTyp As Integer) As String
        If IsDBNull(rw(fld)) Then
            StrV2c = "null"
        Else
            StrV2c = rw(fld).ToString
        End If
        Exit Function
    End Function

    'StrV2 - Returns the value of a field of a DataRowView as a string
    Public Function StrV2(ByRef rw As DataRowView, ByVal fld As String, ByVal IFldTyp As Integer) As String

        ' DBNull yields the text "null", so a stored value "null" cannot be told apart from it.
        If IsDBNull(rw(fld)) Then
            StrV2 = "null"
        Else
            Select Case IFldTyp
                Case 0  'T_CHAR
                    StrV2 = rw(fld).ToString
                Case 1  'T_DOUBLE
                    StrV2 = rw(fld).ToString
                Case 2  'T_DATE
                    If bDateTrunc Then
                        StrV2 = Format(rw(fld), "yyyy/MM/dd")  'True date with no time
                    Else
                        StrV2 = rw(fld).ToString                 'Date and time
                    End If
                Case 3  'T_INT
                    ' FormatNumber follows regional settings and may add group separators.
                    StrV2 = FormatNumber(rw(fld), 0)
                Case Else
                    StrV2 = rw(fld).ToString
            End Select
        End If
    End Function

    'RaiseHelp -
    Public Sub RaiseHelp(ByRef IHelp As Integer)
        RaiseEvent Help(IHelp)

    End Sub

    ' Unload_Renamed -

    Public Sub Unload_Renamed(ByRef ICancelP As Integer)
        ' ICancel is stored before raising so handlers can read it. The ByRef argument lets a
        ' handler change it.
        ICancel = ICancelP
        RaiseEvent Unload(ICancelP)
    End Sub

    ' SetMenu - sets the userinterface form

    Friend Sub SetMenu(ByRef S As SelMenuS)
        SelMenuF = S
    End Sub

    'ObjVal - Converts a string value returned by the IAvls procedure to a corresponding
    'object value according to its datatype
    'V       -input- VC_STRING; string value to convert
    'IFldTyp -input- Integer; field datatype
    'ObjVal  -output-Object; Value of V in the correct object format

    Private Function ObjVal(ByRef V As String, ByRef IFldTyp As Integer) As Object
        ' Converts display text back to a typed key for DataView.Find. Type 1 and unknown types
        ' become Double. Conversion errors are not caught here.
        Select Case IFldTyp
            Case 0  'T_CHAR
                ObjVal = V
            Case 2  'T_DATE
                ObjVal = Convert.ToDateTime(V)
            Case 3  'T_INT
                ObjVal = Integer.Parse(V, Globalization.NumberStyles.Integer Or Globalization.NumberStyles.AllowThousands Or Globalization.NumberStyles.AllowParentheses)
            Case Else
                ObjVal = Convert.ToDouble(V)
        End Select
    End Function

    'SQLSrchx -   returns string V for use in an
    '           SQL search statement.
    'fld      -input- C string
    '                 Field to be used
    'V        -input- C string
    '                 Field value
    'IFldTyp  -input- Integer
    '                 Field datatype
    'SQLSrchx -output-String
    '                 Conversion string
    Private Function SQLSrchx(ByRef fld As String, ByRef V As String, ByRef IFldTyp As Integer) As String
        SQLSrchx = V.ToString
    End Function
    Public Sub ReSort()
        SetSort(NAtrSrt, IAtrSrt)
    End Sub

    Public Sub GetAtSetup(ByRef strTabl As String, _
                             ByRef strTablDesc As String, _
                             ByRef strTabIdx As String, _
                             ByRef NTitFldsI As Integer, _
                             ByRef strTitFldsI() As String, _
                             ByRef NAt As Integer, _
                             ByRef NAtExt As Integer, _
                             ByRef strAtFldTit() As String, _
                             ByRef strAtFldTab() As String, _
                             ByRef strAtFldTabIdx() As String, _
                             ByRef strAtFldTabFld() As String)
        Dim IFLD As Integer

        strTabl = Name
        strTablDesc = Desc
        strTabIdx = IdxFld
        NTitFldsI = NTitFlds

        ReDim strTitFldsI(NTitFlds)
        For IFLD = 1 To NTitFlds
            strTitFldsI(IFLD) = TitFlds(IFLD)
        Next IFLD

        NAt = NAtFldsO
        NAtExt = NAtFldsExt
        ReDim strAtFldTit(NAtFlds + 1)
        ReDim strAtFldTab(NAtFlds + 1)
        ReDim strAtFldTabIdx(NAtFlds + 1)
        ReDim strAtFldTabFld(NAtFlds + 1)

        For IFLD = 1 To NAtFlds
            strAtFldTit(IFLD) = mAtFldTit(IFLD)
            strAtFldTab(IFLD) = mAtFldTab(IFLD)
            strAtFldTabIdx(IFLD) = mAtFldTabIdx(IFLD)
            strAtFldTabFld(IFLD) = mAtFldTabFld(IFLD)
        Next IFLD
    End Sub

    Public Sub GetTabSetup(ByRef Sql As String, _
                           ByRef strTablDesc As String, _
                           ByRef strTabIdx As String, _
                           ByRef NTitFldsI As Integer, _
                           ByRef strTitFldsI() As String, _
                           ByRef NAt As Integer, _
                           ByRef strAtFldTit() As String)
        Dim IFLD As Integer

        Sql = RSSql
        strTablDesc = Desc
        strTabIdx = IdxFld
        NTitFldsI = NTitFlds

        ReDim strTitFldsI(NTitFlds)
        For IFLD = 1 To NTitFlds
            strTitFldsI(IFLD) = TitFlds(IFLD)
        Next IFLD
        NAt = NAtFlds
        ReDim strAtFldTit(NAtFlds + 1)

        For IFLD = 1 To NAtFlds
            strAtFldTit(IFLD) = mAtFldTit(IFLD)
        Next IFLD
    End Sub

    ''' <summary>
    ''' Returns rows copied into a table with the same schema: the selected rows in selection order,
    ''' or, with bAllIfNone, the available rows, or else an empty table.
    ''' </summary>
    Public Function GetSelectedTable(ByVal bAllIfNone As Boolean) As DataTable
        Dim I As Integer
        Dim Tab As New DataTable

        Tab = DT.Clone
        If Nse > 0 Then
            For I = 1 To Nse
                Tab.ImportRow(DV(Ise(I) - 1).Row)
            Next I
        ElseIf bAllIfNone Then
            For I = 1 To NAvl
                Tab.ImportRow(DV(IAvl(I) - 1).Row)
            Next I
        End If
        Return Tab
    End Function

    'Returns number of records in a subset selected
    'Ise -output- integer
    '       Number of records in subset
    Public ReadOnly Property NSrc() As Integer
        Get
            ' A selection takes precedence over the available list.
            If Nse > 0 Then
                NSrc = Nse
            Else
                NSrc = NAvl
            End If
        End Get
    End Property

    'Returns the source row given a subset row is passed.
    'ISrcRow - If a subset exists then SrcRow = Ise else
    '          SrcRow = IAvl
    Public ReadOnly Property ISrcRow(ByVal IRow As Integer) As Integer
        Get
            If Nse > 0 Then
                ISrcRow = Ise(IRow)
            Else
                ISrcRow = IAvl(IRow)
            End If
        End Get
    End Property

    'AddSel - Add selected records and update Nse
    Public Sub AddSel(ByVal IRec As Integer, ByVal IPos As Integer)
        Dim I As Integer
        ' IseA holds indexes 0 to NElmt, so at most NElmt entries fit.
        If Nse >= NElmt Then Exit Sub
        If IRec <= 0 Then Exit Sub
        If IRec > NElmt Then Exit Sub
        For I = Nse To IPos Step -1
            Ise(I + 1) = Ise(I)
        Next I

        Ise(IPos) = IRec
        IseF(IRec) = True
        Nse += 1
    End Sub

    Public Sub RemSel(ByVal I As Integer)
        Dim J As Integer

        If I <= 0 Then Exit Sub
        If I > NElmt Then Exit Sub
        If Ise(I) <= 0 Then Exit Sub
        If Ise(I) > NElmt Then Exit Sub
        IseF(Ise(I)) = False
        If Nse > 0 Then
            Nse -= 1
            For J = I To Nse
                Ise(J) = Ise(J + 1)
            Next J
        End If
    End Sub

    Public Sub SetZeroSel()
        Nse = 0
        ' Both arrays run 0 to NElmt; index 0 is unused.
        ReDim IseA(NElmt)
        ReDim IseFA(NElmt)
    End Sub

    'OpenTable
    Public Function OpenTable(ByVal Sql As String, ByRef DataTbl As DataTable) As Boolean

        Dim adt As New OleDbDataAdapter(Sql, cnn)

        OpenTable = False

        'Return if Sql string is not select statement
        If LCase(Sql.Substring(0, 6)) <> "select" Then
            MessageBox.Show("Sql statement must start with 'select'. ", "Only Select Statements", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If

        Dset = New DataSet("LocDSet1")
        Try
            adt.Fill(Dset, "LocTabls")
            DataTbl = Dset.Tables("LocTabls")
            OpenTable = True
        Catch ex As Exception
        End Try

        adt.Dispose()
    End Function


    'OpenTableforEdit
    Public Function OpenTableforEdit(ByRef adt As OleDbDataAdapter, ByRef DSet As DataSet, ByVal Sql As String, ByRef DataTbl As DataTable) As Boolean

        OpenTableforEdit = False

        adt = New OleDbDataAdapter(Sql, cnn)
        DSet = New DataSet("LocDSet1")
        Try
            adt.Fill(DSet, "LocTabl")
            DataTbl = DSet.Tables("LocTabl")
            OpenTableforEdit = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Exports the selection, or all available records when nothing is selected. With bSelCols the
    ''' column dialog runs first, and cancelling it ends the export.
    ''' </summary>
    Public Sub ExportExcel(Optional ByVal bSelCols As Boolean = True)
        Dim I, NRows As Integer
        Dim IAggPos(0), IAggGrpPos(0) As Integer
        Dim CVals(,) As String = {{""}}
        Dim SelTits() As String
        Dim ITotFlg(0) As Boolean
        Dim bIagg As Boolean

        Dim SelTab As DataTable

        SelTab = GetSelectedTable(True)
        NTabTits = SelTab.Columns.Count
        ' These arrays are 1-based over table columns. Preserve keeps values from an earlier
        ' export.
        ReDim Preserve TabTits(NTabTits), IEESel(NTabTits), _
            IAgg(NTabTits), IAggGrp(NAtrSrt)
        For I = 1 To NTabTits
            TabTits(I) = SelTab.Columns(I - 1).ColumnName.Replace(Chr(10), "_")
        Next I

        'Get selected column heads
        If bSelCols Then
            If Not SelectCols() Then
                Exit Sub
            End If
        End If

        GetData(SelTab, NRows, CVals, ITotFlg, IAggPos, IAggGrpPos)

        'Select only those to be exported
        Cursor.Current = Cursors.WaitCursor
        ReDim SelTits(NEESel - 1)
        For I = 1 To NEESel
            bIagg = False
            For J = 1 To NAgg
                If I = IAggPos(J) Then bIagg = True
            Next J
            For J = 1 To NAggGrp
                If I = IAggGrpPos(J) Then bIagg = True
            Next J
            ' In totals-only mode only aggregated and grouping columns get headers; the others
            ' stay empty.
            If Not bTotalsOnly Or bIagg Then
                SelTits(I - 1) = TabTits(IEESel(I))
            End If
        Next I

        'Finally, export the information to Excel
        LoadExcel(NRows, SelTits, CVals, ITotFlg, IAggPos)
        Cursor.Current = Cursors.Default

    End Sub

    'Select Column heads

    Private Function SelectCols() As Boolean
        Dim frmEE As New frmExcelExport
        Dim Resp As Integer

        frmEE.Setup(Me)
        Resp = frmEE.ShowDialog()
        If Resp = Windows.Forms.DialogResult.Cancel Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Builds the export grid CVals(row, column) from the selection: detail rows in view order,
    ''' plus subtotal rows when aggregating. Rows and export columns are 0-based. ITotFlg marks
    ''' total rows so they are bolded. On return NRows is the index of the last row written, so the
    ''' grid holds NRows + 1 rows.
    ''' </summary>
    Private Sub GetData(ByVal SelTab As DataTable, ByRef NRows As Integer, ByRef CVals(,) As String, _
            ByRef ITotFlg() As Boolean, ByRef IAggPos() As Integer, ByRef IAggGrpPos() As Integer)
        Dim I, J, K, L, M, IRow, ITot As Integer
        Dim SelRow As DataRow
        Dim dTot(NAgg, NAggGrp), dCurv As Double
        Dim CVPre(NAtrSrt), CV(NAtrSrt), CValsRow(NEESel) As String
        Dim strValu As String


        Cursor.Current = Cursors.WaitCursor

        'Find columns that are to be aggregated
        ReDim IAggPos(NAgg), IAggGrpPos(NAggGrp)
        ' ICol(level) is the 1-based table column whose title matches sort level "level". It stays
        ' 0 when no column matches, and that level is then never compared.
        Dim ICol(NAtrSrt) As Integer
        For I = 1 To NAgg
            For J = 1 To NEESel
                If IEESel(J) = IAgg(I) Then IAggPos(I) = J
            Next J
        Next I
        For I = 1 To NAtrSrt
            For J = 1 To NTabTits
                If SelTab.Columns(J - 1).ColumnName.ToLower = AtFldTit(IAtrSrt(I)).ToLower Then
                    ICol(I) = J
                End If
            Next J
        Next I
        ' IAggGrp values are sort levels plus one. Value 1 stands for the grand total, since
        ' CVPre(0) is set to "Grand Total" below; value 3 stands for sort level 2. IAggGrpPos
        ' holds the export column that shows the level, or 0 when that level is not exported.
        For I = 1 To NAggGrp
            For J = 1 To NEESel
                If IEESel(J) = ICol(IAggGrp(I) - 1) Then IAggGrpPos(I) = J
            Next J
        Next I

        ' Row estimate: the detail rows (none in totals-only mode), plus a total row and a spacer
        ' row for each distinct value of each grouped level. Example: 40 rows grouped on a field
        ' with 5 values give 50. IncrRow grows the grid if the estimate is passed.
        NRows = SelTab.Rows.Count
        If bTotalsOnly Then NRows = 0
        If NAgg > 0 Then
            For I = 1 To NAggGrp
                NRows = NRows + 2 * NAtVal(IAtrSrt(IAggGrp(I) - 1))
            Next I
        End If

        ReDim CVals(NRows, NEESel - 1)
        ReDim ITotFlg(NRows)

        IRow = -1
        ITot = 0

        'Read in Sorted Data Line By Line
        For Each SelRow In SelTab.Rows

            'Record details
            For I = 1 To NEESel
                CValsRow(I) = GetTabv(SelRow(IEESel(I) - 1))
            Next I

            ' The first row has no previous values, so it never closes a group.
            ITot = ITot + 1

            'Calculate total for correct level
            If NAgg > 0 Then

                'Compare selected levels
                For I = 1 To NAtrSrt - 1
                    If ICol(I) > 0 Then
                        'Get selected data value of next level below the highest level
                        CV(I) = GetTabv(SelRow(ICol(I) - 1))
                    End If
                Next I

                K = 0
                If ITot > 1 Then
                    'STOP AT NAtrSrt-1 BECAUSE WHEN K.GT.IATRSRT-1, IT IS INCORRECT AND LIKELY TO
                    'CAUSE SYNTAX ERROR: E.G. IATRSRT(K)=IATRSRT(4)
                    For I = 1 To NAtrSrt - 1
                        If CV(I) <> CVPre(I) Then
                            For J = 1 To NAggGrp
                                If I = IAggGrp(J) - 1 Then
                                    K = J
                                    Exit For
                                End If
                            Next J
                            If K > 0 Then Exit For
                        End If
                    Next I
                End If

                'If the aggregation level is known, start processing from level
                'higher down the hierarchy to lowest level. Then write the totals
                'for each level
                If K > 0 Then
                    'NOW ADD TOTAL LINES
                    'GIVE TOTALS FOR NEW HIGHER LEVELS
                    For J = NAggGrp - 1 To K - 1 Step -1
                        For I = 1 To NAgg
                            dTot(I, J) = dTot(I, J) + dTot(I, J + 1)
                        Next I
                    Next J

                    ' Writes one total row per closed level, finest first, and resets that level's
                    ' totals.
                    For J = NAggGrp To K Step -1
                        IncrRow(IRow, NRows, NEESel, CVals, ITotFlg)
                        ITotFlg(IRow) = True
                        For I = 1 To NAgg
                            CVals(IRow, IAggPos(I) - 1) = FormatNumber(dTot(I, J), NEEDecPlc)
                            dTot(I, J) = 0
                        Next I

                        ' Labels the total row with the previous group values of levels 1 to J.
                        ' Each label goes in the group's own export column, or in the first empty
                        ' cell when that column is not exported. The empty-cell search relies on
                        ' IncrRow clearing each new row.
                        For I = 1 To J
                            'Level of aggregation selected
                            If IAggGrpPos(I) > 0 Then
                                CVals(IRow, IAggGrpPos(I) - 1) = CVPre(IAggGrp(I) - 1)

                            ElseIf IAggGrp(I) > 0 Then
                                'Level of aggregation not selected to be output
                                'But Aggregated data required
                                For M = 1 To NEESel
                                    If Len(CVals(IRow, M - 1)) = 0 Then
                                        CVals(IRow, M - 1) = CVPre(IAggGrp(I) - 1)
                                        Exit For
                                    End If
                                Next M

                            End If
                        Next I

                    Next J
                    'NOW ADD CURRENT LINE OF DATA
                    If Not bTotalsOnly Then IncrRow(IRow, NRows, NEESel, CVals, ITotFlg)
                End If
            End If

            'Write Detail row
            If Not bTotalsOnly Then
                IncrRow(IRow, NRows, NEESel, CVals, ITotFlg)
                For I = 1 To NEESel
                    CVals(IRow, I - 1) = CValsRow(I)
                Next I
            End If


            'Calculate totals for rows
            If NAgg > 0 Then
                ' Values that CDbl cannot convert, such as the "null" text for database nulls,
                ' throw and are left out of the totals. The detail cell keeps its text.
                For I = 1 To NAgg
                    Try
                        dCurv = CDbl(CValsRow(IAggPos(I)))
                        dTot(I, NAggGrp) = dTot(I, NAggGrp) + dCurv
                        If Not bTotalsOnly Then CVals(IRow, IAggPos(I) - 1) = FormatNumber(dCurv, NEEDecPlc)

                    Catch ex As Exception
                        'If aggregation not possible then ignore and move on.
                    End Try
                Next I

                'Update PreVal
                For I = 1 To NAtrSrt - 1
                    CVPre(I) = CV(I)
                Next I
            End If
        Next SelRow

        'If aggregation is required, then complete totals rows
        If NAgg > 0 Then

            ' At the end every open group closes. Totals roll up to level 1, and rows are written
            ' from the finest level up to level 1.
            For J = NAggGrp - 1 To 1 Step -1
                For I = 1 To NAgg
                    dTot(I, J) = dTot(I, J) + dTot(I, J + 1)
                Next I
            Next J
            CVPre(0) = "Grand Total"
            For J = NAggGrp To 1 Step -1
                IncrRow(IRow, NRows, NEESel, CVals, ITotFlg)
                ITotFlg(IRow) = True
                For I = 1 To NAgg
                    CVals(IRow, IAggPos(I) - 1) = FormatNumber(dTot(I, J), NEEDecPlc)
                    dTot(I, J) = 0
                Next I

                For I = 1 To J
                    'This process is similar to the one above but it is only
                    'executed for the Grand total and the first level of totals
                    If (IAggGrp(I) > 1) Or (IAggGrp(I) = 1 And J = 1) Then
                        If IAggGrpPos(I) > 0 Then
                            CVals(IRow, IAggGrpPos(I) - 1) = CVPre(IAggGrp(I) - 1)
                        ElseIf IAggGrp(I) > 0 Then
                            For M = 1 To NEESel
                                If Len(CVals(IRow, M - 1)) = 0 Then
                                    CVals(IRow, M - 1) = CVPre(IAggGrp(I) - 1)
                                    Exit For
                                End If
                            Next M
                        End If
                    End If
                Next I
            Next J

            ' This adds a trailing blank row after the final totals.
            IncrRow(IRow, NRows, NEESel, CVals, ITotFlg)
        End If

        NRows = IRow
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub IncrRow(ByRef IORec As Integer, ByRef NRows As Integer, _
                NEESel As Integer, ByRef CVals(,) As String, _
                ByRef ITotFlg() As Boolean)
        Dim I As Integer

        IORec += 1
        If IORec > NRows Then
            ' Growth is 100 rows plus a tenth of the current size. Example: 150 more rows when
            ' NRows is 500.
            RedimPreserve(NRows, 100 + 0.1 * NRows, NEESel - 1, CVals, ITotFlg)
        End If
        ' New rows are cleared to "" so the label placement in GetData can find empty cells.
        For I = 1 To NEESel
            CVals(IORec, I - 1) = ""
        Next I

    End Sub

    Public Function GetTabv(ByRef v As Object) As String
        Dim val As String

        GetTabv = ""
        If IsDBNull(v) Then
            val = "null"
        Else
            val = v.ToString
        End If
        Return val
    End Function


    Private Sub LoadExcel(ByRef NRows As Integer, ByRef SelTits() As String, ByRef CVals(,) As String, _
            ByRef ITotFlg() As Boolean, ByRef IAggPos() As Integer)
        Dim I, J As Integer
        Dim ICnt As Integer

        'Load Output Into Excel

        Dim ObjExcel As Object = Nothing, ObjBook As Object = Nothing, OSheet As Object = Nothing
        Dim bErr As Boolean
        Dim oColumn As Object
        Dim Msg As String

        bErr = Not CreateExcelObjects(ObjExcel, ObjBook, OSheet)

        If bErr Then
            'Note that problem would have already been reported
            Exit Sub
        End If

        Try
            Cursor.Current = Cursors.WaitCursor
            'Write Headers
            OSheet.Rows(1).RowHeight = OSheet.Rows(1).RowHeight * 2
            OSheet.rows(1).font.bold = True
            OSheet.rows(1).WrapText = True
            OSheet.Columns.AutoFit()

            'Write Body of Report
            OSheet.Range("A1").Resize(1, NEESel).Value = SelTits
            OSheet.Range("A2").Resize(NRows + 1, NEESel).Value = CVals
            For I = 0 To NRows
                OSheet.Rows(I + 2).font.bold = ITotFlg(I)
            Next I

            'Autofit the exported Columns
            For Each oColumn In OSheet.columns
                oColumn.EntireColumn.AutoFit()
                ICnt += 1
                If ICnt >= NEESel Then Exit For
            Next
            'IF FIELD IS AGGREGATED TOTAL PUT THE NUMBERS ON THE RIGHT-SIDE
            For I = 1 To NAgg
                ' -4152 is Excel's right-alignment constant. IAggPos is 1-based, matching Excel's
                ' column numbers.
                OSheet.columns(IAggPos(I)).HorizontalAlignment = -4152
            Next I

            ' Excel does not allow square brackets in sheet names.
            OSheet.name = Desc.Replace("[", "").Replace("]", "")
            ObjExcel.Visible = True
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            'Clean Excel objects if commands could not be completed
            Msg = "** An error occurred loading Excel **." & vbCrLf & _
                         "Error Description: " & ex.Message
            MsgBox(Msg)
        Finally
            ' Each release is tried on its own so one failure does not stop the others. An Excel
            ' that an error left hidden is quit.
            Try
                If Not CBool(ObjExcel.Visible) Then ObjExcel.DisplayAlerts = False : ObjExcel.Quit()
            Catch
            End Try
            Try
                OSheet.Dispose()
            Catch
            End Try
            Try
                ObjBook.Dispose()
            Catch
            End Try
            Try
                ObjExcel.Dispose()
            Catch
            End Try
        End Try
        System.GC.Collect()
    End Sub

    Private Function CreateExcelObjects(ByRef OExcel As Object, ByRef OBook As Object, ByRef OSheet As Object) As Boolean
        Try
            OExcel = CreateObject("Excel.Application")
            OExcel.SheetsInNewWorkbook = 1
            OBook = OExcel.Workbooks.Add
            OSheet = OBook.Worksheets(1)
            Return True
        Catch ex As Exception
            MessageBox.Show("Error starting Excel Application." & vbCrLf & ex.Message, _
                "Excel Launch Error.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
    End Function


    Public Sub AtSetup(ByRef strTabl As String, _
                        ByRef strTabIdx As String, _
                        ByRef NTitFldsI As Integer, _
                        ByRef strTitFldsI() As String, _
                        ByRef NAt As Integer, _
                        ByRef NAtExt As Integer, _
                        ByRef strAtFldTit() As String, _
                        ByRef strAtFldTab() As String, _
                        ByRef strAtFldTabIdx() As String, _
                        ByRef strAtFldTabFld() As String, _
                        ByRef IDspOnly() As Integer)
        Dim IFLD As Integer


        ' NAtFldsO keeps the field count passed here for GetAtSetup.
        IAtSetup = 2
        TableName = strTabl
        Name = strTabl
        IdxFld = strTabIdx
        NTitFlds = NTitFldsI
        ReDim TitFlds(NTitFlds)
        For IFLD = 1 To NTitFlds
            TitFlds(IFLD) = strTitFldsI(IFLD)
        Next IFLD
        NAtFlds = NAt
        NAtFldsO = NAt
        NAtFldsExt = NAtExt


        ReDim mAtFldTit(NAtFlds + 1)
        ReDim mAtFldTyp(NAtFlds + 1)
        ReDim mAtFldTab(NAtFlds + 1)
        ReDim mAtFldTabIdx(NAtFlds + 1)
        ReDim mAtFldTabFld(NAtFlds + 1)

        For IFLD = 1 To NAtFlds
            mAtFldTit(IFLD) = strAtFldTit(IFLD)
            mAtFldTab(IFLD) = strAtFldTab(IFLD)
            mAtFldTabIdx(IFLD) = strAtFldTabIdx(IFLD)
            mAtFldTabFld(IFLD) = strAtFldTabFld(IFLD)
        Next IFLD

    End Sub

    Public Sub ShowHelp()

        ' The help file is expected in the program's startup folder.
        SelMenuF.HP.HelpNamespace = Application.StartupPath & "\ETRHelp.chm"
        System.Windows.Forms.Help.ShowHelp(SelMenuF, SelMenuF.HP.HelpNamespace)

    End Sub

End Class
