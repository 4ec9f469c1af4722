Option Explicit On

Imports OleDb
Imports System.data.SqlClient
Imports EvroVan
Imports EvroVan.GSubs
Imports MDA.frmShwStat
Imports MDAccess

Namespace MDA
Public Class clsMDA

    ''' <summary>
    ''' Per-dimension arrays are sized MaxDim + 1 and indexed from 1, so at most MaxDim + 1
    ''' dimensions fit.
    ''' </summary>
    Const MaxDim As Integer = 7
    Const MaxRowsIDSort As Integer = 100

    Public IDbOpen As Integer

    Private mvarNDim As Integer
    Private mvarNElmtNonCalc(MaxDim + 1) As Integer
    Private mvarNElmtA(MaxDim + 1) As Integer
    Private mvarNumRecsPerEle(MaxDim + 1) As Integer
    Public DimTit(MaxDim + 1) As String
    Private mvarMaxTitLen As Integer
    Private mvarDirectory As String = ""
    Private mvarName As String = ""
    Private mvarFullName As String = ""
    Private mvarMaxNAtFld As Integer

    Private DTabs(MaxDim + 3) As DataTable
    Private EleTab As clsMDAEleTab

    Public EleTabs As clsMDAEleTabs
    Private WithEvents et As clsMDAEleTab
    Public IAreaDim As Integer
    Public IBrnDim As Integer
    Public IMeasDim As Integer
    Public ITimeDim As Integer
    Public HelpFile As String = ""
    Public IDimOrder() As Integer

    Public DB As New clsDatabase(1, "test_Init")
    Public DBI As New clsDBAccessInfo

    Public DBG As clsCIDB                    'database reference

    Public Property IsMDA() As Boolean
        Get
            Return DBI.IsMDA
        End Get
        Set(ByVal value As Boolean)
            DBI.IsMDA = value
        End Set
    End Property

    Public Property IDBType() As Integer
        Get
            Return DBI.IDatabaseType
        End Get
        Set(ByVal value As Integer)
            DBI.IDatabaseType = value
        End Set
    End Property

    Sub DbOpen(ByVal IDBTypeI As Integer, ByRef IRtn As Integer)
        'version of DbOpen pre 5/29/08
        'Opens the Access Database

        'This routine opens the Access database, reads the top-level
        'information into the program, and creates all of the necessary
        'additional elemental data lists necessary to answer any
        'database query.
        '   INPUT:  IDB   - Database reference number to be used
        '   RETURN: IRTN  - 0-Successful completion, 1-Query terminated

        'Can only open a database once
        Dim iDim As Integer
        Dim iDimTot As Integer
        Dim iFld As Integer
        Dim DBFullName As String
        Dim LabelO(1) As String

        Try

            DBFullName = Me.mvarFullName
            IRtn = 0
            mvarMaxTitLen = 40
            If Not DB.Connect() Then
                IRtn = 1
                Exit Sub
            End If
            ' IsMDA must be True before NDim, Nse and NElmtNonCalc are used below. Otherwise those
            ' members delegate to DBG.
            IDBType = DB.DBI.IDatabaseType
            IsMDA = True
            If Not DB.Open() Then
                IRtn = 1
                Exit Sub
            End If
            mvarNDim = DB.NDim
            DimTit = DB.DimTit
            FlgDimTyps()
            DB.CalcTables.Create()
            Call FileParts(DBFullName, mvarDirectory, mvarName)
            EleTabs = New clsMDAEleTabs

            EleTabs.IAreaDim = IAreaDim
            EleTabs.IBrnDim = IBrnDim
            EleTabs.IMeasDim = IMeasDim
            EleTabs.ITimeDim = ITimeDim
            mvarMaxNAtFld = 0

            ReDim IDimOrder(mvarNDim)
            For iDim = 1 To mvarNDim
                IDimOrder(iDim) = iDim
                Me.DTabs(iDim) = Me.DB.DimTables(iDim).GetAllElements()
                Me.EleTab = New clsMDAEleTab
                Me.EleTab.bDateTrunc = True
                Me.EleTab.bSaveHierInfo = True
                Me.EleTab.bMDABtnVisible = False
                Me.EleTab.IDimNumber = iDim
                Me.EleTab.IDBTyp = IDBType - 1
                iDimTot = DTabs(iDim).Columns.Count
                Dim strFldName(iDimTot + 1) As String
                Dim LengthO(iDimTot) As Integer
                LabelO(1) = Me.DTabs(iDim).Columns(1).ColumnName
                For iFld = 1 To iDimTot
                    strFldName(iFld) = Me.DTabs(iDim).Columns(iFld - 1).ColumnName
                    If strFldName(iFld).ToLower = "image_location" Then
                        ' Field positions here are 1-based, one more than the DataTable column
                        ' index.
                        Me.DB.DimTables(iDim).Image_LocationFieldPos = iFld
                    End If
                Next iFld
                ' Tables with more than MaxRowsIDSort rows pass 1 in LengthO(1) to TabSetup.
                If Me.DTabs(iDim).Rows.Count > MaxRowsIDSort Then LengthO(1) = 1

                EleTab.TabSetup(Me.DB.Cnn, DTabs(iDim), "", DimTit(iDim), _
                      DimTit(iDim) & "_ID", 1, LabelO, _
                      iDimTot, strFldName, LengthO)

                EleTab.Helpfile = HelpFile
                EleTab.IHelpOn = 1
                EleTabs.Add(Me.EleTab, DimTit(iDim))
                Me.NElmtNonCalc(iDim) = Me.EleTab.NElmtNonCalc
                If iDimTot > mvarMaxNAtFld Then mvarMaxNAtFld = iDimTot
            Next iDim
            ' The swap is made after the loop, so the EleTabs and DTabs indexes stay in natural
            ' order. Only the calculation lookup order in DbReadByPos and DbWriteByPos changes.
            clsQp.Swap(IDimOrder(IMeasDim), IDimOrder(IAreaDim))
            ' DbClose disposes this extra table, so it has to exist once the open succeeds.
            Me.DTabs(Me.mvarNDim + 1) = New DataTable
            For iDim = 1 To Me.NDim
                ' After opening, every dimension starts with no selected elements.
                Me.EleTabs(iDim).Nse = 0
            Next iDim
            ' The strides below read NElmtNonCalc, which the loop above fills, so this step must
            ' stay after that loop.
            Me.mvarNumRecsPerEle(Me.mvarNDim) = 1

            For iDimTot = Me.mvarNDim - 1 To 1 Step -1
                ' Each stride is the product of the non-calculated element counts of all later
                ' dimensions, so the last dimension varies fastest. For counts 4, 5 and 6,
                ' NumRecsPerEle is 30, 6 and 1.
                Me.mvarNumRecsPerEle(iDimTot) = Me.mvarNumRecsPerEle(iDimTot + 1) * Me.NElmtNonCalc(iDimTot + 1)
            Next iDimTot

            Me.IDbOpen = 1
        Catch ex As Exception
            MsgBox("Error opening database: " & DB.DatabaseName & vbCrLf & ex.Message, MsgBoxStyle.Information, "Database open error.")
            ' 0 means opened, 1 means the connect or open call failed, and 2 means an exception.
            IRtn = 2
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when the creation fails or is cancelled, and False when the build completes.
    ''' </summary>
    Function DbCopy2NewMDA(ByVal DBI As clsDBAccessInfo, ByVal bPlus As Boolean, ByVal IDim As Integer, _
    ByVal strEleTitles() As String, ByVal NNewElements As Integer) As Boolean

        Cursor.Current = Cursors.WaitCursor

        'builds new database and populates it
        Dim DB2 As New clsDatabase(DBI)
        'create new db by copying tables from current db
        If Not Me.CreateNewDbWCurDbTableStructure(DB2) Then
            DbCopy2NewMDA = True
            Exit Function
        End If

        Dim bCancel As Boolean = Me.CopyDimNumTables2NewDB(DB2, bPlus, IDim, strEleTitles, NNewElements)
        DB2.Close()

        If bCancel Then
            MessageBox.Show(DB2.DatabaseName & " creation was cancelled.", "MDA Build Cancelled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("MDA Database:" & vbCrLf & vbCrLf & DB2.DatabaseName & _
                vbCrLf & vbCrLf & "has been built.", "MDA Database Build Completed.", MessageBoxButtons.OK)
        End If
        DB2.CloseStatusForm()                   'close status if its still up?
        DbCopy2NewMDA = bCancel                      'retun cancel status (bCancel)
    End Function

    ''' <summary>
    ''' Each dimension's attribute titles become one row of strLabels. Shorter rows are left with
    ''' empty entries up to the widest dimension.
    ''' </summary>
    Function CreateNewDbWCurDbTableStructure(ByVal DB2 As clsDatabase) As Boolean
        Dim IddN() As Integer                     'no. of label columns
        ReDim IddN(Me.NDim)
        Dim MxNAtFld As Integer
        Dim I As Integer
        For I = 1 To Me.NDim              'build info to allow all tables to be created.
            IddN(I) = Me.EleTabs(I).NAtFlds
            If Me.EleTabs(I).NAtFlds > MxNAtFld Then
                MxNAtFld = Me.EleTabs(I).NAtFlds
            End If
        Next I
        Dim strLabels(Me.NDim, MxNAtFld) As String
        For I = 1 To Me.NDim              'build info to allow all tables to be created.
            For Atcc As Integer = 1 To Me.EleTabs(I).NAtFlds
                strLabels(I, Atcc) = Me.EleTabs(I).AtFldTit(Atcc)
            Next Atcc
        Next I
        Dim bst As Boolean = DB2.Create(Me.NDim, Me.DimTit, IddN, strLabels)
        Return bst
    End Function

    Private Function CopyDimNumTables2NewDB(ByVal DB2 As clsDatabase, _
            ByVal bPlus As Boolean, ByVal IDim As Integer, ByVal strNewEleTitles() As String, ByVal NNewElements As Integer) As Boolean
        Dim I, J, K, L, M As Integer
        Dim bCancel As Boolean = False
        Dim Nse(Me.NDim) As Integer
        Dim bst As Boolean
        Dim bEnd As Boolean = False
        Dim bEndRow As Boolean = False
        Dim IEP() As Integer
        Dim AG As Integer
        Dim MeasVal As Double

        Try
            For I = 1 To Me.NDim
                If bPlus Then

                    'if a plus database than we have to establish the selected positions 
                    'and database positions to be what they are in the current database.
                    'This looks a bit strang but we set the selected elements in the new database
                    'to be what they are in the original database so they can be extracted in the correct order.
                    'We then later renumber positions so that they will work properly in the
                    'new database which did not have the new elements
                    Me.EleTabs(I).NseCan = Me.Nse(I)
                    ' The current selection is saved in NseCan and IseCan. SelectAll below
                    ' replaces it and it is restored after the build.
                    ReDim Me.EleTabs(I).IseCan(Me.Nse(I))   'Temporary holder of database positions
                    For J = 1 To Me.Nse(I)
                        Me.EleTabs(I).IseCan(J) = Me.Ise(J, I)
                    Next J
                    Me.SelectAll(I)
                End If
                Nse(I) = Me.Nse(I)            'set Nselected to cover all
                If bPlus And I = IDim Then
                    ' Dimension IDim gets NNewElements extra slots after its existing elements.
                    Nse(I) += NNewElements
                End If
            Next I
            If Not bCancel Then

                For I = 1 To Me.NDim 'write all dimension tables
                    DB2.UpdateStatusText("Building " & Me.DimTit(I) & " Table...", Nse(I))
                    ' The copied attribute columns are 3 to NAtFlds-1, mapped to AttVal(1 to
                    ' NAtFlds-3). Column NAtFlds holds the element type.
                    Dim NAtFlds As Integer = Me.EleTabs(I).NAtFlds - 3
                    Dim AttVal(NAtFlds) As String
                    For J = 1 To Nse(I)
                        Dim et As String
                        Dim AtVal0 As String
                        ' Positions past the existing count take titles from strNewEleTitles
                        ' starting at index 1. They get blank attributes and the Base_Element
                        ' type.
                        If bPlus And I = IDim And J > Me.Nse(I) Then
                            K = J - Me.Nse(I)
                            et = strNewEleTitles(K)
                            AtVal0 = "Base_Element"
                            For L = 1 To NAtFlds
                                AttVal(L) = ""
                            Next L
                        Else
                            et = RQ(Me.Etit(Me.Ise(J, I), I))  'element titles
                            AtVal0 = Me.EleTabs(I).GetAtVal(Me.Ise(J, I), Me.EleTabs(I).NAtFlds).ToString 'element type
                            If AtVal0 = "Calculation" Then
                                ' Stored values are read through DbReadByPos, which computes
                                ' calculations. The copied element therefore carries fixed numbers
                                ' rather than a formula.
                                AtVal0 = "Pre_Calculated"
                            End If

                            For L = 3 To Me.EleTabs(I).NAtFlds - 1 'attributes  if blank leaves blank
                                AttVal(L - 2) = Me.EleTabs(I).GetAtVal(Me.Ise(J, I), L).ToString
                            Next L
                        End If
                        DB2.DimTables(I).Insert(J, et, NAtFlds, AttVal, AtVal0)
                        If bCancel Then Exit For
                        If DB2.UpdateStatusForm(J, Nse(I)) Then
                            bCancel = True
                            Exit For
                        End If
                    Next J
                    If bCancel Then Exit For
                Next I
            End If
            If Not bCancel Then
                Dim Temp As Integer = 1       'total number of numbers
                For I = 1 To Me.NDim
                    Temp *= Me.Nse(I)
                Next I
                DB2.UpdateStatusText("Building Numbers Table...", Temp)

                Dim Prod(MaxDim + 1) As Integer                               'product of final dimension sizes
                Prod(Me.NDim) = 1
                For I = Me.NDim - 1 To 1 Step -1
                    ' These are strides in the new database, counting the new elements. Nse of 3
                    ' and 4 gives Prod 4 and 1, so IEP (2,3) maps to record 3 + 4 = 7.
                    Prod(I) = Prod(I + 1) * Nse(I + 1)
                Next I

                ReDim IEP(Me.NDim)
                For J = 1 To Me.NDim - 1
                    IEP(J) = 1
                Next J
                ' The last index starts at 0, so the first increment yields the first position
                ' (1,...,1).
                IEP(Me.NDim) = 0
                Dim Pos As Integer
                Pos = 0
                bEnd = False
                Do Until bEnd
                    Me.EtGetOutRecPlus(bEnd, IEP, bPlus, Me.Nse(IDim), IDim, MeasVal)
                    If bEnd Then Exit Do
                    ' The record number is rebuilt from the positions rather than counted, because
                    ' the new database can have more elements than the walk visits.
                    Pos = IEP(Me.NDim)                     'Cannot assume interchange is correct
                    For J = 1 To Me.NDim - 1
                        Pos += (IEP(J) - 1) * Prod(J)
                    Next J

                    ' Only non-zero values are stored. DbWriteByPosA inserts a record when none
                    ' exists.
                    If MeasVal <> 0 Then                   'only write non-zero values
                        Try
                            DB2.NumTable.Insert(Pos, DB2.NDim, IEP, MeasVal)
                        Catch ex As Exception
                            MessageBox.Show("Build error encountered.", "Build error encountered.")
                            bCancel = True
                        End Try
                    End If
                    bCancel = DB2.UpdateStatusForm(Pos, Temp) Or bCancel
                    If bCancel Then Exit Do
                Loop
            End If

            Cursor.Current = Cursors.Default

            DB2.fShwStat.HScroll1.Value = MaxRowsIDSort

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show("Exception during MDA Database Build: " & ex.Message, "Problem with Build")
            bCancel = True
        End Try

        DB2.Close()
        'set ste.nsecan with current values of nse as they were wiped out during the build.
        'This allows calcs to be recreated properly.
        If bPlus Then
            For I = 1 To Me.NDim
                Me.NseSet(I, Me.EleTabs(I).NseCan)
                For J = 1 To Me.Nse(I)
                    Me.IseSet(J, I, Me.EleTabs(I).IseCan(J))
                Next J
            Next I
        End If

        CopyDimNumTables2NewDB = bCancel
    End Function

    Sub EtGetOutRecPlus(ByRef bEnd As Boolean, ByVal IElp() As Integer, _
        ByVal bPlus As Boolean, ByVal ILastOldEle As Integer, _
        ByVal IDim As Integer, ByRef MeasVal As Double)

        'This is a replacement of EtGetOutRec that has a different object to IEPut.
        'Data reference number.  Also will not read in new elements
        Dim I, IEP2(Me.NDim) As Integer
        ' This works like an odometer. The last dimension advances fastest, bounded by the current
        ' selection counts, and the end is reached when dimension 1 overflows.
        For I = Me.NDim To 1 Step -1
            IElp(I) += 1
            'If there are elements in this dim we're in the highest
            'dim for which we need to increment, do so
            If IElp(I) <= Me.Nse(I) Then Exit For
            If I = 1 Then                          'reached the end
                bEnd = True
                Exit Sub
            End If
            'still going, reset current dim to start again
            IElp(I) = 1
            'and increment outer elem again
        Next

        'GET VALUE ON READ POS IEP

        MeasVal = 0
        ' Positions past the last existing element of IDim have no stored data, and MeasVal stays
        ' 0.
        If bPlus And IElp(IDim) > ILastOldEle Then
            Exit Sub
        End If
        For I = 1 To Me.NDim
            ' Selection positions are converted to database IDs before reading.
            IEP2(I) = Me.EleTabs(I).IseID(IElp(I))
        Next I

        Me.DbReadByPos(IEP2, MeasVal)

    End Sub

    Sub EditCalcs(ByVal IDim As Integer)
        Me.EleTabs.EditCalcs(IDim)

    End Sub

    Sub DbClose()
        Dim I As Integer

        ' For a non-MDA source, only the open flag is cleared here.
        If Not Me.IsMDA Then
            Me.IDbOpen = 0
            Exit Sub
        End If

        ' mvarNDim stays 0 until DbOpen reads it, so a database that never opened skips the
        ' disposal.
        If mvarNDim > 0 Then             'if these values have been set need to close these connections
            With Me
                For I = 1 To mvarNDim
                    .DTabs(I).Dispose()      'Close the dimension table
                    Me.EleTabs(I).DV = Nothing  'Close the dimension number dataview
                    Me.EleTabs(I).DT = Nothing
                    Call Me.EleTabs(I).cnn.Close()
                    Call Me.EleTabs(I).cnn.Dispose()
                    'Close the dimension number datatable
                Next I
                .DTabs(mvarNDim + 1).Dispose()
            End With
        End If
        DB.Close()

        Me.IDbOpen = 0      '0 pool not open, 1 pool open

    End Sub
  

    Sub DbReadByPos(ByRef IEP() As Integer, ByRef Valu As Double)
        'This can only be a level 1 call.
        'First check to see if we're reading an aggregated
        'or calculated value and call the proper routine to
        'find that value and put it in VAlu

        Dim i As Integer
        Dim bCalcValue As Boolean = False

        If Not Me.IsMDA Then
            Call DBG.DbReadByPos(IEP, Valu)
            Exit Sub
        End If
        If Me.IsMDA Then
            For i = 1 To Me.NDim
                ' The first dimension holding a calculated element, in IDimOrder order, decides
                ' which calculation is evaluated. IDimOrder has the measure and area entries
                ' swapped. Calculated elements in other dimensions are resolved by the recursive
                ' reads inside GetCalcValue.
                If IEP(Me.IDimOrder(i)) > Me.NElmtNonCalc(Me.IDimOrder(i)) Then
                    bCalcValue = True
                    Exit For
                End If
            Next
        End If

        If bCalcValue Then
            ' After Exit For, i still holds the loop index, so IDimOrder(i) is the dimension that
            ' triggered the calculation.
            Me.GetCalcValue(Me.IDimOrder(i), IEP, Valu)
        Else
            Me.DbReadByPosA(IEP, Valu)
        End If

    End Sub

    Sub DbReadByPosA(ByRef IEP() As Integer, ByRef Valu As Double)
        'Within calcuations we always call this.  This is the routine
        'actually reads the database.

        Dim i, Rec As Integer

        Rec = 1
        For i = 1 To Me.mvarNDim
            ' Record numbers are 1-based and use only non-calculated counts. With strides 30, 6
            ' and 1, position (2,3,4) gives 1 + 30 + 12 + 3 = 46. A calculated position would land
            ' on another element's record, so callers must route those through DbReadByPos.
            Rec += (IEP(i) - 1) * Me.mvarNumRecsPerEle(i)
        Next
        Valu = DB.NumTable.Read(Rec)

    End Sub

    Sub DbWriteByPos(ByRef IEP() As Integer, ByRef Valu As Double)
        Dim I As Integer

        'Just checks to see it is being asked to write a
        'calculated value, which of course we can't do.
        Dim bCalcValue As Boolean = False
        'allways read and write back measure as dim 1.  Its always the right dim
        For I = 1 To Me.NDim
            If IEP(Me.IDimOrder(I)) > Me.NElmtNonCalc(Me.IDimOrder(I)) Then
                bCalcValue = True
                Exit For
            End If
        Next

        ' A write to a calculated position is silently ignored.
        If Not bCalcValue Then
            Me.DbWriteByPosA(IEP, Valu)
        End If

    End Sub

    Sub DbWriteByPosA(ByRef IEP() As Integer, ByRef Valu As Double)
        Dim I As Integer
        Dim Vaa As Double
        Dim Rec As Integer
        Rec = 1
        For I = 1 To Me.mvarNDim
            Rec += (IEP(I) - 1) * Me.mvarNumRecsPerEle(I)
        Next
        'no rounding
        If DB.NumTable.Exists(Rec) Then
            DB.NumTable.Update(Rec, Valu)
        Else                                        'for historical data base that may not have all the zeroes.
            Call DB.NumTable.Insert(Rec, mvarNDim, IEP, Valu)
        End If

    End Sub
   
    Sub GetCalcValue(ByVal ICalcDim As Integer, ByRef IEPI() As Integer, ByRef Valu As Double)

        'I think name needs to be changed. Me.CalcIsf probably refers to the first selected element Is.
        'In the attributes case it may not be the first selected element but, what ever attribute the value1
        'attributes holds.
        ' Also what's be aggregated is the items selected for this axis and not all the items of other axis's. 1/04/16

        ' Taken from a simplified form of GetReturnValues 8/28/09

        Dim iSelectedPos As Integer
        Dim I, I1, I2, ICf, Ifrm1 As Integer
        Dim Val1, val2 As Double
        With Me.EleTabs(ICalcDim).Calcs
            Dim cCalc As clsCalculation

            ' IEP is a local copy, so changing positions for the operand reads never alters the
            ' caller's IEPI, which is passed ByRef.
            Dim IEP(Me.NDim + 1) As Integer 'NDim is the highest dimension used in calculations to enter data (NDim1 hold holds the calculation dim
            For I = 1 To Me.NDim    'Create starting Db poistion
                IEP(I) = IEPI(I)
            Next

            ICf = IEPI(ICalcDim) - Me.NElmtNonCalc(ICalcDim) 'convert to calcs only, e,g. 1=first calcluation

            ' The calculation index is the position minus the non-calculated count. With 10 base
            ' elements, position 12 is the second calculation.
            cCalc = .Item(IEP(ICalcDim) - Me.NElmtNonCalc(ICalcDim))          'get current calculation from list
            Valu = 0

            Select Case cCalc.IType
                Case CalcType.Aggregation 'strAggGrp    'ICf <= .Item(IGC).Value1 inside a compound calculation measure may not have any xxx/Other element.  If selected value is less than the Non Other Element
                    ' The element list is built on first use and cached on the calculation. An
                    ' empty list counts as not yet built, so it is fetched again on the next read.
                    If cCalc.List.Count = 0 Then cCalc.GetAggElements(Me.EleTabs(ICalcDim), cCalc.Value1, cCalc.List)
                    If cCalc.List.Count > 0 Then
                        For Each I2 In cCalc.List   'step thru aggreation elements or Other Element if applicable
                            IEP(ICalcDim) = I2
                            ' Reads go back through DbReadByPos, so an aggregated element may
                            ' itself be a calculation in this or another dimension.
                            Me.DbReadByPos(IEP, val2)
                            Valu += val2
                        Next I2
                    End If

                    'Subtraction  4/ 3/13
                Case CalcType.Subtraction
                    If cCalc.List.Count = 0 Then cCalc.GetAggElements(Me.EleTabs(ICalcDim), cCalc.Value1, cCalc.List)
                    If cCalc.List.Count > 0 Then
                        For Each I2 In cCalc.List   'add up elements after the subtraction
                            IEP(ICalcDim) = I2
                            Me.DbReadByPos(IEP, val2)
                            Valu += val2
                        Next I2
                    End If
                    If cCalc.List2.Count = 0 Then cCalc.GetAggElements(Me.EleTabs(ICalcDim), cCalc.Value2, cCalc.List2)
                    If cCalc.List2.Count > 0 Then
                        For Each I2 In cCalc.List2 'subtraction elements to be step thru and subracted from the consolidation of the first part of the calc
                            IEP(ICalcDim) = I2
                            Me.DbReadByPos(IEP, val2)
                            Valu -= val2
                        Next I2
                    End If

                Case CalcType.SumAtribute        'strSumAttCombo    'ICf <= .Item(IGC).Value1 exclude the label attributes 3/27/10
                    'Sum of attributes
                    If cCalc.List Is Nothing OrElse cCalc.List.Count = 0 Then cCalc.List = Me.GetCalcSumAttributeAggList(cCalc, ICalcDim)
                    If cCalc.List.Count > 0 Then
                        For Each I2 In cCalc.List
                            IEP(ICalcDim) = I2
                            Me.DbReadByPos(IEP, val2)
                            Valu += val2
                        Next I2
                    End If

                Case CalcType.SumAtributeCombos   'strSumAttComboByVals      'ICf <= .Item(IGC).Value1
                    ' Sum of Attributes  e.g. sum all the cars with red interior or independent United front seat up and running.
                    If cCalc.List3 Is Nothing OrElse cCalc.List3.Count = 0 Then cCalc.List3 = Me.GetCalcSumAttributeComboAggList(cCalc, ICalcDim)
                    If cCalc.List3.Count > 0 Then   'Sub elements for attributed combo aggregation 3/27/10
                        For Each I2 In cCalc.List3
                            IEP(ICalcDim) = I2
                            Me.DbReadByPos(IEP, val2)
                            Valu += val2
                        Next I2
                    End If

                Case CalcType.Share 'strShare   'ICf <= .Item(IGC).Value1
                    ' The operand is limited to elements before the current calculation, so a
                    ' calculation cannot read itself. The Share result is Val1 / val2 * 100; 25 of
                    ' 200 gives 12.5. A zero denominator leaves Valu at 0.
                    IEP(Me.IMeasDim) = ValIntRange(cCalc.Value1, 1, IEPI(ICalcDim) - 1)
                    Me.DbReadByPos(IEP, Val1)
                    Ifrm1 = ValIntRange(cCalc.Value2, 1, Me.NDim)
                    IEP(Ifrm1) = ValIntRange(cCalc.Value3, 1, Me.NElmtA(Ifrm1))
                    Me.DbReadByPos(IEP, val2)
                    If Math.Abs(val2) > 0 Then
                        Valu = Val1 / val2 * 100.0

                    End If

                Case CalcType.PercentDifference 'strPerDif     'ICf <= .Item(IGC).Value1
                    IEP(Me.IMeasDim) = ValIntRange(cCalc.Value1, 1, IEPI(ICalcDim) - 1)
                    Me.DbReadByPos(IEP, Val1)
                    Ifrm1 = ValIntRange(cCalc.Value2, 1, Me.NDim)
                    IEP(Ifrm1) = ValIntRange(cCalc.Value3, 1, Me.NElmtA(Ifrm1))
                    Me.DbReadByPos(IEP, val2)
                    If Math.Abs(val2) > 0 Then
                        ' (110 - 100) / 100 * 100 gives 10.
                        Valu = (Val1 - val2) / val2 * 100.0
                    End If

                Case CalcType.PercentDifferencePerviousPeriod 'strPerDifByPerPrv    'ICf <= .Item(IGC).Value1
                    IEP(Me.IMeasDim) = ValIntRange(cCalc.Value1, 1, IEPI(ICalcDim) - 1)
                    Me.DbReadByPos(IEP, Val1)
                    Ifrm1 = ValIntRange(cCalc.Value2, 1, Me.NDim)
                    I1 = ValIntRange(cCalc.Value3, 1, Me.NElmtA(Ifrm1))
                    ' The base is Value3 positions earlier in dimension Value2. For example,
                    ' period 5 with Value3 = 1 reads period 4. If that falls before the first
                    ' element, the result stays 0.
                    IEP(Ifrm1) -= I1
                    If IEP(Ifrm1) < 1 Then Exit Sub
                    Me.DbReadByPos(IEP, val2)
                    If Math.Abs(val2) > 0 Then
                        Valu = (Val1 - val2) / val2 * 100.0
                    End If

                Case CalcType.SumAllSelected 'strSumAllSelInInx     'ICf <= .Item(IGC).Value1
                    For I = 1 To Me.Nse(ICalcDim)                   'also need to sum local selected values.  Like data of just the weeks in this quarter.
                        IEP(ICalcDim) = Me.IDBP(Me.Ise(I, ICalcDim), ICalcDim)
                        ' Only selected elements whose database position lies before this
                        ' calculation are summed, for example the weeks preceding a quarter total.
                        If IEP(ICalcDim) < IEPI(ICalcDim) Then
                            Me.DbReadByPos(IEP, val2)
                            Valu += val2
                        End If
                    Next I

                Case CalcType.AccumAnElement 'strAccumAnElm    'ICf <= .Item(IGC).Value2
                    IEP(ICalcDim) = ValIntRange(cCalc.Value1, 1, IEPI(ICalcDim) - 1)  'Ln dev measure
                    Ifrm1 = ValIntRange(cCalc.Value2, 1, Me.NDim)                         'Area dimension
                    ' This is a running total over the selection order of dimension Value2. It
                    ' stops after the element matching the current position. If that element is
                    ' not selected, all selected elements are summed.
                    For I = 1 To Me.Nse(Ifrm1)
                        IEP(Ifrm1) = Me.IDBP(Me.Ise(I, Ifrm1), Ifrm1)
                        Me.DbReadByPos(IEP, val2)
                        Valu += val2
                        If IEP(Ifrm1) = IEPI(Ifrm1) Then Exit Sub
                    Next I

                Case CalcType.Multilply 'strMult   'ICf <= .Item(IGC).Value1
                    Ifrm1 = ValIntRange(cCalc.Value1, 1, Me.NDim)
                    'removed Me.NElmtNonCalc from next line 5/25/08...this wasn't right
                    IEP(Ifrm1) = ValIntRange(cCalc.Value2, 1, IEPI(Ifrm1) - 1)
                    Me.DbReadByPos(IEP, Valu)
                    I1 = ValIntRange(cCalc.Value3, 1, IEPI(Ifrm1))                 'current element limited to scrolling dim element
                    ' The second operand is used only when it lies strictly before the current
                    ' position. Otherwise the result is the first operand alone.
                    If I1 < IEPI(Ifrm1) Then                           '8/23/07 changed to IEPI
                        IEP(Ifrm1) = I1
                        Me.DbReadByPos(IEP, val2)
                        'take product of the base element and next to base element
                        Valu *= val2
                    End If
                    ' Value4 is an optional scale factor. It is applied only when it is numeric
                    ' and not the text "1.0".
                    If cCalc.Value4 <> "1.0" And IsNumeric(cCalc.Value4) Then
                        Dim tmp As Double = ValDbl(cCalc.Value4)     'move number value 10/27/10
                        Valu *= tmp
                    End If

                Case CalcType.Division   'strDiv
                    Ifrm1 = ValIntRange(cCalc.Value1, 1, Me.NDim)
                    'removed Me.NElmtNonCalc from next line 5/25/08...this wasn't right
                    IEP(Ifrm1) = ValIntRange(cCalc.Value2, 1, IEPI(Ifrm1) - 1)
                    Me.DbReadByPos(IEP, Valu)
                    I1 = ValIntRange(cCalc.Value3, 1, IEPI(Ifrm1))                 'current element limited to scrolling dim element
                    If I1 < IEPI(Ifrm1) Then                           '8/23/07 changed to IEPI
                        IEP(Ifrm1) = I1
                        Me.DbReadByPos(IEP, val2)
                        ' A zero divisor yields 0 rather than an infinity or NaN.
                        If Math.Abs(val2) > 0 Then
                            Valu /= val2
                        Else
                            Valu = 0
                        End If
                    End If
                    If cCalc.Value4 <> "1.0" And IsNumeric(cCalc.Value4) Then
                        Dim tmp As Double = ValDbl(cCalc.Value4)
                        Valu *= tmp
                    End If


                Case Else

            End Select

        End With
    End Sub

    Function GetCalcSumAttributeAggList(ByVal Calc As clsCalculation, ByVal ICalcDim As Integer) As ArrayList
        'Index on attributes not on values.  Summing base elements only 11/16/10

        Dim AggList As New ArrayList
        Dim cmd As String = "Select " & AddBraket(Me.DimTit(ICalcDim) & "_ID") & " from " & _
            AddBraket(Me.DimTit(ICalcDim)) & " Where " & _
            AddBraket(Calc.Value1) & " = '" & _
            FixSQLConst(Calc.Value2) & "' and MDA_Element_Type='Base_Element' "
        Dim drRow As DataRow
        Dim dtL As DataTable = DB.GetTab(cmd, "Calcs")    'gets ID's of those whose value meet the required value

        If dtL.Rows.Count > 0 Then
            For Each drRow In dtL.Rows
                AggList.Add(drRow.Item(0))     'add ID numbers of those that meet criteria to this list
            Next drRow
        End If

        Return AggList
    End Function

    Function GetCalcSumAttributeComboAggList(ByVal Calc As clsCalculation, ByVal ICalcDim As Integer) As ArrayList
        Dim Si As Integer
        Dim GetCalcSumAttributeS1ComboByS2Vals As New ArrayList
        Dim cmd As String = "Select " & AddBraket(Me.DimTit(ICalcDim) & "_ID") & " from " & _
            AddBraket(Me.DimTit(ICalcDim)) & " Where " & _
            "MDA_Element_Type='Base_Element' and "
        If Calc.List.Count = 0 Then Calc.GetAtrComboValues(Me.EleTabs(ICalcDim).cnn, Calc.Value1, Calc.List)
        If Calc.List2.Count = 0 Then Calc.GetAtrComboValues(Me.EleTabs(ICalcDim).cnn, Calc.Value2, Calc.List2)
        ' List holds column names and List2 holds the matching values, paired by index. List2 must
        ' have at least as many items as List.
        For Si = 0 To Calc.List.Count - 1
            cmd &= AddBraket(Calc.List.Item(Si).ToString) & " = '" & _
                FixSQLConst(Calc.List2.Item(Si).ToString) & "' and "
        Next Si
        ' This removes the final "and " and leaves a trailing space. With an empty List, it strips
        ' the "and " after the Base_Element test, leaving a valid query.
        cmd = cmd.Remove(cmd.Length - 4)
        'drop trailing 'and'
        Dim drRow As DataRow
        Dim dtL As DataTable = DB.GetTab(cmd, "Calcs")  'gets ID's of all combos 
        'of values in attributes specified by Calc.Value1 and the corresponding values are in Attribturtes specified by Calc.Value2
        If dtL.Rows.Count > 0 Then
            For Each drRow In dtL.Rows
                GetCalcSumAttributeS1ComboByS2Vals.Add(drRow.Item(0))
            Next drRow
        End If
        Return GetCalcSumAttributeS1ComboByS2Vals
    End Function

    Function Nse(ByVal IDDm As Integer) As Integer
        If IDDm > 0 And IDDm <= Me.NDim Then
            If Not Me.IsMDA Then
                Nse = Me.DBG.Nse(IDDm)
            Else
                Nse = Me.EleTabs(IDDm).Nse
            End If
        Else
            ' Out-of-range dimensions report no selected elements.
            Nse = 0
        End If
        Return Nse

    End Function

    Sub NseSet(ByVal IDDm As Integer, ByVal IVal As Integer)
        If Not Me.IsMDA Then
            Call Me.DBG.NseSet(IDDm, IVal)
        Else
            ' Indexes beyond the loaded element tables are ignored.
            If IDDm <= Me.EleTabs.Count Then
                Me.EleTabs(IDDm).Nse = IVal
            End If
        End If
    End Sub

    Sub IseFSet(ByVal IEEl As Integer, ByVal IDDm As Integer, _
        ByVal ISet As Integer)

        'Sets the Select Flag of base element data element.
        If Not Me.IsMDA Then                                           ' 12/26/08
            Call Me.DBG.IsefSet(IEEl, IDDm, ISet)
        Else
            ' Any non-zero ISet counts as set.
            Me.EleTabs(IDDm).IseF(IEEl) = (ISet <> 0)
        End If
        'set flag with true or false 8/14/06

    End Sub

    Sub SetZeroSel(ByVal IDim As Integer)
        Me.EleTabs(IDim).SetZeroSel()

    End Sub

    Sub SelectAll(ByVal IDim As Integer)

        If IDim < 1 Or IDim > Me.NDim Then Exit Sub 'fix 3/30/13
        Dim I As Integer
        For I = 1 To Me.NElmtA(IDim)
            Me.IseSet(I, IDim, I)
            Me.IseFSet(I, IDim, 1)
        Next I
        Me.NseSet(IDim, Me.NElmtA(IDim))
    End Sub

    Function IsePos(ByVal IEle As Integer, ByVal IDim As Integer) As Integer
        'Changed at least for MDA 1/17/12
        'code unfound element as zero
        Dim I As Integer
        ' Returns 0 when the element is not in the current selection.
        IsePos = 0
        For I = 1 To Me.Nse(IDim)
            If Me.Ise(I, IDim) = IEle Then
                IsePos = I
                Exit For
            End If
        Next
    End Function

    Sub IseSet(ByVal IElePos As Integer, ByVal IDDm As Integer, _
               ByVal IEleSet As Integer)
        'Sets the data base position of the iELEpOS selected element of dimension
        'IDDM to the data base position IELeSet.

        If Not Me.IsMDA Then
            Me.DBG.IseSet(IElePos, IDDm, IEleSet)
        Else
            Me.EleTabs(IDDm).Ise(IElePos) = IEleSet
        End If

    End Sub

    Private Sub FlgDimTyps()
        Dim iDim As Integer
        Dim ISum(MaxDim + 1) As Integer
        Dim ST As String

        'FlgDimTyps sets the global variables that identify
        'the variable dimension number for the 4 standard
        'dimensions: area, branch, time and measure.  These
        'variables must already be put into common namespace
        'by FIletypeCommon or other standard IntChk file.

        'The variables set here are IAreaDim, IBrnDim, ITimeDim
        'and IMeasDim.  The statement below initializes these
        'variables to go out of the possible range of values in
        'case the database does not have one or more of the
        'standard dimensions.
        IAreaDim = -1
        IBrnDim = -2
        ' Missing roles get distinct negative placeholders, -1, -2, -(NDim-1) and -NDim, so each
        ' would map to a different dimension.
        IMeasDim = -(Me.NDim - 1)
        ITimeDim = -Me.NDim

        'Next assume that DimTit() is already filled and test the contents
        'of the 4 characters of each dimension title to see if it matches
        'one of the standard dimension identifiers (TIME, DATE, MEAS) and if
        'so, fill the appropriate variables.  Actually, the program can handle
        'the Area only being the first three characters (GEO) but the Brn only
        'being 4 characters (BRAN).

        For iDim = 1 To Me.NDim                'for all dimensions
            If Len(Me.DimTit(iDim)) >= 4 Then
                ST = Me.DimTit(iDim).ToUpper.Substring(0, 4)        'compare upper case of first 4 characters of Dim_Title
                If ST = "TIME" Or ST = "DATE" Then
                    ITimeDim = iDim
                End If
                If ST = "MEAS" Or ST = "CALC" Then
                    IMeasDim = iDim
                End If
                If ST = "AREA" Then
                    IAreaDim = iDim
                End If
                If ST = "BRAN" Then
                    IBrnDim = iDim
                End If
            End If
            If Len(DimTit(iDim)) >= 3 Then
                If Mid(UCase(Me.DimTit(iDim)), 1, 3) = "GEO" Then
                    IAreaDim = iDim
                End If
            End If
            If Len(DimTit(iDim)) >= 6 Then
                If Mid(UCase(Me.DimTit(iDim)), 1, 6) = "MARKET" Then
                    IAreaDim = iDim
                End If
            End If
        Next iDim

        'ISum is used to verify that no dimension is given two
        'or more identifiers.  That would be an error.  For example,
        'a model must have a unique dimension to be the measure dimension, and
        'one that is different from the time dimension and others.  If a
        'dimension is identified as both measure and time dimension, the
        'time dimension identification is stripped (the assumption is that
        'the model has three time variables, one for period, so identified,
        'one for quarter of the period and the final one specifies the year
        'of the period/quarter values.

        'The test here is simple.  The identifiers are negative values.
        'The time identifier is the largest, the brn the next largest,
        'etc.  If two dims are both identified as the same identifier,
        'one of them is changed or deliberately put out of range to
        'result in an error in the calc routines.

        'start with all zeros

        Dim I As Integer

        If IAreaDim > 0 Then ISum(IAreaDim) = 1
        If IBrnDim > 0 Then ISum(IBrnDim) = 1
        If IMeasDim > 0 Then ISum(IMeasDim) = 1
        If ITimeDim > 0 Then ISum(ITimeDim) = 1
        'If two or more dims specified for Area, change to make unique
        If IAreaDim < 0 And ISum(Math.Abs(IAreaDim)) = 1 Then
            For I = 1 To Me.NDim
                If ISum(I) = 0 Then
                    ISum(I) = 1
                    IAreaDim = I
                    Exit For
                End If
            Next I
        End If
        If IBrnDim < 0 And ISum(Math.Abs(IBrnDim)) = 1 Then
            For I = 1 To Me.NDim
                If ISum(I) = 0 Then
                    ISum(I) = 1
                    IBrnDim = I                                'change to make unique
                    Exit For
                End If
            Next I

        End If
        If IMeasDim < 0 And ISum(Math.Abs(IMeasDim)) = 1 Then
            For I = 1 To Me.NDim                    'solution changes the dimension which has the value by going out of dim
                If ISum(I) = 0 Then
                    ISum(I) = 1
                    IMeasDim = I
                    Exit For
                End If
            Next I
        End If
        If ITimeDim < 0 And ISum(Math.Abs(ITimeDim)) = 1 Then
            For I = 1 To Me.NDim
                If ISum(I) = 0 Then
                    ISum(I) = 1
                    ITimeDim = I
                    Exit For
                End If
            Next I
        End If

        ' Any role still negative falls back to its placeholder index. If no dimension was free,
        ' two roles can end up sharing one dimension.
        IAreaDim = Math.Abs(IAreaDim)
        IBrnDim = Math.Abs(IBrnDim)
        IMeasDim = Math.Abs(IMeasDim)
        ITimeDim = Math.Abs(ITimeDim)


    End Sub

    Sub Present(ByVal Mode As Integer, ByVal IDm As Integer)
        ' ISelat2Display is set before Present runs.
        Me.EleTabs.ISelat2Display = IDm
        Me.EleTabs.Present(Mode, IDm)
    End Sub

    Default Property Calcs(ByVal IDim As Integer) As Collection
        Get
            Return Me.EleTabs(IDim).Calcs
        End Get

        Set(ByVal value As Collection)
            Me.EleTabs(IDim).Calcs = value
        End Set
    End Property

    ReadOnly Property NElmtA(ByVal I As Integer) As Integer

        Get
            ' Out-of-range dimensions report one element, so products of counts stay non-zero.
            If I < 1 Or I > Me.NDim Then
                Return 1
            End If
            If Not Me.IsMDA Then
                Return Me.DBG.NElmt(I)
            End If
            Return Me.EleTabs(I).NElmt

        End Get
    End Property

    Property FullName() As String
        Get
            Return mvarFullName
        End Get
        Set(ByVal value As String)
            mvarFullName = value
        End Set
    End Property

    Property Name() As String
        Get
            Return mvarName
        End Get
        Set(ByVal value As String)
            mvarName = value
        End Set
    End Property

    Property Directory() As String
        Get
            Return mvarDirectory
        End Get
        Set(ByVal value As String)
            mvarDirectory = value
        End Set
    End Property

    Property MaxTitLen() As Integer
        Get
            Return mvarMaxTitLen
        End Get
        Set(ByVal value As Integer)
            mvarMaxTitLen = value
        End Set
    End Property

    ReadOnly Property MaxInDim() As Integer
        Get
            Dim I As Integer
            MaxInDim = Me.NElmtA(1)
            For I = 2 To Me.NDim
                If MaxInDim < Me.NElmtA(I) Then MaxInDim = Me.NElmtA(I)
            Next I
        End Get

    End Property

    Property NDim() As Integer
        Get
            If Not Me.IsMDA Then
                Return Me.DBG.NDim
            Else
                Return mvarNDim

            End If
        End Get

        Set(ByVal value As Integer)
            mvarNDim = value
        End Set
    End Property

    Property NElmtNonCalc(ByVal I As Integer) As Integer
        Get
            ' Out-of-range dimensions report 1, so stride products are not zeroed.
            If I > Me.NDim Or I < 1 Then
                Return 1
            End If
            If Not Me.IsMDA Then
                Return Me.DBG.NElmt(I)
            Else
                Return Me.mvarNElmtNonCalc(I)
            End If

        End Get
        Set(ByVal Value As Integer)
            ' Out-of-range assignments are ignored.
            If I <= Me.NDim And I > 0 Then
                Me.mvarNElmtNonCalc(I) = Value
            End If
        End Set
    End Property

    Property NumRecsPerEle(ByVal I As Integer) As Integer
        Get
            Return Me.mvarNumRecsPerEle(I)
        End Get
        Set(ByVal vData As Integer)
            Me.mvarNumRecsPerEle(I) = vData
        End Set
    End Property

    Function Etit(ByVal IEEl As Integer, ByVal IDim As Integer) _
            As String

        If Not Me.IsMDA Then
            Etit = Me.DBG.Etit(IEEl, IDim)
        Else
            Etit = Me.EleTabs(IDim).FullTitle(IEEl)
        End If
        '10/27/06

    End Function

    Function EtitChange(ByVal IEEl As Integer, ByVal IDim As Integer, ByVal NewEtit As String) As Boolean
        EtitChange = Me.EleTabs(IDim).TitleChange(IEEl, NewEtit)
    End Function

    Function EtitDBP(ByVal IEEl As Integer, ByVal IDim As Integer) _
            As String
        'Returns element title at base element data base position iEel
        'of dimension idim

        If Not Me.IsMDA Then
            EtitDBP = Me.DBG.EtitDBP(IEEl, IDim)
        Else
            EtitDBP = Me.EleTabs(IDim).IDFullTitle(IEEl)
        End If
    End Function

    Function Display(ByVal IEEl As Integer, ByVal IDim As Integer) As String
        If Not Me.IsMDA Then
            Display = Me.DBG.Display(IEEl, IDim)
        Else
            Display = Me.EleTabs(IDim).Display(IEEl)
        End If
    End Function

    Function IseDBP(ByVal IEle As Integer, ByVal IDim As Integer) As Integer

        'Returns the selected element position in the specified Dim
        'where the element has the database position Iele in that Dim.

        If Not Me.IsMDA Then
            Return Me.DBG.IseDBP(IEle, IDim)
        End If

        ' Out-of-range dimensions return 0.
        If IDim > 0 And IDim <= Me.NDim Then
            IseDBP = Me.IDBP(Me.EleTabs(IDim).Ise(IEle), IDim)


        End If

    End Function

    Function IDBP(ByVal IEle As Integer, ByVal IDim As Integer) As Integer
        'changed to id for numeric element order and not scrolling set order number.
        Return Me.EleTabs(IDim).ID(IEle)

    End Function

    Function Ise(ByVal IEEl As Integer, ByVal IDDm As Integer) _
    As Integer

        'Returns the database number of the selected base element.
        'IEEl is better named IEle and returns the data base number of the Iele selected element.
        If Not Me.IsMDA Then
            Ise = Me.DBG.Ise(IEEl, IDDm)
        Else
            ' Out-of-range dimensions return 0 in MDA mode.
            If IDDm > 0 And IDDm <= Me.NDim Then
                Ise = Me.EleTabs(IDDm).Ise(IEEl)
            End If
        End If


    End Function

    Function IseF(ByVal IEEl As Integer, ByVal IDDm As Integer) _
    As Integer

        'Returns the Selection Flag of base element data base element.
        'IEEl is better named IEle and returns the data base number of the
        '    Iele selected element.
        'This reflects that dont know it's selected or not but, just what whether the selection has been set or Not.
        'Note: if data has changed since last cnn it will be readjusted 11/9/13
        IseF = CInt(Me.EleTabs(IDDm).IseF(IEEl))
    End Function

End Class
End Namespace
