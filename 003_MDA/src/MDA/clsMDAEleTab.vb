' Holds one element table in memory and drives the selection menu built on it. TabSetup loads the
' DataTable, lists the distinct values of each attribute, and reads any saved sort and display
' order; it then applies that order through SetSort and loads the calculation rows. Selections are
' stored as 1-based positions in the sorted DataView, so every re-sort first saves them as IDs and
' then maps them back to positions. The same sorted view, read through the available list, feeds
' the tree hierarchy from PartHier and LoadlvAvlwTv, the saved hierarchy rows, and the Excel
' export with its group totals.
Imports OleDb
Imports ADODB
Imports EvroVan

Namespace MDA
Public Class clsMDAEleTab
    ''' <summary>
    ''' Attribute indexes run 1..NAtFlds; index NAtFlds + 1 is the extra name attribute, which sorts
    ''' and displays through the title fields.
    ''' </summary>
    Public NAtFlds As Integer                          'Number of Attribute Fields in MDA_Definition Table
    Public NAtFldsO As Integer                         '' Number of orig Atributes needed for Hierarchy
    Public NAtFldsExt As Integer                       '' NUmber of Atributes for Ext Unit Record
    Public NElmtNonCalc As Integer                     'number of recorded element in the element table
    ''' <summary>
    ''' Holds clsCalculation items in Item_ID order; GetCalcs refills it and PutCalcs writes it
    ''' back.
    ''' </summary>
    Public Calcs As New Collection
    'The Following 4 variables are used for Selections, Available, TreeView (Partial Menu)
    Public Nse As Integer                   'Number of Selections
    ''' <summary>
    ''' Indexes 1..Nse hold positions in the current DataView, not IDs, so they are only valid until
    ''' the next sort.
    ''' </summary>
    Private IseA() As Integer               'Current Position on ElementTable of selected element
    ''' <summary>
    ''' Indexed by DataView position; AddSel checks it so the same position is never added twice.
    ''' </summary>
    Private IseFA() As Boolean              'True if this element is selected
    Public NAtrSrt As Integer               'Number of attributes the Current System is Sorted On
    ''' <summary>
    ''' Filled from index 1 and sized NAtFlds + 2 by TabSetup, which leaves room for SetSort and
    ''' AfterReadHier to append the name attribute.
    ''' </summary>
    Public IAtrSrt() As Integer             'A list of the current sort attributes
    Public NAtrDsp As Integer               'Number of attributes the Current System is Displaying
    Public IAtrDsp() As Integer             'A list of the current display attributes
    Private IdxFldTyp As Integer
    Public IdxFldIdx As Integer             'Index Field Number (1st field is 1)
    Public IdxFld As String                 'Index Field Name (ie: Site_ID)
    Public Name As String
    Public Desc As String
    Public cnn As OleDbConnection           'Database Connection
    Public DT As DataTable
    Public DV As DataView
    Private mAdt As OleDbDataAdapter
    Private mDset As DataSet
    Private Col As DataColumn
    Public Source As String                ' The source as source parameter used to sort the DataView to this table}
    Public ICurRec As Integer
    ''' <summary>
    ''' First index is the value number (1..mNAtVals(field)) and second is the field; each column
    ''' holds the field's distinct values in ascending sort order, as text produced by StrV2.
    ''' </summary>
    Public mAtVals(,) As String            'Lists of unique indexed values by Field
    Public mNAtVals() As Integer           'Number of unique AtVals by Field
    Private mAtFldTit() As String
    Private mAtFldTyp() As Integer
    Private mAtFldTab() As String
    Private mAtFldTabIdx() As String
    Private mAtFldTabFld() As String
    Private NTitFlds As Integer
    Private TitFlds() As String
    ''' <summary>
    ''' A nonzero entry marks an attribute that is never counted, listed or used as a sort level.
    ''' </summary>
    Private mDspOnly() As Integer
    Private mFstRec
    Public ISorted As Integer
    Public IPeople As Integer
    Public IHelpOn As Integer
    Public ExcelOn As Boolean
    Public CalculationsOn As Boolean = False
    Public CalcTableName As String = "MDA_Calculations"
    Public CalcFieldName As String = "MDA_Element_Type"
    Public NseCan As Integer            ' Saves Nse count for Cancel Processing
    ' Saves selection list for Cancel Processing
    Public IseCan() As Integer
    ' Saves Source parameter for Cancel Processing
    Private strSourceCan As String
    ''' <summary>
    ''' Snapshot taken by SetCancel and restored by Cancel.
    ''' </summary>
    Private NAtrSrtCan As Integer, IAtrSrtCan() As Integer
    'Hierarchy Variables
    Public IHierOn As Integer               ' Hierarchical Display 1=On, 0=Off
    Public IncludeFldName As Integer        ' Include Field Name is Hierarchy Nodes
    Public ISepNodesLeaves As Integer       ' Indicates Nodes at Same Level as Leaves 
    ''' <summary>
    ''' Number of sort attributes that form tree levels, which excludes a trailing name sort;
    ''' CreatePartHier sets it.
    ''' </summary>
    Public NHicLev As Integer               'Max Hierarchical Level
    'Partial Menu Avaliable Variables
    Public NAvl As Integer
    ''' <summary>
    ''' The available list: entries 1..NAvl are DataView positions shown in the menu, in order. Sort
    ''' resets it to 1..NElmt.
    ''' </summary>
    Private IAvlA() As Integer
    Public IFullTable As Integer
    Public IAtSetup As Integer
    Public ILVAvail As Integer
    Public IModalCancel As Integer
    Public ICancel As Integer
    ' indicates if the table has changed
    Public IChanged As Integer
    ''' <summary>
    ''' Key array for DataView.Find, with one slot per sort attribute; Sort resizes it whenever the
    ''' sort string changes.
    ''' </summary>
    Private objSrchVal() As Object              'Values to be Sort by in FIND procedures
    Public Event Help(ByRef IHelp As Integer)
    Public Event Unload(ByRef ICancel As Integer)
    Private SelMenuF As frmSelMenuS
    Private I As Integer
    Private J As Integer
    Dim tmp As String

    Public bNameAsked As Boolean = False   ' whether the Name has been asked for
    Public bAskNameOff As Boolean = False  ' set by a caller that never wants the Name question (ET's element tables share this menu)
    Private UName As String
    Public DefaultUName As String   ' default user name
    Public TableNameOnly As String           ' Table Name Without the User Name
    Public TableName As String          ' Table Name (ie: User Name XXX Partial Menu)
    'Numeric Entry Variables
    Public bDateTrunc As Boolean = False
    Public RSSql As String      ' Used for Selecting Checking Data Types
    Public NEEDecPlc As Integer
    Public NEESel As Integer
    Public IEESel() As Integer
    Public TabTits() As String
    Public NTabTits As Integer
    Public NAgg As Integer
    Public IAgg() As Integer
    Public NAggGrp As Integer
    Public IAggGrp() As Integer
    Public IDBTyp As Integer
    Public DataSource As String
    Public bTotalsOnly As Boolean = False           'display only totals
    Public bEEJustNum As Boolean = True           'display only totals
    Public bSaveHierInfo As Boolean = False
    Public Helpfile As String
    'Display MDAccess Button
    Public bMDABtnVisible As Boolean = False
    Public MDAccessDBDir As String = ""
    Public IDimNumber As Integer

    Public MaxAtrValues As Integer
    Public OverRideHeading As String = "" ' for Long Lines or System Level Info

    ''' <summary>
    ''' Counts every row of DT, calculation rows included. Rows marked deleted but not yet accepted
    ''' are still counted.
    ''' </summary>
    Public ReadOnly Property NElmt() As Integer
        Get
            Return (DT.Rows.Count)
        End Get
    End Property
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
            Return (IAtrSrt(I))
        End Get
    End Property
    Public ReadOnly Property IAtrDspP(ByVal I As Integer) As Integer
        Get
            Return (IAtrDsp(I))
        End Get
    End Property
    Public ReadOnly Property IseID(ByVal I As Integer) As Integer
        Get
            Return (ID(IseA(I)))
        End Get
    End Property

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
            Return (mNAtVals(I))
        End Get
    End Property
    Public ReadOnly Property AtFldTit(ByVal IFld As Integer) As String
        Get
            Return (mAtFldTit(IFld))
        End Get
    End Property
    Public ReadOnly Property AtFldTyp(ByVal IFld As Integer) As Integer
        Get
            Return (mAtFldTyp(IFld))
        End Get
    End Property
    Public ReadOnly Property AtDesc(ByVal I As Integer, ByVal IFld As Integer, ByVal IncFldName As Integer) As String
        Get
            ' A nonzero IncFldName prefixes the attribute title, giving text like "Region: East".
            If IncFldName Then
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
    ''' <summary>
    ''' Returns the raw flag for attribute I, with no declared type.
    ''' </summary>
    Public ReadOnly Property DspOnly(ByVal I As Integer)
        Get
            DspOnly = mDspOnly(I)
        End Get
    End Property
    ''' <summary>
    ''' Copies only entries 1..NAtrDspI, so IAtrDsp must already be large enough to hold them.
    ''' </summary>
    Public Sub SetDisplay(ByRef NAtrDspI As Integer, ByRef IAtrDspI() As Integer)
        Dim I As Integer
        NAtrDsp = NAtrDspI
        For I = 1 To NAtrDsp
            IAtrDsp(I) = IAtrDspI(I)
        Next
    End Sub

    ''' <summary>
    ''' Turns saved IDs back into current view positions after a re-sort. Zero IDs are skipped, and
    ''' each found position is appended at Nse + 1, so the saved order is kept. The scan is linear,
    ''' NseOld times NElmt.
    ''' </summary>
    Public Sub GetSelections(ByVal IDs() As Integer, ByRef NseOld As Integer)
        Call SetZeroSel()
        For I = 1 To NseOld
            If IDs(I) <> 0 Then
                For J = 1 To NElmt
                    If IDs(I) = ID(J) Then
                        Call AddSel(J, Nse + 1)
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps saved selection IDs in step after the element with ID IDeletedID is removed: that ID
    ''' becomes 0 and larger IDs move down by one. For example, deleting ID 4 turns {2, 4, 7} into
    ''' {2, 0, 6}, and GetSelections then skips the 0.
    ''' </summary>
    Public Sub FixSelections(ByVal IDeletedID As Integer, ByVal IDs() As Integer, ByRef NseOld As Integer)
        For I = 1 To NseOld
            If IDs(I) = IDeletedID Then IDs(I) = 0
            If IDs(I) > IDeletedID Then IDs(I) -= 1
        Next
    End Sub
    ''' <summary>
    ''' Saves the selection as IDs that survive a re-sort. IDs must have room for Nse entries, and
    ''' positions beyond NElmt are dropped. NseOld returns the number actually written.
    ''' </summary>
    Public Sub SetSelections(ByVal IDs() As Integer, ByRef NseOld As Integer)
        J = 0
        For I = 1 To Nse
            If Ise(I) <= NElmt Then
                J += 1
                IDs(J) = ID(Ise(I))
            End If
        Next
        NseOld = J
    End Sub
    ''' <summary>
    ''' Rebuilds the DataView sort from a list of attribute indexes. The selection is saved as IDs
    ''' before sorting and restored afterwards, because sorting moves rows to new positions.
    ''' </summary>
    Public Sub SetSort(ByRef NAtrSrtI As Integer, ByRef IAtrSrtI() As Integer)
        Dim I, J As Integer
        Dim strSort As String
        Dim IDs(Nse) As Integer
        Dim NseOld As Integer
        Call SetSelections(IDs, NseOld)
        NAtrSrt = NAtrSrtI
        For I = 1 To NAtrSrt
            IAtrSrt(I) = IAtrSrtI(I)
        Next
        'Put the Last Name at the End of the Sort
        If IAtrSrtP(NAtrSrt) <> NAtFlds + 1 Then
            NAtrSrt += 1
            IAtrSrt(NAtrSrt) = NAtFlds + 1
        End If
        If NAtrSrt <= 0 Then
            MessageBox.Show("No Sort Order Specified.", "Unexpected Parameters.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ISorted = 0 : Source = "" : Exit Sub
        End If
        ' The name attribute expands to every title field. With IAtrSrt = {2, NAtFlds + 1},
        ' mAtFldTit(2) = "Region" and title fields "Last" and "First", the sort string becomes
        ' "Region, Last, First".
        strSort = ""
        For I = 1 To NAtrSrt
            If IAtrSrt(I) = NAtFlds + 1 Then
                For J = 1 To NTitFlds
                    strSort = strSort & TitFlds(J)
                    If J <> NTitFlds Then strSort = strSort & ", "
                Next
            Else
                strSort = strSort & mAtFldTit(IAtrSrt(I))
            End If
            If I <> NAtrSrt Then strSort = strSort & ", "
        Next
        ' Re-sorts only when nothing is sorted yet or the sort string has changed; otherwise the
        ' current view and available list are kept. PutCalcs sets ISorted to 0 to force a rebuild.
        If ISorted = 0 Or strSort <> Source Then
            Source = strSort
            Call Sort()
            ISorted = 1
        End If
        Call GetSelections(IDs, NseOld)
    End Sub
    Public Sub GetSortOrd(ByRef NAtrSrtO As Integer, ByRef IAtrSrtO() As Integer)
        Dim I As Integer

        NAtrSrtO = NAtrSrt
        For I = 1 To NAtrSrt
            IAtrSrtO(I) = IAtrSrt(I)
        Next
    End Sub

    ''' <summary>
    ''' Joins the display attributes of the row at view position IPos with single spaces. Any index
    ''' above NAtFlds becomes the full title. With no display attributes set, the full title alone
    ''' is returned.
    ''' </summary>
    Public Function Display(ByRef IPos As Integer) As String
        Dim I As Integer
        Display = ""
        For I = 1 To NAtrDsp
            If IAtrDsp(I) > NAtFlds Then
                Display = Display & FullTitle(IPos)
            Else
                Display = Display & GetAtDesc(IPos, IAtrDsp(I))
            End If
            If I < NAtrDsp Then Display = Display + " "
        Next
        If NAtrDsp = 0 Then Display = FullTitle(IPos)
    End Function
    Public Function GetAtVal(ByRef IRec As Integer, ByRef IFld As Integer) As String
        If IFld > NAtFlds Then
            GetAtVal = FullTitle(IRec)
        Else
            ' View positions are 1-based while DataView items are 0-based, hence IRec - 1.
            GetAtVal = StrV2(DV.Item(IRec - 1), mAtFldTit(IFld), mAtFldTyp(IFld))
        End If
    End Function
    Public Function GetAtDesc(ByRef IRec As Integer, ByRef IFld As Integer) As String
        GetAtDesc = GetAtVal(IRec, IFld)
    End Function
    ''' <summary>
    ''' Reloads Calcs from MDA_Calculations rows for this dimension that join to an element row by
    ''' Item_ID. A failed query shows no message, and the collection is then left empty.
    ''' </summary>
    Public Sub GetCalcs()
        Dim dtCalcs As DataTable = Nothing

        OpenTable("Select * From " & CalcTableName & " Inner Join " & AddBraket(Me.TableNameOnly) _
            & " On " & CalcTableName & ".Item_ID = " & AddBraket(Me.TableNameOnly) & "." _
            & AddBraket(Me.TableNameOnly & "_ID") & " Where " & CalcTableName & ".Dimension_No = " _
            & Me.IDimNumber.ToString _
            & " Order by Item_ID ", dtCalcs, True)

        Calcs.Clear()
        If Not dtCalcs Is Nothing AndAlso dtCalcs.Rows.Count > 0 Then
            For Each row As DataRow In dtCalcs.Rows
                Dim oC As New clsCalculation
                ' The element table's title column has the same name as the table itself.
                oC.Title = row.Item(Me.TableNameOnly)
                oC.IType = row("Calc_Type")
                oC.Value1 = row("Val1").ToString.Trim
                oC.Value2 = row("Val2").ToString.Trim
                oC.Value3 = row("Val3").ToString.Trim
                oC.Value4 = row("Val4").ToString.Trim
                Calcs.Add(oC)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Counts the rows in the database table that are not calculation rows. If the query fails, a
    ''' message is shown and the function returns the Integer default of 0.
    ''' </summary>
    Public Function GetNumNonCalc() As Integer
        Dim cmd As OleDbCommand
        Dim strCmd As String = "Select Count(*) from [" & Me.TableNameOnly & "] Where Not (MDA_Element_Type = 'Calculation') "

        cmd = New OleDbCommand(strCmd, cnn)
        cmd.CommandText = strCmd
        Try
            Return cmd.ExecuteScalar
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Getting Eletab Table Count.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

    End Function

    ''' <summary>
    ''' Rewrites every calculation: it removes calculation rows from DT and from both database
    ''' tables, then inserts Calcs again with new IDs that follow the non-calculation rows. When
    ''' bAdd is set, the selection is saved as IDs and restored, and calculations flagged bAdded are
    ''' selected as well.
    ''' </summary>
    Public Sub PutCalcs(ByVal bAdd As Boolean)

        Dim oCalc As clsCalculation
        Dim IReturnValue, IRec, I, IPos As Integer
        Dim cmd As OleDbCommand
        Dim strCmd As String

        Dim NseCalc As Integer
        Dim ISeCalc(Me.Nse) As Integer

        If bAdd Then Call SetSelections(ISeCalc, NseCalc)

        'Remove all Calc Records from this table
        For IRec = Me.DT.Rows.Count To 1 Step -1
            Try
                If Me.IsDTCalculation(IRec) Then
                    DT.Rows(IRec - 1).Delete()
                End If
            Catch ex As Exception
            End Try
        Next
        ' After this call NElmt counts only non-calculation rows, so the new calculation IDs start
        ' right after them.
        DT.AcceptChanges()

        'Remove all Calc Definitions in the MDA_Calculations Table
        strCmd = "Delete from " & AddBraket(Me.CalcTableName) & " Where Dimension_No=" & IDimNumber.ToString
        cmd = New OleDbCommand(strCmd, cnn)
        cmd.CommandText = strCmd
        Try
            IReturnValue = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error deleting MDA_Calculations Recs.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End Try

        'Remove all Calc Definitions in the Eletab Table
        strCmd = "Delete from " & AddBraket(TableNameOnly) & " Where MDA_Element_Type='Calculation'"
        cmd = New OleDbCommand(strCmd, cnn)
        cmd.CommandText = strCmd
        Try
            IReturnValue = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error deleting Eletab Table Calculation Recs.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End Try

        ' Save current calculations
        IRec = Me.NElmt
        For Each oCalc In Me.Calcs
            IRec += 1
            AddCalcTableRow(oCalc, IRec)
        Next

        DT.AcceptChanges()
        ' NElmt is used as the array bound because no field can have more distinct values than
        ' there are rows.
        Call SetAtrValues(NElmt)

        ' SetAtrValues leaves DV sorted on the last attribute it scanned, so the table sort is put
        ' back before selections are mapped.
        DV.Sort = Me.Source
        If bAdd Then Call GetSelections(ISeCalc, NseCalc)
        ' Forces ReSort to rebuild the view and the available list even though the sort string is
        ' unchanged.
        ISorted = 0
        Call ReSort()

        ' Recomputes the IDs in the same order as they were assigned above and selects each
        ' calculation flagged bAdded at its new view position.
        IRec = NElmtNonCalc
        For Each oCalc In Me.Calcs
            IRec += 1
            IPos = FindCalcIDPos(IRec)
            If oCalc.bAdded Then AddSel(IPos, Me.Nse + 1)
        Next

    End Sub
    ''' <summary>
    ''' Writes one calculation as a definition row, then as an element row and a matching DataTable
    ''' row, all under ID IRec. It returns the result of the last insert, or 0 if that insert fails.
    ''' </summary>
    Private Function AddCalcTableRow(ByVal Calc As clsCalculation, ByVal IRec As Integer) As Integer

        Dim cmd As OleDbCommand
        Dim strCmd As String = "Insert into " & AddBraket(CalcTableName) & " (Dimension_No, Item_ID, Calc_Type, Val1, Val2, Val3, Val4) values (" & IDimNumber.ToString & "," & IRec.ToString & "," & CInt(Calc.IType).ToString & "," & FixSqlConstQ(Calc.Value1) & "," & FixSqlConstQ(Calc.Value2) & "," & FixSqlConstQ(Calc.Value3) & "," & FixSqlConstQ(Calc.Value4) & ")"
        Dim IReturnValue As Integer

        cmd = New OleDbCommand(strCmd, cnn)
        cmd.CommandText = strCmd
        Try
            IReturnValue = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error adding " & CalcTableName & " rec.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            IReturnValue = 0
        End Try

        ' add a record to the element table for this calculation
        If Calc.IType = CalcType.SumAtribute And Calc.Value1.ToLower <> "mda_element_type" Then
            strCmd = "Insert into " & AddBraket(TableNameOnly) & " (" & AddBraket(TableNameOnly & "_ID") & ", " & AddBraket(TableNameOnly) & ", " & _
                AddBraket(Calc.Value1) & ", MDA_Element_Type) values (" & IRec.ToString & ",'" _
                     & Replace(Calc.Title, "'", "''") & "','" & Replace(Calc.Value2, "'", "''") & "','Calculation')"
        ElseIf Calc.IType = CalcType.SumAtributeCombos Then

            strCmd = "Insert into " & AddBraket(TableNameOnly) & " (" & AddBraket(TableNameOnly & "_ID") & ", " & AddBraket(TableNameOnly) & ", "

            ' Attribute lists are loaded on demand, and List(I) is paired with List2(I) by index.
            If Calc.List.Count = 0 Then Calc.GetAtrComboValues(cnn, Calc.Value1.Trim, Calc.List)
            If Calc.List2.Count = 0 Then Calc.GetAtrComboValues(cnn, Calc.Value2.Trim, Calc.List2)

            ' Column names are emitted in List order and the values below follow in the same order
            ' with the same exclusion, so each column lines up with its value.
            For Each oVal As Object In Calc.List
                If oVal.ToString.ToLower <> "mda_element_type" Then strCmd = strCmd & AddBraket(oVal.ToString) & ", "
            Next
            strCmd = strCmd & "MDA_Element_Type) values (" & IRec.ToString & ",'" & Replace(Calc.Title, "'", "''") & "',"
            For I As Integer = 0 To Calc.List2.Count - 1
                If Calc.List(I).ToString.ToLower <> "mda_element_type" Then
                    strCmd = strCmd & "'" & Replace(Calc.List2(I).ToString, "'", "''") & "', "
                End If
            Next
            strCmd = strCmd & "'Calculation')"
        Else
            strCmd = "Insert into " & AddBraket(TableNameOnly) & " (" & AddBraket(TableNameOnly & "_ID") & ", " & AddBraket(TableNameOnly) & ", MDA_Element_Type) values (" & IRec.ToString & ",'" & Replace(Calc.Title, "'", "''") & "','Calculation')"
        End If
        cmd = New OleDbCommand(strCmd, cnn)
        cmd.CommandText = strCmd
        Try
            IReturnValue = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error adding " & TableNameOnly & " rec.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            IReturnValue = 0
        End Try
        ' add a record to the dataTable
        Dim row As DataRow = Me.DT.NewRow
        ' Column 0 of DT receives the ID.
        row.Item(0) = IRec
        row.Item(TableNameOnly) = Calc.Title
        row.Item(Me.CalcFieldName) = "Calculation"
        If Calc.IType = CalcType.SumAtribute And Calc.Value1.ToLower <> "mda_element_type" Then
            row.Item(Calc.Value1.Trim) = Calc.Value2.Trim
        ElseIf Calc.IType = CalcType.SumAtributeCombos Then
            For I As Integer = 0 To Calc.List.Count - 1
                If Calc.List.Item(I).ToLower <> "mda_element_type" Then
                    row.Item(Calc.List.Item(I).Trim) = Calc.List2.Item(I).Trim
                End If
            Next
        End If

        Me.DT.Rows.Add(row)

        Return IReturnValue
    End Function
    ''' <summary>
    ''' Joins the non-empty title fields of the view row with ", ". A DBNull field shows as "null"
    ''' because StrV2 returns that text. Positions outside 1..NElmt return a single space.
    ''' </summary>
    Public Function FullTitle(ByRef IPos As Integer) As String
        Dim Tmp1, Tmp2 As String
        Dim I As Integer
        Tmp1 = ""
        Tmp2 = ""
        If IPos < 1 Or IPos > NElmt Then
            FullTitle = " "
        Else
            For I = 1 To NTitFlds
                Tmp1 = StrV2(DV.Item(IPos - 1), TitFlds(I), 1)
                If Len(Tmp1) > 0 Then
                    If Len(Tmp2) > 0 Then
                        Tmp2 = Tmp2 & ", " & Tmp1
                    Else
                        Tmp2 = Tmp1
                    End If
                End If
            Next
            FullTitle = Trim(Tmp2)
        End If
    End Function
    ''' <summary>
    ''' Renames the element at view position IPos. The view position is mapped to its ID, and the ID
    ''' to DT row ID - 1, so this relies on IDs matching DT row order. The selection is saved and
    ''' restored around the re-sort that follows.
    ''' </summary>
    Public Function TitleChange(ByVal IPos As Integer, ByVal strTitle As String) As Boolean
        'Under the condition that the data has a single concatenated field
        'rename an element
        'IPos is based on the order the table currently displays, not based on ID
        If NTitFlds = 1 Then
            Dim IDs(Nse) As Integer
            Dim NseOld As Integer
            Call SetSelections(IDs, NseOld)
            DT.Rows(ID(IPos) - 1).Item(TitFlds(1)) = strTitle
            Call Sort()
            Call GetSelections(IDs, NseOld)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reads DT directly, by ID rather than by view position, and uses only the first title field.
    ''' </summary>
    Public Function IDFullTitle(ByRef ID As Integer) As String
        If ID < 1 Or ID > Me.NElmt Then
            IDFullTitle = " "
        Else
            IDFullTitle = Trim(DT.Rows(ID - 1).Item(TitFlds(1)))
        End If
    End Function
    ''' <summary>
    ''' IdxFldIdx, found by AfterReadHier, is the 0-based column of the index field.
    ''' </summary>
    Public Function ID(ByRef IPos As Integer) As Integer
        ID = DV.Item(IPos - 1).Item(IdxFldIdx)
    End Function


    Public Function IsDTCalculation(ByRef IRow As Integer) As Boolean
        Return DT.Rows(IRow - 1).Item(Me.CalcFieldName).ToString.Equals("Calculation")
    End Function


    Public Function IsDVCalculation(ByRef IPos As Integer) As Boolean
        Return DV.Item(IPos - 1).Item(Me.CalcFieldName).ToString.Equals("Calculation")
    End Function
    ''' <summary>
    ''' Binary search over the sorted column CRay(1..INum, IFld). On a match it sets IMode = 1 and
    ''' IPos to the match; otherwise it sets IMode = 0 and IPos to the insertion point. For example,
    ''' searching for "d" in a, c, e gives IPos 2, then 3, and ends with IPos = 3.
    ''' </summary>
    Private Sub SrchCL2(ByRef CLook As String, ByRef CRay(,) As String, ByRef IFld As Integer, ByRef INum As Integer, ByRef IMode As Integer, ByRef IPos As Integer)
        Dim IUPer, ILow As Integer
        '                Parameters Initialized
        ILow = 0
        IUPer = INum + 1
        'Binary Search to Locate Position Highest Before
        If INum <> 0 Then
            'Do Loop For Interval Halving 
            Do
                'New Position
                IPos = Int((IUPer - ILow) / 2) + ILow
                If CLook <= CRay(IPos, IFld) Then
                    If CLook >= CRay(IPos, IFld) Then
                        'Target Value = New Position Value
                        IMode = 1 : Exit Sub
                    End If
                    'Target Value < New Position Value
                    'Re-Set Range Properties
                    IUPer = IPos
                    If IUPer - ILow <= 1 Then Exit Do
                Else
                    'Target Value > New Position Value
                    'Re-Set Range Properties
                    ILow = IPos
                    If IUPer - ILow <= 1 Then Exit Do
                End If
            Loop
        End If
        'Target Value not Found
        IMode = 0 : IPos = IUPer
    End Sub
    ' Read Hierarchy File fro a Specific Table
    Public Sub ReadHierF()
        ' Rows are read in Rec_Order: the sort attribute indexes, a 9999 marker, the display
        ' indexes, another 9999 marker, then IHierOn, IncludeFldName, ISepNodesLeaves and
        ' ILVAvail. This is the layout that WritHierF writes.
        Dim dtHier As DataTable = Nothing
        Dim iRow As Integer
        NAtrSrt = 0
        NAtrDsp = 0

        ' Looks first for rows saved under the user-qualified TableName. If there are none, it
        ' falls back to the DefaultUName entry for the same table.
        If OpenTable("Select * From t_GARTEVO_EleTabsHierarchy2 Where Table_Rs='" & Replace(TableName, "'", "''") & "' Order by Rec_Order", dtHier, False) Then
            If dtHier.Rows.Count = 0 Then
                dtHier.Dispose()
                ' Each OpenTable call creates a new mDset, so the previous one is disposed before
                ' the next call.
                Me.mDset.Dispose()

                OpenTable("Select * From t_GARTEVO_EleTabsHierarchy2 Where Table_Rs='" _
                                    & Replace(Trim(Me.DefaultUName & " " & Me.TableNameOnly), "'", "''") & "' Order by Rec_Order", dtHier, False)
                If dtHier.Rows.Count = 0 Then Exit Sub
            End If

            Dim strValu As Integer = 0

            For iRow = 0 To dtHier.Rows.Count - 1
                ' The marker check runs before the next read, so the loop stops with iRow on the
                ' row after the marker. The second loop starts from there.
                If strValu = 9999 Then Exit For
                strValu = Val(dtHier.Rows(iRow).Item("Valu").ToString)
                ' Only real, non-display-only attributes become sort keys. The name attribute is
                ' left out here, and AfterReadHier appends it again.
                If strValu <= NAtFlds AndAlso mDspOnly(strValu) = 0 Then
                    NAtrSrt = NAtrSrt + 1
                    IAtrSrt(NAtrSrt) = strValu
                End If
            Next

            strValu = 0

            For iRow = iRow To dtHier.Rows.Count - 1
                If strValu = 9999 Then Exit For
                strValu = Val(dtHier.Rows(iRow).Item("Valu").ToString)
                ' Display entries may include NAtFlds + 1, the full title.
                If strValu <= NAtFlds + 1 Then
                    NAtrDsp = NAtrDsp + 1
                    IAtrDsp(NAtrDsp) = strValu
                End If
            Next

            ' Each trailing setting is optional, so an older, shorter row set keeps the current
            ' values.
            If iRow < dtHier.Rows.Count Then
                IHierOn = Val(dtHier.Rows(iRow).Item("Valu").ToString)
                iRow = iRow + 1
            End If
            If iRow < dtHier.Rows.Count Then
                IncludeFldName = Val(dtHier.Rows(iRow).Item("Valu").ToString)
                iRow = iRow + 1
            End If
            If iRow < dtHier.Rows.Count Then
                ISepNodesLeaves = Val(dtHier.Rows(iRow).Item("Valu").ToString)
                iRow = iRow + 1
            End If
            If iRow < dtHier.Rows.Count Then
                ILVAvail = Val(dtHier.Rows(iRow).Item("Valu").ToString)
            End If
            dtHier.Dispose()
            Me.mDset.Dispose()
        End If


    End Sub
    ''' <summary>
    ''' Saves the sort order, display order and hierarchy flags as rows keyed by TableName, creating
    ''' the table on first use. It does nothing unless bSaveHierInfo is set.
    ''' </summary>
    Public Sub WritHierF()
        Dim dtHier As New DataTable


        Dim IRec As Integer
        Dim I As Integer
        Dim strCmd As String
        Dim IReturnValue As Integer
        Dim cmd As OleDbCommand

        If Not bSaveHierInfo Then Exit Sub

        Dim getHier As Boolean = OpenTable("Select * from t_GARTEVO_EleTabsHierarchy2", dtHier, False)
        If Not getHier Then
            getHier = Me.CreateHierTable()
        End If

        If getHier Then
            dtHier.Dispose()
            mDset.Dispose()

            ' Replaces rather than appends: all rows for this table are removed before the new set
            ' is written.
            strCmd = "Delete from t_GARTEVO_EleTabsHierarchy2 where Table_Rs='" & Replace(Me.TableName, "'", "''") & "'"
            cmd = New OleDbCommand(strCmd, cnn)
            cmd.CommandText = strCmd
            Try
                IReturnValue = cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error deleting t_GARTEVO_EleTabsHierarchy2 Recs.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End Try


            'Write Hierarchy Setup Information
            IRec = 0
            'Write Sort Order Information
            For I = 1 To NAtrSrt
                ' AddHierTableRow advances IRec by reference, so Rec_Order runs 1, 2, 3 and so on,
                ' which is the order ReadHierF reads back.
                IReturnValue = AddHierTableRow(IRec, TableName, IAtrSrt(I).ToString)
            Next
            ' The 9999 markers separate the variable-length sort and display lists for ReadHierF.
            IReturnValue = AddHierTableRow(IRec, TableName, "9999")
            'Write Display Order Information()
            For I = 1 To NAtrDsp
                IReturnValue = AddHierTableRow(IRec, TableName, IAtrDsp(I))
            Next
            IReturnValue = AddHierTableRow(IRec, TableName, "9999")
            IReturnValue = AddHierTableRow(IRec, TableName, IHierOn)
            IReturnValue = AddHierTableRow(IRec, TableName, IncludeFldName)
            IReturnValue = AddHierTableRow(IRec, TableName, ISepNodesLeaves)
            IReturnValue = AddHierTableRow(IRec, TableName, ILVAvail)
        End If

    End Sub
    Private Function AddHierTableRow(ByRef IRec As Integer, ByVal TblName As String, ByVal v As String) As Integer

        Dim cmd As OleDbCommand
        Dim strCmd As String
        Dim IReturnValue As Integer

        IRec += 1
        ' The value is inserted into the text column Valu as a quoted literal.
        strCmd = "Insert into t_GARTEVO_EleTabsHierarchy2 (Rec_Order,Table_Rs,Valu) values (" & IRec.ToString & ",'" & Replace(TableName, "'", "''") & "','" & v & "')"
        cmd = New OleDbCommand(strCmd, cnn)
        cmd.CommandText = strCmd
        Try
            IReturnValue = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error adding t_GARTEVO_EleTabsHierarchy2 rec.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            IReturnValue = 0
        End Try

        Return IReturnValue

    End Function
    ''' <summary>
    ''' Builds a DataView.Find key from the first NSrc sort levels of a tree path. IParents_Inx(I)
    ''' indexes into mAtVals, and each value is converted back to its field type by ObjVal; deeper
    ''' levels are left as Nothing.
    ''' </summary>
    Public Function MyFindFirst(ByRef NSrc As Integer, ByVal IParents_Inx() As Integer, ByRef ICurRw As Integer) As Integer
        Dim I, IPos, IVal As Integer
        Dim IUPer, ILow, INewPos As Integer
        For I = 1 To NAtrSrt
            If I <= NSrc Then
                objSrchVal(I - 1) = ObjVal(Me.AtVal(IParents_Inx(I), Me.IAtrSrtP(I)), Me.AtFldTyp(Me.IAtrSrtP(I)))
            Else
                objSrchVal(I - 1) = Nothing
            End If
        Next
        ' DataView.Find returns -1 when nothing matches, so 0 here means not found, and the
        ' caller's row + 1 is returned instead.
        MyFindFirst = DV.Find(objSrchVal) + 1
        If MyFindFirst = 0 Then MyFindFirst = ICurRw + 1
    End Function
    ''' <summary>
    ''' Opens the selection menu form on this table. Mode 0 shows it modeless; any other mode shows
    ''' it modally and disposes it on return. The view is re-sorted first if it was marked unsorted.
    ''' </summary>
    Public Sub Present(ByRef Mode As Integer)
        'Present Partial Menu
        SelMenuF = New frmSelMenuS
        SelMenuF.SelAts = Nothing
        If ISorted = 0 Then Call ReSort()
        SelMenuF.Selat = Me
        If Mode = 0 Then
            SelMenuF.Show()
        Else
            SelMenuF.ShowDialog()
            SelMenuF.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Snapshot for Cancel: the sort string, the sort attributes and the selected positions.
    ''' </summary>
    Public Sub SetCancel()
        'Save States
        strSourceCan = Source
        NAtrSrtCan = NAtrSrt
        ReDim IAtrSrtCan(NAtrSrt)
        For I = 1 To NAtrSrt
            IAtrSrtCan(I) = IAtrSrt(I)
        Next
        NseCan = Nse
        ReDim IseCan(NseCan)
        For I = 1 To Nse
            IseCan(I) = Ise(I)
        Next
    End Sub
    Public Sub Cancel()
        'Remove Changes since last save
        If Source <> strSourceCan Then
            Source = strSourceCan
            NAtrSrt = NAtrSrtCan
            For I = 1 To NAtrSrtCan
                IAtrSrt(I) = IAtrSrtCan(I)
            Next
            Call Sort()
            ISorted = 1
        End If
        ' Rebuilds the selected flags from scratch. Saved positions beyond the current row count
        ' are not restored.
        ReDim IseFA(NElmt)
        Nse = NseCan
        For I = 1 To NseCan
            If I <= NElmt And IseCan(I) <= NElmt Then Ise(I) = IseCan(I) : IseF(IseCan(I)) = True
        Next
    End Sub
    ''' <summary>
    ''' The tree has one level per sort attribute except a trailing name sort. For example, IAtrSrt
    ''' = {2, 4, NAtFlds + 1} gives NHicLev = 2. With no levels left, the hierarchy is switched off
    ''' and nothing is saved.
    ''' </summary>
    Public Sub CreatePartHier()
        NHicLev = NAtrSrt
        If NHicLev >= 1 And IAtrSrtP(NHicLev) = NAtFlds + 1 Then NHicLev = NHicLev - 1
        If NHicLev <= 0 Then
            IHierOn = 0
        Else
            IHierOn = 1
            Call WritHierF()
        End If
    End Sub
    ''' <summary>
    ''' Scans the available list from IFstRec for the first record whose first ILevInx - 1 sort
    ''' values equal the values chosen along the tree path. IFstRec is updated by reference to that
    ''' record. Returns False if none matches.
    ''' </summary>
    Public Function GetFirstParentalMatchRec(ByRef IFstRec As Integer, ByVal ILevInx As Integer, ByVal IParents_Inx() As Integer) As Boolean

        Dim I, ICurRec, IFoundMatch As Integer

        For ICurRec = IFstRec To NAvl
            IFoundMatch = 1
            For I = 1 To ILevInx - 1
                ' Both sides are StrV2 text, which mAtVals also holds, so the comparison is string
                ' to string.
                If Me.GetAtVal(Me.IAvl(ICurRec), Me.IAtrSrtP(I)) <> Me.AtVal(IParents_Inx(I), Me.IAtrSrtP(I)) Then
                    IFoundMatch = 0 : Exit For
                End If
            Next
            If IFoundMatch Then
                IFstRec = ICurRec
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Starting at the first matching record I, walks the records that belong to the parent group
    ''' and sets IChld(J) = 1 for each distinct value J of IAtrFld that occurs. It relies on the
    ''' records being grouped by the parent levels and ascending in IAtrFld, in the same order as
    ''' mAtVals.
    ''' </summary>
    Private Sub FlagChildren(ByRef I As Integer, ByVal ILevInx As Integer, ByVal IAtrFld As Integer, ByVal IParents_Inx() As Integer, ByRef IChld() As Integer)
        Dim K As Integer

        ReDim IChld(Me.NAtVal(IAtrFld))  'Attribute Value Indexes
        For J = 1 To Me.NAtVal(IAtrFld)
            While Me.GetAtVal(Me.IAvl(I), IAtrFld) = Me.AtVal(J, IAtrFld)
                IChld(J) = 1 : I = I + 1
                If I > NAvl Then Exit Sub
                For K = 1 To ILevInx - 1
                    ' Stops at the first record that leaves the parent group; values not yet
                    ' reached stay unflagged.
                    If Me.GetAtVal(Me.IAvl(I), Me.IAtrSrtP(K)) <> Me.AtVal(IParents_Inx(K), Me.IAtrSrtP(K)) Then Exit Sub
                Next
            End While
        Next

    End Sub
    'Recursive Procedure to Add Hierarchy to PartMenu
    Public Sub PartHier(ByRef ParentNode As TreeNode, ByRef IParents_Inx() As Integer, ByRef ILevInx As Integer, ByRef IFullExpand As Integer, ByVal IFstRec As Integer)
        Dim ChldNode As TreeNode
        Dim IAtrFld, ICurRec, J, I, IFoundMatch As Integer
        
        Dim IChld1(0) As Integer
        'Find First Matching Element
        If GetFirstParentalMatchRec(IFstRec, ILevInx, IParents_Inx) Then
            ICurRec = IFstRec
            ' Leaves sit below the last hierarchy level unless ISepNodesLeaves asks for them to be
            ' listed separately.
            If ILevInx = NHicLev + 1 And Me.ISepNodesLeaves = 0 Then
                'AddLeaves
                IAtrFld = Me.IAtrSrtP(ILevInx - 1)
                IFoundMatch = 0
                ' The leaf's parent value sits in the last hierarchy slot, and it is matched
                ' against the last hierarchy field.
                Dim IVal As Integer = IParents_Inx(NHicLev)
                Do
                    If Me.GetAtVal(Me.IAvl(ICurRec), IAtrFld) = Me.AtVal(IVal, IAtrFld) Then
                        IFoundMatch = 1
                        SelMenuF.CreateTNode(ParentNode, ILevInx, 1, Me.IAvl(ICurRec), Me.Display(Me.IAvl(ICurRec)), IVal)
                        ICurRec = ICurRec + 1
                    Else
                        ICurRec = ICurRec + 1
                    End If
                    If ICurRec > NAvl Then Exit Do
                    ' Once the first matching leaf is found, the loop ends as soon as a record
                    ' leaves the parent group.
                    If IFoundMatch Then
                        For J = 1 To ILevInx - 1
                            If Me.GetAtVal(Me.IAvl(ICurRec), Me.IAtrSrtP(J)) <> Me.AtVal(IParents_Inx(J), Me.IAtrSrtP(J)) Then Exit Do
                        Next
                    End If
                Loop
            Else
                If ILevInx <= Me.NHicLev Then
                    IAtrFld = Me.IAtrSrtP(ILevInx)

                    ' A progress bar is shown only at the top level, where it counts distinct
                    ' values.
                    If ILevInx = 1 Then SelMenuF.ProgressBarSetup(Me.NAtVal(IAtrFld))

                    Call Me.FlagChildren(ICurRec, ILevInx, IAtrFld, IParents_Inx, IChld1)
                    For J = 1 To Me.NAtVal(IAtrFld)
                        If IChld1(J) > 0 Then
                            ' Records the chosen value for this level so that deeper calls and the
                            ' node itself carry the full path.
                            IParents_Inx(ILevInx) = J
                            ChldNode = SelMenuF.CreateTNode(ParentNode, ILevInx, False, J, Me.AtDesc(J, IAtrFld, Me.IncludeFldName), J)
                            If IFullExpand <> 0 Then
                                ' The recursive call restarts from IFstRec, the first match for
                                ' this parent, rather than from the cursor advanced by
                                ' FlagChildren.
                                Call Me.PartHier(ChldNode, IParents_Inx, ILevInx + 1, IFullExpand, IFstRec)
                            ElseIf ILevInx < Me.NHicLev Or Me.ISepNodesLeaves = 0 Then
                                ' A placeholder child is added where the node can still be
                                ' expanded: either a deeper level exists, or leaves are shown
                                ' under the last level.
                                SelMenuF.CreateTNode(ChldNode, ILevInx + 1, 1, 0, "FalseChild 1", J)
                            End If
                        End If
                        If ILevInx = 1 Then SelMenuF.ProgressBar1.Value = J
                    Next
                    If ILevInx = 1 Then SelMenuF.ProgressBar1.Visible = False
                End If
            End If
        End If
        ' Marks the parent node as expanded in the form's node collection, keyed by the node's
        ' Tag.
        CType(SelMenuF.pNodes.Item(ParentNode.Tag), clsPNode).IExpanded = 1

    End Sub
    ''' <summary>
    ''' Builds an SQL literal from a value in the text form that StrV2 produces. "Null" and types
    ''' other than 0 and 2 are returned unchanged. Text goes through FixSqlConstQ. A date is either
    ''' rebuilt from the year, month and day digits at offsets 0, 5 and 8, which is the yyyy/MM/dd
    ''' layout StrV2 uses when bDateTrunc is set, or quoted with doubled apostrophes.
    ''' </summary>
    Public Function FixSQLConst2(ByRef strConst As String, ByRef IDatatyp As Integer) As String
        'Fix Where Clause SQL Constants
        FixSQLConst2 = strConst
        If strConst = "Null" Then
            FixSQLConst2 = FixSQLConst2
        ElseIf IDatatyp = 0 Then
            FixSQLConst2 = FixSqlConstQ(strConst)
        ElseIf IDatatyp = 2 Then
            If bDateTrunc Then
                Try
                    FixSQLConst2 = FixSqlConstQ(New DateTime(Convert.ToInt32(strConst.Substring(0, 4)), Convert.ToInt32(strConst.Substring(5, 2)), Convert.ToInt32(strConst.Substring(8, 2))).ToString)
                Catch
                    ' If the date text cannot be parsed, the current time is used as the literal.
                    FixSQLConst2 = FixSqlConstQ(Now.ToString)
                End Try
            Else
                FixSQLConst2 = "'" & Replace(strConst, "'", "''") & "'"
            End If
        End If

    End Function
    Public Sub SortIAvl()
        'Assumes that this routine is called in ID order for the current selected sort
        'the only time this should be called is when the user adds an element to the element table
        'and the current sort added has a field which is first concatenated based on ID
        Dim I As Integer
        ' Stops at the first pair out of ascending order, tells the user, and sorts the whole
        ' available list once.
        For I = 1 To Me.NAvl - 1
            If Me.IAvl(I) > Me.IAvl(I + 1) Then
                MsgBox("Current Available Selection List will be put in Sort Order.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ReOrdering Available List")
                SortBW(Me.IAvlA, Me.IAvlA, Me.NAvl, 1)
                Exit For
            End If
        Next
    End Sub
    Public Function CreateHierTable() As Boolean
        Dim dtHierTable As New DataTable
        Dim cmd As OleDbCommand
        Dim sCommand As String = ""
        Dim IReturnValue As Integer

        ' Column types follow the database kind in IDBTyp. Kind 3 does not get the table, so
        ' hierarchy saving is skipped there.
        Select Case IDBTyp
            Case 2
                sCommand = "Create Table t_GARTEVO_EleTabsHierarchy2 (Rec_Order Numeric,Table_Rs Varchar2(50),Valu Varchar2(25))"
            Case 0
                sCommand = "Create Table t_GARTEVO_EleTabsHierarchy2 (Rec_Order integer,Table_Rs Text(50),Valu Text(25))"
            Case 1
                sCommand = "Create Table t_GARTEVO_EleTabsHierarchy2 (Rec_Order int,Table_Rs Varchar(50),Valu Varchar(25))"
            Case 3
                Return False
        End Select

        cmd = New OleDbCommand(sCommand, cnn)
        cmd.CommandText = sCommand
        Try
            IReturnValue = cmd.ExecuteNonQuery
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error creating table t_GARTEVO_EleTabsHierarchy2.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Loads a table into this object and prepares everything the menu uses. The order matters:
    ''' field types must be set before SetAtrValues formats values, the sort arrays must be sized
    ''' before the hierarchy is read, and the connection and table name must be set before GetCalcs
    ''' and GetNumNonCalc run.
    ''' </summary>
    Public Sub TabSetup(ByRef cnnI As OleDbConnection, ByRef DTI As DataTable, ByVal UNamei As String, ByRef TableNameI As String, ByRef strTabIdx As String, ByRef NTitFldsI As Integer, ByRef strTitFldsI() As String, ByRef NAt As Integer, ByRef strAtFldTit() As String, ByRef IDspOnly() As Integer)

        Dim ITitFld As Integer
        Dim IIdenFld As Integer
        Dim strPrev As String
        Dim Itmp As Integer
        Dim IFldTyp As Integer
        cnn = cnnI
        DT = DTI
        ' A case-sensitive table makes the view sort treat text differing only in case as
        ' separate, which matches the case-sensitive string comparisons used when values are
        ' counted.
        DT.CaseSensitive = True
        UName = UNamei
        TableNameOnly = TableNameI
        ' With an empty user name, Trim leaves just the table name.
        TableName = Trim(UName & " " & TableNameI)
        Desc = TableNameI
        IdxFld = strTabIdx
        NTitFlds = NTitFldsI
        ReDim TitFlds(NTitFlds)
        For I = 1 To NTitFlds
            TitFlds(I) = strTitFldsI(I)
        Next
        NAtFlds = NAt
        ' Slot NAtFlds + 1 holds the extra name attribute.
        ReDim mAtFldTit(NAtFlds + 1)
        ReDim mAtFldTyp(NAtFlds + 1)
        ReDim Preserve mAtFldTab(NAtFlds + 1)
        ReDim Preserve mAtFldTabIdx(NAtFlds + 1)
        ReDim Preserve mAtFldTabFld(NAtFlds + 1)

        ReDim mNAtVals(NAtFlds)
        ReDim objSrchVal(NAtFlds - 1)
        'Read in Hierarchy and Define Sort and Display Order
        ReDim mDspOnly(NAtFlds)
        For I = 1 To NAtFlds
            mAtFldTit(I) = strAtFldTit(I)
            mDspOnly(I) = IDspOnly(I)
            ' IFldTyp is used here only as a flag that a "Name" field already exists.
            If mAtFldTit(I) = "Name" Then IFldTyp = 1
            If mAtFldTit(I) = "Title" Then ITitFld = 1
            If mAtFldTit(I) = "IDentifier" Then IIdenFld = 1
            If mAtFldTit(I) = Me.CalcFieldName Then Me.CalculationsOn = True
        Next I
        'Add IDName
        If IFldTyp = 0 Then
            mAtFldTit(NAtFlds + 1) = "Name"
        ElseIf ITitFld = 0 Then
            mAtFldTit(NAtFlds + 1) = "Title"
        ElseIf IIdenFld = 0 Then
            mAtFldTit(NAtFlds + 1) = "IDentifier"
        Else
            mAtFldTit(NAtFlds + 1) = "ID Name"
        End If

        DV = New DataView(DT, Nothing, mAtFldTit(1), DataViewRowState.CurrentRows)

        MaxAtrValues = 0
        'Determine Current Attribute Values
        For I = 1 To NAtFlds
            If mDspOnly(I) = 0 Then
                DV.Sort = mAtFldTit(I)
                Itmp = 0
                If DV.Count > 0 Then
                    ' Display-only fields never get a type and stay at 0, so StrV2 treats them as
                    ' plain text.
                    mAtFldTyp(I) = ISetFldTyp(DT.Columns(mAtFldTit(I)).DataType.Name)
                    Itmp = 1 'mNAtVals(I) =0
                    strPrev = StrV2((DV.Item(0)), mAtFldTit(I), mAtFldTyp(I))
                    ' Starting at item 0 compares the first row with itself, so the count starts
                    ' correctly at 1.
                    For J = 1 To DV.Count
                        If strPrev <> StrV2((DV.Item(J - 1)), mAtFldTit(I), mAtFldTyp(I)) Then
                            Itmp = Itmp + 1
                            strPrev = StrV2((DV.Item(J - 1)), mAtFldTit(I), mAtFldTyp(I))
                        End If
                    Next
                    mNAtVals(I) = Itmp
                    If Itmp > MaxAtrValues Then MaxAtrValues = Itmp
                End If
            End If
        Next


        Call SetAtrValues(MaxAtrValues)


        ' Room for every attribute plus the appended name attribute.
        ReDim IAtrSrt(NAtFlds + 2)
        ReDim IAtrDsp(NAtFlds + 2)
        'Read in Hierarchy and Define Sort and Display Order
        If bSaveHierInfo Then ReadHierF()
        Call AfterReadHier()
        Call GetCalcs()
        Me.NElmtNonCalc = GetNumNonCalc()

    End Sub
    ''' <summary>
    ''' Fills mAtVals with the distinct values of each listed attribute in ascending order and
    ''' records their counts. MaxAtrValues must be at least the largest distinct count. DV is left
    ''' sorted on the last attribute scanned.
    ''' </summary>
    Public Sub SetAtrValues(ByVal MaxAtrValues As Integer)
        Dim Itmp As Integer
        ReDim mAtVals(MaxAtrValues, NAtFlds)

        For I = 1 To NAtFlds
            If mDspOnly(I) = 0 Then
                DV.Sort = mAtFldTit(I)
                Itmp = 0
                If DV.Count > 0 Then

                    Itmp = 1 'mNAtVals(I) =0
                    mAtVals(Itmp, I) = StrV2((DV.Item(0)), mAtFldTit(I), mAtFldTyp(I))
                    For J = 2 To DV.Count
                        If mAtVals(Itmp, I) <> StrV2((DV.Item(J - 1)), mAtFldTit(I), mAtFldTyp(I)) Then
                            Itmp = Itmp + 1
                            mAtVals(Itmp, I) = StrV2((DV.Item(J - 1)), mAtFldTit(I), mAtFldTyp(I))
                        End If
                    Next
                    mNAtVals(I) = Itmp
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Applies defaults after the hierarchy has been read: sort on attribute 1 and display the full
    ''' title. It makes sure the name attribute is a sort key, sorts, locates the index column and
    ''' clears the selection.
    ''' </summary>
    Public Sub AfterReadHier()
        Dim ILast As Integer

        ILast = 1
        If NAtrSrt = 0 Then
            'Sort on First Field
            NAtrSrt = 1 : IAtrSrt(1) = 1
        End If

        For I = 1 To NAtrSrt
            ' The name attribute is appended only if it is missing, wherever it appears in the
            ' list.
            If IAtrSrt(I) = NAtFlds + 1 Then ILast = 0
        Next

        If ILast = 1 Then
            NAtrSrt = NAtrSrt + 1
            IAtrSrt(NAtrSrt) = NAtFlds + 1
        End If

        'Set Display Attributes
        If NAtrDsp = 0 Then
            'Dsiplay First Field
            NAtrDsp = 1 : IAtrDsp(1) = NAtFlds + 1
        End If

        Call SetSort(NAtrSrt, IAtrSrt)
        Call SetDisplay(NAtrDsp, IAtrDsp)

        'Find IdxFldIdx
        For I = 0 To DT.Columns.Count - 1
            ' The index column is matched case-insensitively. If no column matches, IdxFldIdx
            ' keeps its previous value.
            If DT.Columns(I).ColumnName.ToLower() = Me.IdxFld.ToLower Then
                Me.IdxFldIdx = I
                Exit For
            End If
        Next
        IdxFldTyp = ISetFldTyp(DT.Columns(IdxFldIdx).DataType.Name)
        ' Positions from before the sort no longer apply, so the selection starts empty.
        Call SetZeroSel()
    End Sub

    ''' <summary>
    ''' Rebuilds the view on the Source sort string, and resizes the Find key to one slot per sort
    ''' attribute. It then resets the available list to every position 1..NElmt. An empty Source
    ''' keeps the current view but still resets the list.
    ''' </summary>
    Public Sub Sort()
        If Len(Source) > 0 Then
            DV = New DataView(DT, Nothing, Source, DataViewRowState.CurrentRows)
            ReDim objSrchVal(NAtrSrt - 1)
        End If

        NAvl = NElmt
        ReDim IAvlA(NElmt)

        For I = 1 To NAvl
            IAvl(I) = I
        Next
        IFullTable = 1

    End Sub

    ''' <summary>
    ''' Fills the list view with the children of ParentNode. Above the leaf level these are the
    ''' distinct values of the next sort attribute; at the leaf level they are the matching records.
    ''' A backslash path of the parent values is shown as the label.
    ''' </summary>
    Public Sub LoadlvAvlwTv(ByRef ParentNode As TreeNode)
        Dim I, J, IFld, ICurRec, IFoundMatch, ICurLev As Integer
        Dim IParents_Inx(NHicLev + 1) As Integer
        Dim IChld() As Integer
        Dim ILstLev As Integer

        Dim IChld1(0) As Integer
        Dim ChldNode As TreeNode

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        SelMenuF.NodeLast = ParentNode

        SelMenuF.Expand(ParentNode, 0)

        SelMenuF.lvAvlwTv.Items.Clear()
        SelMenuF.lvAvlwTv.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

        For I = SelMenuF.LVPnodes.Count To 1 Step -1
            SelMenuF.LVPnodes.Remove(I)
        Next

        ' Keys for list entries start just above the highest element position.
        SelMenuF.LVwTVNode_Key = Me.NElmt + 1

        ' GetParents returns the value index chosen at each level above and the depth of
        ' ParentNode.
        Call SelMenuF.GetParents(ParentNode, IParents_Inx, ICurLev)

        Dim strLabel As String = "\"
        For I = 1 To ICurLev
            strLabel = strLabel & Me.AtDesc(IParents_Inx(I), Me.IAtrSrtP(I), 0) & "\"
        Next
        SelMenuF.Label4.Text = strLabel

        ' The list shows the level below the parent.
        ICurLev = ICurLev + 1
        ICurRec = 1
        ' Returns true if it has find a match
        If GetFirstParentalMatchRec(ICurRec, ICurLev, IParents_Inx) Then
            Dim ICurRecOld As Integer = ICurRec
            ' ILstLev starts at 0, so the heading is always rebuilt here.
            If ILstLev <> ICurLev Then
                SelMenuF.MakeLVHeading(ICurLev, SelMenuF.lvAvlwTv)
            End If
            ILstLev = ICurLev

            If ICurLev = NHicLev + 1 Then
                'AddLeaves
                IFld = Me.IAtrSrtP(ICurLev - 1)
                IFoundMatch = 0
                Dim IVal As Integer = IParents_Inx(NHicLev)
                Do
                    If Me.GetAtVal(Me.IAvl(ICurRec), IFld) = Me.AtVal(IVal, IFld) Then
                        IFoundMatch = 1
                        SelMenuF.CreateLVwTVNode(ICurLev, 1, Me.IAvl(ICurRec), ParentNode.Tag, ParentNode, True)
                        ICurRec = ICurRec + 1
                    Else
                        ICurRec = ICurRec + 1
                    End If
                    If ICurRec > NAvl Then Exit Do
                    If IFoundMatch Then
                        For J = 1 To ICurLev - 1
                            If Me.GetAtVal(Me.IAvl(ICurRec), Me.IAtrSrtP(J)) <> Me.AtVal(IParents_Inx(J), Me.IAtrSrtP(J)) Then Exit Do
                        Next
                    End If
                Loop
                SelMenuF.Label5.Text = Str(SelMenuF.lvAvlwTv.Items.Count) & " " _
                & evrovan.gsubs.SingPlrl(SelMenuF.Selat.Desc, SelMenuF.lvAvlwTv.Items.Count) & " Available"
            ElseIf ICurLev <= Me.NHicLev Then
                IFld = Me.IAtrSrtP(ICurLev)

                ReDim IChld(Me.NAtVal(IFld))
                SelMenuF.ProgressBarSetup(Me.NAtVal(IFld))
                ' FlagChildren marks which values of the next attribute occur under this parent;
                ' only those become list entries.
                FlagChildren(ICurRec, ICurLev, IFld, IParents_Inx, IChld)
                For J = 1 To Me.NAtVal(IFld)
                    If IChld(J) > 0 Then
                        IParents_Inx(ICurLev) = J
                        SelMenuF.CreateLVwTVNode(ICurLev, 0, J, ParentNode.Tag, ParentNode, False)

                    End If
                    SelMenuF.ProgressBar1.Value = J
                Next
                SelMenuF.ProgressBar1.Visible = False
                SelMenuF.Label5.Text = Str(SelMenuF.lvAvlwTv.Items.Count) & " " _
                & evrovan.gsubs.SingPlrl(Me.AtFldTit(Me.IAtrSrt(ICurLev)), SelMenuF.lvAvlwTv.Items.Count) & " Available"
            End If


            SelMenuF.lvAvlwTv.SmallImageList = SelMenuF.ImageList1
            SelMenuF.lvAvlwTv.LargeImageList = New ImageList
            SelMenuF.lvAvlwTv.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Same as StrV2 but ignores the field type, so dates and numbers keep their default ToString
    ''' form.
    ''' </summary>
    Public Function StrV2c(ByRef rw As DataRowView, ByVal fld As String, ByVal IFldTyp As Integer) As String
        If IsDBNull(rw.Item(fld)) Then
            StrV2c = "null"
        Else
            StrV2c = rw.Item(fld).ToString
        End If
    End Function
    ''' <summary>
    ''' Turns a field into the text used for every value comparison and listing. DBNull becomes
    ''' "null". With bDateTrunc set, dates become yyyy/MM/dd, so values on the same day group
    ''' together. Type 3 is formatted with no decimal places.
    ''' </summary>
    Public Function StrV2(ByRef rw As DataRowView, ByVal fld As String, ByVal IFldTyp As Integer) As String
        If IsDBNull(rw.Item(fld)) Then
            StrV2 = "null"
        Else
            Select Case IFldTyp
                Case 0, 1
                    StrV2 = rw.Item(fld).ToString
                Case 2
                    If bDateTrunc Then
                        StrV2 = Format(rw.Item(fld), "yyyy/MM/dd")
                    Else
                        StrV2 = rw.Item(fld).ToString
                    End If
                Case 3
                    StrV2 = FormatNumber(rw.Item(fld), 0)
                Case Else
                    StrV2 = rw.Item(fld).ToString
            End Select
        End If
    End Function
    Public Sub RaiseHelp(ByRef IHelp As Integer)
        RaiseEvent Help(IHelp)
    End Sub
    ''' <summary>
    ''' Stores the cancel flag before raising Unload, so the flag is set while the event handlers
    ''' run.
    ''' </summary>
    Public Sub Unload_Renamed(ByRef ICancelP As Integer)
        ICancel = ICancelP
        RaiseEvent Unload(ICancelP)
    End Sub

    Friend Sub SetMenu(ByRef S As frmSelMenuS)
        SelMenuF = S
    End Sub
    ''' <summary>
    ''' Converts StrV2 text back to a typed value for DataView.Find: type 0 stays a string, 2
    ''' becomes a DateTime, 3 an Int32, and any other type a Double.
    ''' </summary>
    Private Function ObjVal(ByRef V As String, ByRef IFldTyp As Integer)
        Select Case IFldTyp
            Case 0
                ObjVal = V
            Case 2
                ObjVal = Convert.ToDateTime(V)
            Case 3
                ObjVal = Convert.ToInt32(V)
            Case Else
                ObjVal = Convert.ToDouble(V)
        End Select
    End Function
    Private Function SQLSrchx(ByRef fld As String, ByRef V As String, ByRef IFldTyp As Integer) As String
        SQLSrchx = V.ToString
    End Function

    Public Sub ReSort()
        Call SetSort(NAtrSrt, IAtrSrt)
    End Sub
    ''' <summary>
    ''' Copies the attribute setup out to the caller's arrays, which are resized here. The count
    ''' reported is NAtFldsO, while NAtFlds entries are copied.
    ''' </summary>
    Public Sub GetAtSetup(ByRef strTabl As String, ByRef strTablDesc As String, ByRef strTabIdx As String, ByRef NTitFldsI As Integer, ByRef strTitFldsI() As String, ByRef NAt As Integer, ByRef NAtExt As Integer, ByRef strAtFldTit() As String, ByRef strAtFldTab() As String, ByRef strAtFldTabIdx() As String, ByRef strAtFldTabFld() As String)

        strTabl = Name
        strTablDesc = Desc
        strTabIdx = IdxFld
        NTitFldsI = NTitFlds
        ReDim strTitFldsI(NTitFlds)
        For I = 1 To NTitFlds
            strTitFldsI(I) = TitFlds(I)
        Next
        NAt = NAtFldsO
        NAtExt = NAtFldsExt

        ReDim strAtFldTit(NAtFlds + 1)
        ReDim strAtFldTab(NAtFlds + 1)
        ReDim strAtFldTabIdx(NAtFlds + 1)
        ReDim strAtFldTabFld(NAtFlds + 1)

        For I = 1 To NAtFlds
            strAtFldTit(I) = mAtFldTit(I)
            strAtFldTab(I) = mAtFldTab(I)
            strAtFldTabIdx(I) = mAtFldTabIdx(I)
            strAtFldTabFld(I) = mAtFldTabFld(I)
        Next
    End Sub
    ''' <summary>
    ''' Copies out the selecting SQL, the title fields and the attribute titles. Arrays are ByRef
    ''' and are replaced with new ones sized to this table.
    ''' </summary>
    Public Sub GetTabSetup(ByRef Sql As String, ByRef strTablDesc As String, ByRef strTabIdx As String, ByRef NTitFldsI As Integer, ByRef strTitFldsI() As String, ByRef NAt As Integer, ByRef strAtFldTit() As String)

        Sql = RSSql
        strTablDesc = Desc
        strTabIdx = IdxFld
        NTitFldsI = NTitFlds
        ReDim strTitFldsI(NTitFlds)
        For I = 1 To NTitFlds
            strTitFldsI(I) = TitFlds(I)
        Next
        NAt = NAtFlds

        ReDim strAtFldTit(NAtFlds + 1)

        For I = 1 To NAtFlds
            strAtFldTit(I) = mAtFldTit(I)
        Next
    End Sub
    ''' <summary>
    ''' Returns a datatable of the selected rows in this table
    ''' </summary>
    ''' <param name="bAllIfNone">True means if none are selected, use them all. False means no rows are selected.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSelectedTable(ByVal bAllIfNone As Boolean) As DataTable
        Dim dtSel As New DataTable
        ' Clone copies the columns but no rows.
        dtSel = Me.DT.Clone
        If Me.Nse > 0 Then
            For I = 1 To Me.Nse
                ' Selected rows are exported in selection order, and Ise positions index the
                ' current view.
                dtSel.ImportRow(DV.Item(Ise(I) - 1).Row)
            Next
        Else
            If bAllIfNone Then
                ' With no selection, the first NAvl rows of the view are exported in view order.
                For I = 1 To Me.NAvl
                    dtSel.ImportRow(DV.Item(I - 1).Row)
                Next
            End If
        End If
        Return dtSel
    End Function

    ''' <summary>
    ''' Inserts view position IRec into the selection at slot IPos, shifting slots IPos..Nse up by
    ''' one. Out-of-range, duplicate, or full-selection requests are ignored. Callers append by
    ''' passing Nse + 1.
    ''' </summary>
    Public Sub AddSel(ByVal IRec As Integer, ByVal IPos As Integer)
        Dim I As Integer
        If Nse < NElmt And IRec > 0 And IRec <= NElmt Then
            If Not IseF(IRec) Then
                For I = Nse To IPos Step -1
                    Ise(I + 1) = Ise(I)
                Next
                Ise(IPos) = IRec : IseF(IRec) = True : Nse += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the selection entry at slot I, clearing its flag and shifting the later slots down
    ''' by one.
    ''' </summary>
    Public Sub RemSel(ByVal I As Integer)
        If I > 0 And I <= NElmt Then
            If Ise(I) > 0 And Ise(I) <= NElmt Then
                IseF(Ise(I)) = False
                If Nse > 0 Then Nse -= 1
                For J = I To Nse
                    Ise(J) = Ise(J + 1)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Arrays are sized to the current row count, so the selection must be reset after rows are
    ''' added.
    ''' </summary>
    Public Sub SetZeroSel()
        Nse = 0
        ReDim IseA(NElmt)
        ReDim IseFA(NElmt)
    End Sub

    ''' <summary>
    ''' Runs a SELECT into a new DataSet held in mDset, and returns its table through DataTbl. On
    ''' failure it returns False and leaves DataTbl unchanged; a message is shown only when bMessage
    ''' is set. Callers dispose mDset when done.
    ''' </summary>
    Public Function OpenTable(ByVal Sql As String, ByRef DataTbl As DataTable, _
                    Optional ByVal bMessage As Boolean = True) As Boolean
        Dim adt As New OleDbDataAdapter(Sql, cnn)
        OpenTable = False
        If LCase(Sql.Substring(0, 6)) <> "select" Then
            MessageBox.Show("Sql statement must start with 'select'. ", "Only Select Statements", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            mDset = New DataSet("LocDSet1")
            Try
                adt.Fill(mDset, "LocTabls")
                DataTbl = mDset.Tables("LocTabls")
                OpenTable = True
            Catch exc As Exception
                If bMessage Then MessageBox.Show(exc.Message)
            End Try
            adt.Dispose()
        End If

    End Function

    ''' <summary>
    ''' Like OpenTable, but also hands back the adapter and DataSet, so the caller can edit the
    ''' table and send the changes back.
    ''' </summary>
    Public Function OpenTableforEdit(ByRef adt As OleDbDataAdapter, ByRef DSet As DataSet, ByVal Sql As String, ByRef DataTbl As DataTable) As Boolean
        OpenTableforEdit = False
        adt = New OleDbDataAdapter(Sql, cnn)

        'Open Connection to Data Set
        DSet = New DataSet("LocDSet1")
        Try
            'Fill Data Set with Data Adapter
            adt.Fill(DSet, "LocTabl")
            'Describe table for Editing
            DataTbl = DSet.Tables("LocTabl")
            Return True
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        End Try

    End Function
    'Add table Excel Code
    Public Sub ExportExcel()
        ' Exports the selected rows, or every row when none are selected, through a column-choice
        ' dialog. It then builds the grid with group totals and sends it to a new Excel sheet.
        Dim SelTab As DataTable
        Dim NRows As Integer
        Dim IAggPos(0), IAggGrpPos(0) As Integer            'attribute position
        Dim CVals(,) As String = {{""}}
        Dim SelTits() As String = {""}
        Dim ITotFlg(0) As Boolean
        Dim bOK As Boolean

        'bEEJustNum is set if there are any numeric values or no start field
        SelTab = GetSelectedTable(True)   'exports all elements if none selected
        NTabTits = SelTab.Columns.Count
        ' Preserve keeps earlier column choices when the dialog is shown again for the same table.
        ReDim Preserve TabTits(NTabTits)
        ReDim Preserve IEESel(NTabTits)
        ReDim Preserve IAgg(NTabTits)
        ReDim Preserve IAggGrp(Me.NAtrSrt)
        For Itmp As Integer = 1 To NTabTits
            ' Line feeds in column names become underscores, so each heading stays on one line.
            TabTits(Itmp) = SelTab.Columns(Itmp - 1).ColumnName.Replace(ControlChars.Lf, "_")
        Next
        Dim B As Boolean
        B = SelectCols()

        If B Then

            'Return data for output
            Call GetData(SelTab, NRows, CVals, ITotFlg, IAggPos, IAggGrpPos)
            ReDim SelTits(NEESel - 1)
            For Itmp As Integer = 1 To NEESel
                bOK = False
                'see if this column is to be aggregated
                For J = 1 To NAgg
                    If Itmp = IAggPos(J) Then
                        bOK = True
                    End If
                Next
                For J = 1 To NAggGrp
                    If Itmp = IAggGrpPos(J) Then
                        bOK = True
                    End If
                Next
                'don't include titles that only get added and would add stuff to the table heading area
                If Not bTotalsOnly Or bOK Then SelTits(Itmp - 1) = TabTits(IEESel(Itmp))
            Next

            Call LoadExcel(NRows, SelTits, CVals, ITotFlg, IAggPos)
        End If
    End Sub

    ''' <summary>
    ''' The dialog receives this object; when it is confirmed, the export settings are read from the
    ''' NEESel, IEESel, NAgg, IAgg, NAggGrp and IAggGrp fields.
    ''' </summary>
    Private Function SelectCols() As Boolean
        Dim frmSel As New ExcelExport
        frmSel.Setup(Me)
        If frmSel.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Builds the output grid row by row: detail rows, a total row at each break in a grouping
    ''' level, then closing totals. CVals(row, col) holds text; ITotFlg marks total rows. NRows ends
    ''' as the index of the last row written.
    ''' </summary>
    Private Sub GetData(ByVal SelTab As DataTable, ByRef NRows As Integer, ByRef CVals(,) As String, ByRef ITotFlg() As Boolean, ByRef IAggPos() As Integer, ByRef IAggGrpPos() As Integer)
        Dim TDbl(0, 0) As Double
        Dim LastColVals(0) As String, CurRowVals(0) As String
        Dim TotCol(0) As String
        Dim IAltrPos() As Integer, ITotCol() As Integer
        Dim TValue As Double
        Dim I, J, K, M As Integer
        Dim ICheck, ICurLevel As Integer
        Dim IRec As Integer
        Dim rw As DataRow
        Dim ICount As Integer
        Dim varTab(0) As String
        'Size main array based on current Selected output table, number of null values, there is a table of selected records
        'variable SelTab should be used

        Cursor.Current = Cursors.WaitCursor


        ReDim TDbl(NAgg, NAggGrp)
        ReDim LastColVals(NAtrSrt)
        ReDim CurRowVals(NAtrSrt)
        ReDim varTab(NEESel)
        'Find positions for aggregate fields in new table
        ReDim Preserve IAggPos(Me.NAgg)
        'store the position of the sort order fields in the Eexport selection table
        ReDim Preserve IAggGrpPos(Me.NAggGrp)
        'create array of sort fields always one less than number of aggregates since all sorts are aggregated
        ReDim Preserve ITotCol(Me.NAtrSrt)

        Dim TblTot As Double

        ' first find column in display table for the aggregation column
        For J = 1 To Me.NAgg
            For K = 1 To Me.NEESel
                If Me.IEESel(K) = Me.IAgg(J) Then
                    IAggPos(J) = K
                End If
            Next
        Next
        'find the column in the selection table for the sort field
        For J = 1 To Me.NAtrSrt
            For K = 1 To Me.NTabTits
                If LCase(SelTab.Columns(K - 1).ColumnName) = LCase(Me.AtFldTit(Me.IAtrSrt(J))) Then
                    ITotCol(J) = K
                End If
            Next
        Next
        'create assign the sort key number to the column order of the sort key
        For J = 1 To Me.NAggGrp
            For K = 1 To Me.NEESel
                If Me.IEESel(K) = ITotCol(Me.IAggGrp(J) - 1) Then
                    IAggGrpPos(J) = K
                End If
            Next
        Next
        NRows = SelTab.Rows.Count

        If Me.bTotalsOnly Then NRows = 0

        ' First size estimate: the detail rows plus two rows for each distinct value of each
        ' grouping attribute, one for the total and one for the blank after it. IncrRow grows the
        ' arrays if this runs short.
        If Me.NAgg > 0 Then
            For I = 1 To Me.NAggGrp
                NRows = NRows + 2 * Me.NAtVal(Me.IAtrSrt(Me.IAggGrp(I) - 1))
            Next
        End If

        ReDim CVals(NRows, NEESel - 1)
        ReDim ITotFlg(NRows)
        IRec = -1
        ICheck = 0
        For Each rw In SelTab.Rows
            For I = 1 To NEESel
                varTab(I) = GetTabv(rw.Item(IEESel(I) - 1))
            Next

            ICheck = ICheck + 1
            'Break Levels Changed
            If NAgg > 0 Then

                ' The trailing name sort is not a break level, so only the first NAtrSrt - 1 sort
                ' values are compared.
                For I = 1 To Me.NAtrSrt - 1
                    'get current row value for sort field
                    If ITotCol(I) > 0 Then CurRowVals(I) = GetTabv(rw.Item(ITotCol(I) - 1))
                Next
                ICurLevel = 0
                If ICheck > 1 Then
                    ' Finds the outermost changed sort level that has a total group. A change only
                    ' at an ungrouped level does not cause a break.
                    For I = 1 To Me.NAtrSrt - 1
                        If CurRowVals(I) <> LastColVals(I) Then
                            'search for group id
                            For J = 1 To NAggGrp
                                If I = Me.IAggGrp(J) - 1 Then
                                    ICurLevel = J
                                    Exit For
                                End If
                            Next
                            If ICurLevel > 0 Then Exit For
                        End If
                    Next
                End If

                If ICurLevel > 0 Then
                    For J = Me.NAggGrp - 1 To ICurLevel - 1 Step -1
                        For I = 1 To Me.NAgg
                            TDbl(I, J) += TDbl(I, J + 1)
                        Next
                    Next


                    'Roll up Totals for Next Highest Branches
                    For J = Me.NAggGrp To ICurLevel Step -1

                        'Add Group Total Item
                        Call IncrRow(IRec, NRows, NEESel, CVals, ITotFlg)
                        ITotFlg(IRec) = True
                        For I = 1 To Me.NAgg
                            'seems to lose the level between the detail and first level of total
                            CVals(IRec, IAggPos(I) - 1) = FormatNumber(TDbl(I, J), Me.NEEDecPlc)
                            TDbl(I, J) = 0
                        Next
                        For K = 1 To J
                            If IAggGrpPos(K) > 0 Then
                                ' The group label goes in its own column when that column is
                                ' exported, otherwise in the first empty column of the total row.
                                CVals(IRec, IAggGrpPos(K) - 1) = LastColVals(Me.IAggGrp(K) - 1)
                            ElseIf Me.IAggGrp(K) > 0 Then
                                For I = 1 To Me.NEESel
                                    If Len(CVals(IRec, I - 1)) = 0 Then
                                        CVals(IRec, I - 1) = LastColVals(Me.IAggGrp(K) - 1)
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                    Next
                    ' A blank row separates the totals from the next group's details.
                    If Not Me.bTotalsOnly Then Call IncrRow(IRec, NRows, NEESel, CVals, ITotFlg)
                End If
            End If
            If Not Me.bTotalsOnly Then
                Call IncrRow(IRec, NRows, NEESel, CVals, ITotFlg)
                'Record Type Element
                For I = 1 To NEESel
                    CVals(IRec, I - 1) = varTab(I)
                Next
            End If
            If NAgg > 0 Then
                For I = 1 To Me.NAgg
                    Try
                        ' Values that do not convert to a number are left out of the totals; the
                        ' empty Catch skips them.
                        TValue = Convert.ToDouble(varTab(IAggPos(I)))
                        TDbl(I, NAggGrp) += TValue
                        If Not Me.bTotalsOnly Then CVals(IRec, IAggPos(I) - 1) = FormatNumber(TValue, Me.NEEDecPlc)
                    Catch
                    End Try
                Next
                ' need the row values for the keys on all totals
                For I = 1 To Me.NAtrSrt - 1
                    LastColVals(I) = CurRowVals(I)
                Next
            End If
        Next
        ' Closing totals: every level is first rolled up into level 1. The last group values label
        ' the rows, and level 0 reads "Grand Total".
        If Me.NAgg > 0 Then
            'column this is the key column itself
            'select the key ID
            For J = Me.NAggGrp - 1 To 1 Step -1
                For I = 1 To Me.NAgg
                    TDbl(I, J) = TDbl(I, J) + TDbl(I, J + 1)
                Next
            Next
            LastColVals(0) = "Grand Total"
            'Roll up Totals for Next Highest Branches
            For J = Me.NAggGrp To 1 Step -1
                'Add Group Total Item
                Call IncrRow(IRec, NRows, NEESel, CVals, ITotFlg)
                ITotFlg(IRec) = True
                For I = 1 To Me.NAgg
                    'seems to lose the level between the detail and first level of total
                    CVals(IRec, IAggPos(I) - 1) = FormatNumber(TDbl(I, J), Me.NEEDecPlc)
                    TDbl(I, J) = 0
                Next
                For K = 1 To J
                    ' A level-0 label is written only on the outermost total row, so "Grand Total"
                    ' appears once.
                    If (Me.IAggGrp(K) > 1) Or (Me.IAggGrp(K) = 1 And J = 1) Then
                        If IAggGrpPos(K) > 0 Then
                            CVals(IRec, IAggGrpPos(K) - 1) = LastColVals(Me.IAggGrp(K) - 1)
                            ' if sort field is total then just want plain total
                            ' don't treat it as an additional column item
                        ElseIf Me.IAggGrp(K) > 0 Then
                            For I = 1 To Me.NEESel
                                If Len(CVals(IRec, I - 1)) = 0 Then
                                    CVals(IRec, I - 1) = LastColVals(Me.IAggGrp(K) - 1)
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Next
            Next
            Call IncrRow(IRec, NRows, NEESel, CVals, ITotFlg)
        End If
        NRows = IRec
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Moves to the next output row and clears it. When the row index passes NRows, the
    ''' RedimPreserve helper grows the arrays by 100 plus a tenth of NRows. The empty strings
    ''' matter, because the label placement above looks for the first empty column.
    ''' </summary>
    Private Sub IncrRow(ByRef IORec As Integer, ByRef NRows As Integer, ByVal NEESel As Integer, ByRef CVals(,) As String, ByRef ITotFlg() As Boolean)
        IORec = IORec + 1
        If IORec > NRows Then
            RedimPreserve(NRows, 100 + 0.1 * NRows, NEESel - 1, CVals, ITotFlg)
        End If
        'Init CVals Empty Strings
        For I = 1 To NEESel
            CVals(IORec, I - 1) = ""
        Next
    End Sub
    ''' <summary>
    ''' DBNull becomes the text "null", as in StrV2.
    ''' </summary>
    Public Function GetTabv(ByRef v As Object) As String
        GetTabv = ""

        If IsDBNull(v) Then
            GetTabv = "null"
        Else
            GetTabv = v.ToString
        End If

    End Function
    Private Sub LoadExcel(ByRef NRows As Integer, ByRef SelTits() As String, ByRef CVals(,) As String, ByRef ITotFlg() As Boolean, ByRef IAggPos() As Integer)
        ' Excel is driven by late binding through Object variables, so no interop reference is
        ' needed.
        Dim objXL, objBook, objSheet As Object
        Dim I, K As Integer

        objXL = Nothing
        objBook = Nothing
        objSheet = Nothing

        If CreateExcelObjects(objXL, objBook, objSheet) Then
            Try
                'set heading rows twice as high, heading in bold, and wordwrap for multi-line headings
                objSheet.Rows(1).RowHeight = objSheet.Rows(1).RowHeight * 2
                objSheet.rows(1).font.bold = True
                objSheet.rows(1).WrapText = True
                objSheet.Range("A1").Resize(1, NEESel).Value = SelTits

                ' CVals rows 0..NRows are written in one block starting below the heading row.
                objSheet.Range("A2").Resize(NRows + 1, NEESel).value = CVals
                'put in bold type face for totals lines
                For K = 0 To NRows
                    objSheet.Rows(K + 2).font.bold = ITotFlg(K)
                Next
                ' columns to length of widest entries
                For Each xlCol As Object In objSheet.columns
                    xlCol.EntireColumn.AutoFit()
                Next
                ' right align numeric columns
                For I = 1 To Me.NAgg
                    objSheet.columns(IAggPos(I)).HorizontalAlignment = -4152
                Next

                ' Square brackets are removed from the description before it is used as the
                ' worksheet name.
                objSheet.name = Me.Desc.Replace("[", "").Replace("]", "")
                ' Excel is made visible only after the sheet is complete.
                objXL.Visible = True

                Cursor.Current = System.Windows.Forms.Cursors.Default
            Catch exc As Exception
                MsgBox("** An error occurred loading Excel **." & System.Environment.NewLine & _
                       "Error Description: " & exc.message, MsgBoxStyle.OkOnly)
                ' The hidden Excel that the error left is quit.
                Try
                    ' Alerts are turned off so that Quit does not stop to ask about saving.
                    objXL.DisplayAlerts = False
                    objXL.Quit()
                Catch
                End Try
            End Try
            ' Forces collection so that the released COM objects let the Excel process run
            ' independently.
            GC.Collect() 'call the garbage collector to release obj from memory
        End If

    End Sub
    Private Function CreateExcelObjects(ByRef OExcel As Object, ByRef OBook As Object, ByRef OSheet As Object) As Boolean
        Try
            ' Starts Excel by its ProgID with a workbook holding a single sheet. Returns False
            ' after a message if this fails.
            OExcel = CreateObject("Excel.Application")
            OExcel.SheetsInNewWorkbook = 1
            OBook = OExcel.Workbooks.Add()
            OSheet = OBook.Worksheets(1)
            Return True
        Catch exc As Exception
            MessageBox.Show("Error starting Excel Application." & System.Environment.NewLine & _
                   exc.message, "Excel Launch Error.", _
                   MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Loads attribute definitions, including their source table, index and field, from the caller.
    ''' This fills the same arrays as TabSetup but reads no data. NAtFldsO and NAtFldsExt keep the
    ''' counts that GetAtSetup reports back.
    ''' </summary>
    Public Sub AtSetup(ByRef strTabl As String, ByRef strTabIdx As String, ByRef NTitFldsI As Integer, ByRef strTitFldsI() As String, ByRef NAt As Integer, ByRef NAtExt As Integer, ByRef strAtFldTit() As String, ByRef strAtFldTab() As String, ByRef strAtFldTabIdx() As String, ByRef strAtFldTabFld() As String, ByRef IDspOnly() As Integer)

        'Load Attribute Info from Hierachy File
        IAtSetup = 2

        TableName = strTabl
        Name = strTabl
        IdxFld = strTabIdx
        NTitFlds = NTitFldsI

        ReDim TitFlds(NTitFlds)
        For I = 1 To NTitFlds
            TitFlds(I) = strTitFldsI(I)
        Next
        NAtFlds = NAt
        NAtFldsO = NAt
        NAtFldsExt = NAtExt

        ReDim mAtFldTit(NAtFlds + 1)
        ReDim mAtFldTyp(NAtFlds + 1)
        ReDim mAtFldTab(NAtFlds + 1)
        ReDim mAtFldTabIdx(NAtFlds + 1)
        ReDim mAtFldTabFld(NAtFlds + 1)

        For I = 1 To NAtFlds
            mAtFldTit(I) = strAtFldTit(I)
            mAtFldTab(I) = strAtFldTab(I)
            mAtFldTabIdx(I) = strAtFldTabIdx(I)
            mAtFldTabFld(I) = strAtFldTabFld(I)
        Next

    End Sub

    Public Sub ShowHelp()
        ' Ideally this will allow having multiple MDA Help files
        SelMenuF.HP.HelpNamespace = Application.StartupPath + "\ETRHelp.chm"

        System.Windows.Forms.Help.ShowHelp(SelMenuF, SelMenuF.HP.HelpNamespace)

    End Sub

    ''' <summary>
    ''' Linear search of view positions for a given ID; returns 0 if the ID is not in the view.
    ''' </summary>
    Public Function FindCalcIDPos(ByVal ID As Integer) As Integer

        For Pos As Integer = 1 To Me.NElmt
            If Me.ID(Pos) = ID Then Return Pos
        Next

        Return 0

    End Function
End Class
End Namespace
