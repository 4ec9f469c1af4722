' Builds a multidimensional database from a source DataTable loaded by ShowCreateTableForms or
' SetCreateTableForms. CreateMDA runs MDABuildSetup, which takes the dimension and measure choices
' from frmMDABuilder. It can then pick attribute fields per dimension, sorts the rows through
' DoNewSort and SetSort, and writes either a Jet file through ADOX and ADODB or a SQL Server
' database. Both back ends get the same tables: Dimensions, one table per dimension, a Numbers
' fact table and two calculation tables. State lives in public fields shared with the forms, loop
' counters included, and most steps return True for failure or cancel.
Option Strict Off
Option Explicit On
Imports EvroVan

Partial Public Class clsMDABuilder
    ''' <summary>
    ''' When True, CreateMDA refuses any source table with more rows than NLimitedVersionRecs.
    ''' </summary>
    Public bLimitedVersion As Boolean = False
    Public NLimitedVersionRecs As Int32 = 3000
    Public ds As New clsDataSource
    Public MDAOutDBI As New clsDBAccessInfo
    Public Helpfile As String
    Public HP As New System.Windows.Forms.HelpProvider

    ''' <summary>
    ''' Upper bound of every per-dimension array; index 0 is left unused, so at most seven
    ''' dimensions fit, the added Measures dimension included.
    ''' </summary>
    Public Const MaxDim As Integer = 7
    ''' <summary>
    ''' Marker values stored for measure cells read as NA or ND; GetValFromTableRow shifts a real
    ''' value equal to either one slightly down so it cannot be taken for a marker.
    ''' </summary>
    Public Const VALNA As Integer = -128
    Public Const VALND As Integer = -256

    ''' <summary>
    ''' NMeasSel is the number of chosen measures, MeasSel(i) the source field number of measure i
    ''' and MeasTit(i) its title. MeasTyp, MeasVal, MeasAdd and MeasNAND are resized by the fill
    ''' step to NElmt(NDim), the element count of the last dimension.
    ''' </summary>
    Public NMeasSel As Integer
    Public MeasTit() As String
    Public MeasSel() As Integer
    Public MeasTyp() As Integer
    Public MeasVal() As Double
    Public MeasAdd() As Double      '   Temp Numeric Measure Values Array
    Public MeasNAND() As Boolean   ' NA/ND Flags for Measure Values

    Public NDimFld As Integer
    Public MaxNElmt As Integer
    Public strFlds() As String
    Public Tit As String            '   Used In Building MDA Meas Tables
    Public LastTit() As String

    ''' <summary>
    ''' Progress form shown during the build; its INTERUPT flag is how UpdateStatusForm reports that
    ''' the user asked to stop.
    ''' </summary>
    Public fShwStat As frmShwStat
    Public VALL As Double
    Public PER As Double
    Public IRtn As Integer
    Public IDBFunc As Integer
    Public IMode As Integer
    Public IPOS As Integer
    Public IRow As Integer
    Public IFld As Integer
    ''' <summary>
    ''' IElp(d) holds the 1-based element ID of the current row group in dimension d; TableGetOutRec
    ''' sets entries 1 to NDim-1, and the fill loop sets the last one.
    ''' </summary>
    Public IElp() As Integer
    Public NDTFlds As Integer

    Public Nelmta(MaxDim) As Integer
    Public NOutRecs As Integer
    Public IAccRec As Integer
    Public rw As DataRow
    ''' <summary>
    ''' DataTbl is the loaded source table and DV the sorted view over it that GetAtVal reads by
    ''' 1-based row number.
    ''' </summary>
    Public DataTbl As DataTable
    Public DV As DataView

    ''' <summary>
    ''' AttrSel(j, d) is the source field number of the j-th attribute chosen for dimension d, and
    ''' NAttrSel(d) is their count. Both are sized in MDABuildSetup after the builder form has fixed
    ''' NDim.
    ''' </summary>
    Public NAttrSel() As Integer
    Public AttrSel(,) As Integer
    Public NAccRec As Integer
    Public IPercent As Integer
    Public IDBSize As Integer
    Public IWritRec As Integer

    ''' <summary>
    ''' Shared loop counters: several methods loop with For Me.I or Me.J. Any method called inside
    ''' such a loop must use its own local counters, as TableGetOutRec and FindDimensionalAttributes
    ''' do, or it would move the caller's loop.
    ''' </summary>
    Public I As Integer
    Public J As Integer
    Public K As Integer
    Public L As Integer
    Public bEnd As Boolean = False

    Public strCnn As String

    ''' <summary>
    ''' NDim counts dimensions, including the added Measures dimension when bAddMeasureDim is set,
    ''' and NElmt(d) is the number of distinct elements in dimension d. The fill methods compute
    ''' place values in a local IX of the same shape rather than in this field.
    ''' </summary>
    Public NDim As Integer = 0
    Public NElmt(MaxDim) As Integer
    Public IX(MaxDim) As Integer
    Public MaxTitLen As Integer = 40

    Public DimTitIn(MaxDim) As String
    Public DimTit(MaxDim) As String         '   Dimension Title
    Public IDimFld(MaxDim) As Integer       '   Field Num Holder for Dimension Elements

    Public bUseETSortAtrs As Boolean = False

    ''' <summary>
    ''' When True, the last dimension is a generated Measures dimension with one element per chosen
    ''' measure, rather than a source field.
    ''' </summary>
    Public bAddMeasureDim As Boolean = True

    ''' <summary>
    ''' Any other nonzero value takes, without asking, every field that FindPossibleAttributeFields
    ''' reports for each dimension.
    ''' </summary>
    Public IDimensionalAttributesOption As Integer = 0
    '   0 - none - can add extra number fields in the dimensions if requested.
    '   2 - as selected.
    '   3 - Always Use set. More than 1 value may occur for a dimension element.

    Public bPossibleAttr() As Boolean   '   used for determining possible automatic attributes.
    ''' <summary>
    ''' IAvailAttrFld lists the field numbers offered as attributes for the dimension being
    ''' examined, and NAvailAttrFld is their count. AtFldTit and AtFldTyp give each source field's
    ''' title and type code, in the codes ISetFldTyp returns, as StrV2 and GetValFromTableRow read
    ''' them.
    ''' </summary>
    Public IAvailAttrFld() As Integer
    Public NAvailAttrFld As Integer
    Public AtFldTit() As String
    Public AtFldTyp() As Integer
    Public NSrc As Integer
    ''' <summary>
    ''' EleTit(e, d) holds the distinct element titles of dimension d in view-sort order, and
    ''' ITit(e, d) the position each title had in that order. SortCWB later reorders both together,
    ''' so afterwards ITit maps a string-sorted slot back to the element ID already written to the
    ''' dimension table.
    ''' </summary>
    Public EleTit(,) As String
    Public ITit(,) As Integer

    ''' <summary>
    ''' When True, date fields are grouped by day: SetSort truncates the stored dates and StrV2
    ''' renders them as yyyy/MM/dd.
    ''' </summary>
    Public bDateTrunc As Boolean = True

    Public NAtrSrt As Integer = 0
    Public IAtrSrt() As Integer
    Public IAtrPosinTab() As Integer

    Public Pref As PrefClass

    Public Sub Init(ByVal Pref2 As PrefClass)
        Pref = Pref2
    End Sub

    ''' <summary>
    ''' Interactive path: shows the source selector form first, then the SQL form that fills
    ''' DataTbl. The result is True only when both dialogs end with OK; an exception shows a message
    ''' and gives the default False.
    ''' </summary>
    Public Function ShowCreateTableForms() As Boolean
        Try
            Dim bRet As Boolean = False
            Dim f As New frmDBSelector
            f.ds = ds
            f.MDABuilder = Me
            f.DisableET = True
            If f.ShowDialog = DialogResult.OK Then
                Dim f2 As New frmCreateTableFromSql
                f2.MDABuilder = Me
                ' For Excel the SQL box is prefilled with a query over the whole worksheet and
                ' tested at once, so the user sees its result before confirming.
                If ds.dsInfo.IDatabaseType = 3 Then     ' Excel
                    f2.txtSql.Text = "SELECT * FROM [" & ds.WorkSheetName & "$]"
                    f2.btnTestSql.PerformClick()
                End If
                bRet = (f2.ShowDialog = DialogResult.OK)
            End If
            f.Dispose()
            Return bRet
        Catch ex As Exception
            MessageBox.Show("Database Open/Query Exception: " & ex.Message)
        Finally
            If Not ds.Dbo.bDBOpen Then
                ds.Dbo.CloseDB()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Non-interactive path driven by saved connection settings: copies them into the data source,
    ''' opens it by type, then loads DataTbl from the saved default query. It falls back to
    ''' ShowCreateTableForms when the source did not open. When there is no query or the query
    ''' fails, it shows the SQL form and returns that form's OK result.
    ''' </summary>
    Public Function SetCreateTableForms(ByVal dsDBI As clsDBAccessInfo) As Boolean
        Try
            dsDBI.CopyTo(ds.dsInfo)
            If dsDBI.IDatabaseType = 1 Then             ' Access
                ds.dsInfo.IDatabaseType = 1
                ' An Access source is opened only when a file path is set; an empty path leaves it
                ' closed, which sends control to the interactive forms below.
                If Len(ds.dsInfo.strDbFile) Then
                    ds.OpenDataSource()
                End If
            ElseIf dsDBI.IDatabaseType = 2 Then         ' SQL Server
                ds.dsInfo.IDatabaseType = 2
                ds.OpenDataSource()
            ElseIf dsDBI.IDatabaseType = 3 Then         ' Excel
                ds.dsInfo.IDatabaseType = 3
                ds.OpenDataSource()
                ' For Excel the saved query is replaced by a whole-worksheet select on the sheet
                ' the data source reports.
                dsDBI.strDefQuery = "SELECT * FROM [" & ds.WorkSheetName & "$]"
            End If
            If Not ds.Dbo.bDBOpen Then
                Return ShowCreateTableForms()
            End If
            If dsDBI.strDefQuery.Length > 0 Then
                If GlbSubs.OpenTable(dsDBI.strDefQuery, DataTbl, ds.Dbo.cnn) Then
                    Return True
                Else
                    ' Clearing the failed query makes the next block show the SQL form instead.
                    dsDBI.strDefQuery = ""
                End If
            End If
            If dsDBI.strDefQuery.Length = 0 Then
                Dim f2 As New frmCreateTableFromSql
                f2.MDABuilder = Me
                If ds.dsInfo.IDatabaseType = 3 Then     ' Excel
                    f2.txtSql.Text = "SELECT * FROM [" & ds.WorkSheetName & "$]"
                    f2.btnTestSql.PerformClick()
                End If
                Return (f2.ShowDialog = DialogResult.OK)
            End If
        Catch ex As Exception
            MessageBox.Show("Database Open/Query Exception: " & ex.Message)
        Finally
            If Not ds.Dbo.bDBOpen Then
                ds.Dbo.CloseDB()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns True on success, unlike MDABuildSetup, whose True means failure. The output settings
    ''' are copied into MDAOutDBI first because the build reads only that field, and they are copied
    ''' back to newMDADBI whether or not the build failed.
    ''' </summary>
    Public Function CreateMDA(ByVal InitMDADBI As clsDBAccessInfo, ByRef newMDADBI As clsDBAccessInfo) As Boolean
        Dim title As String = "MDAccess"

        InitMDADBI.CopyTo(MDAOutDBI)

        ' The size check runs before any form opens, so an oversized table in the limited version
        ' stops with one message and returns False.
        If bLimitedVersion And DataTbl.Rows.Count > NLimitedVersionRecs Then
            System.Windows.Forms.MessageBox.Show("The Table Sizes processed by the Limited Version of " & title & vbCrLf & _
                                                "are restricted to " & NLimitedVersionRecs.ToString & " records." & vbCrLf & vbCrLf & _
                                                "The table sizes processed by the Release Version of " & title & vbCrLf & _
                                                "will depend upon the resources available on the computer." & vbCrLf & vbCrLf & _
                                                "To obtain a copy of the Release Version, " & vbCrLf & _
                                                "please see the information on the Fabrikam web site. " & vbCrLf & vbCrLf & _
                                                "www.SelroRex.example." & vbCrLf & vbCrLf & _
                                                "Thank you for your interest in " & title & "." & vbCrLf & vbCrLf, _
                "Limited Version Table Size Exceeded", System.Windows.Forms.MessageBoxButtons.OK)
            Return False
        End If
        Dim bFailed As Boolean = MDABuildSetup()
        MDAOutDBI.CopyTo(newMDADBI)
        If bFailed Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Opens the help file at the keyword index entry for the given subject, with the form as
    ''' owner.
    ''' </summary>
    Public Sub ShowHelp(ByVal frm As System.Windows.Forms.Form, ByVal strIndexSubject As String)
        HP.HelpNamespace = Me.Helpfile
        Help.ShowHelp(frm, HP.HelpNamespace, HelpNavigator.KeywordIndex, strIndexSubject)
    End Sub

    ''' <summary>
    ''' Returns True on cancel or failure. The order matters: counts come from DataTbl, and the
    ''' builder form sets the dimension and measure choices and NDim. Only then can AttrSel and
    ''' NAttrSel be sized, attributes found, rows sorted and the database written.
    ''' </summary>
    Public Function MDABuildSetup() As Boolean
        Dim bFailure As Boolean

        NDTFlds = DataTbl.Columns.Count
        NSrc = DataTbl.Rows.Count

        ' Preserve keeps any titles and selections from an earlier build on this instance while
        ' fitting the arrays to the current field count.
        ReDim Preserve MeasTit(NDTFlds)
        ReDim Preserve MeasSel(NDTFlds)
        NDim = 0
        ' Values are grouped case-sensitively, so every sort of the source rows must be too.
        DataTbl.CaseSensitive = True
        Dim f As New frmMDABuilder(Me)
        f.Setup()
        ' Cancelling the builder form counts as failure, and nothing has been written yet.
        If f.ShowDialog() <> DialogResult.OK Then Return True
        ' Sized after the form has set NDim: rows are indexed by attribute slot up to the field
        ' count, and columns by dimension.
        ReDim AttrSel(NDTFlds, NDim)
        ReDim NAttrSel(NDim)
        fShwStat = New frmShwStat
        UpdateStatusText("Begin Build...", DataTbl.Rows.Count)
        ' Any nonzero option enables the attribute search. With option 0 every dimension keeps
        ' zero attributes, because the ReDim above has just cleared NAttrSel.
        If IDimensionalAttributesOption Then
            bFailure = FindDimensionalAttributes()
            If bFailure Then Return True
        End If

        DoNewSort()
        ' IDatabaseType 1 writes a Jet file; every other value goes to SQL Server.
        If MDAOutDBI.IDatabaseType = 1 Then         ' Access
            bFailure = MDAAccessBuildDatabase()
        Else
            bFailure = MDASSBuildDatabase()
        End If
        Return bFailure
    End Function

    ''' <summary>
    ''' Decides the attribute fields for each dimension except the added Measures one, filling
    ''' NAttrSel and AttrSel directly or through frmMDA_AttributesForDims. Returns True only when
    ''' the user cancels the whole build. If the user declines the form's cancel prompt, the search
    ''' stops, but the choices made so far are kept and the build continues.
    ''' </summary>
    Public Function FindDimensionalAttributes() As Boolean
        Dim I As Integer
        Dim J As Integer
        Dim ret As DialogResult
        Dim Tit As String
        Dim NDimToCheck As Integer

        NDimToCheck = NDim
        If bAddMeasureDim Then NDimToCheck = NDim - 1


        For I = 1 To NDimToCheck
            Tit = DimTit(I)
            ' Only option 2 asks per dimension; option 3 and any other nonzero value proceed as if
            ' Yes had been answered.
            If IDimensionalAttributesOption = 2 Then
                ret = System.Windows.Forms.MessageBox.Show("Find Possible Attributes for the '" & Tit & "' Dimension? (Optional)" & vbCrLf & _
                     vbCrLf & "(An Attribute Field must have only one Value across all records for each Dimensional Element Value)", _
                     "Find Attributes for " & Tit & " (Optional)", System.Windows.Forms.MessageBoxButtons.YesNoCancel)
            Else
                ret = System.Windows.Forms.DialogResult.Yes
            End If
            If ret = System.Windows.Forms.DialogResult.Cancel Then
                fShwStat.Close()
                fShwStat.Dispose()
                Return True
            ElseIf ret = System.Windows.Forms.DialogResult.Yes Then
                If IDimensionalAttributesOption = 3 Then
                    ' Under option 3 every source field, 1 through NDTFlds, is offered, whether or
                    ' not it has one value per element.
                    ReDim IAvailAttrFld(NDTFlds)
                    NAvailAttrFld = NDTFlds
                    For J = 1 To NAvailAttrFld
                        IAvailAttrFld(J) = J
                    Next
                    Dim f1 As New frmMDA_AttributesForDims(Me, I, Tit)
                    ret = f1.ShowDialog
                    If ret = System.Windows.Forms.DialogResult.Cancel Then
                        ret = System.Windows.Forms.MessageBox.Show("Cancel the MDA Database Build?", "Cancel the Database Build.", System.Windows.Forms.MessageBoxButtons.YesNo)
                        If ret = System.Windows.Forms.DialogResult.Yes Then
                            fShwStat.Close()
                            fShwStat.Dispose()
                            Return True
                        End If
                        ' Exit For skips the remaining dimensions, which keep zero attributes.
                        Exit For
                    End If
                ElseIf IDimensionalAttributesOption = 2 Then
                    FindPossibleAttributeFields(I)
                    ' A dimension with no candidates only gets a message and keeps zero
                    ' attributes; the loop goes on to the next dimension.
                    If NAvailAttrFld = 0 Then
                        MessageBox.Show("No Attribute Fields are available in the Data Table Fields for Dimension: " & _
                                        Tit, "No Attribute Fields available for " & Tit, MessageBoxButtons.OK)
                    Else
                        Dim f1 As New frmMDA_AttributesForDims(Me, I, Tit)
                        ret = f1.ShowDialog
                        If ret = System.Windows.Forms.DialogResult.Cancel Then
                            ret = System.Windows.Forms.MessageBox.Show("Cancel the MDA Database Build?", "Cancel the Database Build.", System.Windows.Forms.MessageBoxButtons.YesNo)
                            If ret = System.Windows.Forms.DialogResult.Yes Then
                                fShwStat.Close()
                                fShwStat.Dispose()
                                Return True
                            End If
                            Exit For
                        End If
                    End If
                Else
                    ' Automatic mode takes every candidate found as an attribute, in the order
                    ' FindPossibleAttributeFields listed them.
                    FindPossibleAttributeFields(I)
                    NAttrSel(I) = NAvailAttrFld
                    For J = 1 To NAvailAttrFld
                        AttrSel(J, I) = IAvailAttrFld(J)
                    Next
                End If
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Builds the list of sort keys so that rows sharing the leading dimension values are
    ''' contiguous, which TableGetOutRec relies on to group them. bRemoveField(f) is True while
    ''' field f is not yet in the list, so each field appears once even when it serves as both
    ''' dimension and attribute. With dimensions A (attribute a1) and B (attribute b1), option 2
    ''' gives a1, A, b1, B, and option 3 gives A, B, a1, b1.
    ''' </summary>
    Public Sub DoNewSort()

        Dim NNS As Integer
        Dim ISrtF(NDTFlds) As Integer
        Dim bRemoveField(NDTFlds) As Boolean

        For I = 1 To NDTFlds
            bRemoveField(I) = True
        Next

        Dim NDm As Integer
        NDm = NDim
        ' The Measures dimension has no source field, so it is left out of the sort.
        If bAddMeasureDim Then NDm = NDim - 1

        For I = 1 To NDm
            ' Under option 3 an element may have several attribute values, so every dimension
            ' field goes ahead of all attributes. This keeps each combination's rows together.
            If IDimensionalAttributesOption = 3 Then
                ' This inner loop adds all dimension fields on the first outer pass; later passes
                ' find them already added.
                For IDm As Integer = 1 To NDm
                    If bRemoveField(IDimFld(IDm)) Then
                        NNS = NNS + 1
                        ISrtF(NNS) = IDimFld(IDm)
                        bRemoveField(IDimFld(IDm)) = False
                    End If
                Next
            End If

            ' Outside option 3 each dimension's attributes go just ahead of its own field. An
            ' attribute there is expected to have one value per element, so sorting on it first
            ' does not split an element's rows.
            For J = 1 To NAttrSel(I)
                If bRemoveField(AttrSel(J, I)) Then
                    NNS = NNS + 1
                    ISrtF(NNS) = AttrSel(J, I)
                    bRemoveField(AttrSel(J, I)) = False
                End If
            Next
            If IDimensionalAttributesOption <> 3 Then
                If bRemoveField(IDimFld(I)) Then
                    NNS = NNS + 1
                    ISrtF(NNS) = IDimFld(I)
                    bRemoveField(IDimFld(I)) = False
                End If
            End If
        Next
        UpdateStatusText("Sorting the Data Table...", NSrc)
        SetSort(NNS, ISrtF)

    End Sub

    ''' <summary>
    ''' Creates the Jet schema through ADOX and always returns False. Column order is part of the
    ''' contract, because FillMDAAccessTables writes by ordinal. Dimension tables must be ID, title,
    ''' attributes, MDA_Element_Type. Numbers must be Numbers_ID, one ID per dimension in dimension
    ''' order, Numbers, NA.
    ''' </summary>
    Private Function CreateMDAAccessTables(ByRef MYCat As ADOX.Catalog) As Boolean
        Dim Conn As New ADODB.Connection
        Dim Rs As New ADODB.Recordset
        Dim TblDims As New ADOX.Table
        Dim IDX As New ADOX.Index

        Dim Tbl() As ADOX.Table
        ReDim Tbl(NDim)

        TblDims = New ADOX.Table
        TblDims.Name = "Dimensions"
        TblDims.Columns.Append("Value", ADOX.DataTypeEnum.adVarWChar, 50)
        MYCat.Tables.Append(TblDims)

        Conn = MYCat.ActiveConnection
        Rs.Open("Select * From Dimensions", Conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        For Me.I = 1 To NDim
            Rs.AddNew()
            Rs.Fields("Value").Value = Me.DimTit(Me.I)
            Rs.Update()
        Next
        Rs.Close()

        For Me.I = 1 To NDim

            Tbl(I) = New ADOX.Table
            Tbl(I).Name = DimTit(I)

            '   New table, add a field "IDs"

            With Tbl(I)
                .Columns.Append(DimTit(I) & "_ID", ADOX.DataTypeEnum.adInteger, 0)
                .ParentCatalog = MYCat
                .Columns.Append(DimTit(I), ADOX.DataTypeEnum.adVarWChar, MaxTitLen)

                If NAttrSel(I) > 0 Then
                    For Me.J = 1 To NAttrSel(I)
                        Dim col As New ADOX.Column
                        ' An ADOX column needs ParentCatalog before its provider property Nullable
                        ' can be set, which lets attribute cells be left empty.
                        col.ParentCatalog = MYCat
                        ' Attribute columns are named from the source field titles passed through
                        ' GSubs.RQ, the same call the fill step applies to the values.
                        col.Name = GSubs.RQ(AtFldTit(AttrSel(J, I)))
                        col.Type = ADOX.DataTypeEnum.adVarWChar
                        col.Properties("Nullable").Value = True

                        .Columns.Append(col, ADOX.DataTypeEnum.adVarWChar, 0)
                    Next
                End If
                .Columns.Append("MDA_Element_Type", ADOX.DataTypeEnum.adVarWChar, 0)

                IDX = New ADOX.Index
                IDX.Name = DimTit(I) & "_IDX"
                IDX.PrimaryKey = True
                IDX.Unique = True
                IDX.Columns.Append(DimTit(I) & "_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                .Indexes.Append(IDX)
            End With
            MYCat.Tables.Append(Tbl(I))
            IDX = Nothing

        Next

        Conn = MYCat.ActiveConnection

        ' Slot 0 of Tbl is reused for each table that is not a dimension table.
        Tbl(0) = New ADOX.Table
        Tbl(0).Name = "Numbers"

        With Tbl(0)
            .Columns.Append("Numbers_ID", ADOX.DataTypeEnum.adInteger, 0)
            For Me.I = 1 To NDim
                .Columns.Append(DimTit(I) & "_ID", ADOX.DataTypeEnum.adInteger, 0)
            Next
            .Columns.Append("Numbers", ADOX.DataTypeEnum.adDouble, 0)
            .Columns.Append("NA", ADOX.DataTypeEnum.adSmallInt, 0)

            IDX = New ADOX.Index
            IDX.Name = "Numbers_IDX"
            IDX.PrimaryKey = True
            IDX.Unique = True
            IDX.Columns.Append("Numbers_ID", ADOX.DataTypeEnum.adVarWChar, 0)
            .Indexes.Append(IDX)
        End With


        IDX = Nothing

        MYCat.Tables.Append(Tbl(0))

        ' Foreign keys, one per dimension, are added to the already appended Numbers table, tying
        ' each dimension ID column to the ID of the matching dimension table.
        For Me.I = 1 To NDim
            Dim KEY As New ADOX.Key

            KEY.Name = "Numbers" & Tbl(I).Name
            KEY.RelatedTable = Tbl(I).Name
            KEY.Type = ADOX.KeyTypeEnum.adKeyForeign

            With KEY
                .Columns.Append(Tbl(I).Name & "_ID", ADOX.DataTypeEnum.adVarWChar, 0)

                .Columns(Tbl(I).Name & "_ID").RelatedColumn = Tbl(I).Name & "_ID"

                Tbl(0).Keys.Append(KEY)
            End With

            KEY = Nothing
            Tbl(I) = Nothing

        Next

        Tbl(0) = Nothing
        Tbl(0) = New ADOX.Table

        ' The two calculation tables are created empty; nothing in this class fills them.
        Tbl(0).Name = "MDA_Calculations"
        With Tbl(0)
            .Columns.Append("Dimension_No", ADOX.DataTypeEnum.adInteger, 0)
            .Columns.Append("Item_ID", ADOX.DataTypeEnum.adInteger, 0)
            .Columns.Append("Calc_Type", ADOX.DataTypeEnum.adInteger, 0)
            .Columns.Append("Val1", ADOX.DataTypeEnum.adVarWChar, 0)
            .Columns.Append("Val2", ADOX.DataTypeEnum.adVarWChar, 0)
            .Columns.Append("Val3", ADOX.DataTypeEnum.adVarWChar, 0)
            .Columns.Append("Val4", ADOX.DataTypeEnum.adVarWChar, 0)
        End With
        MYCat.Tables.Append(Tbl(0))

        Tbl(0) = New ADOX.Table
        Tbl(0).Name = "MDA_Calculations_Agg"
        With Tbl(0)
            .Columns.Append("ID", ADOX.DataTypeEnum.adVarWChar, 36)
            .Columns.Append("Val1", ADOX.DataTypeEnum.adVarWChar, 0)
        End With
        MYCat.Tables.Append(Tbl(0))

        Return False

    End Function
    ''' <summary>
    ''' Creates the same schema on SQL Server with T-SQL statements and returns True on failure,
    ''' after showing the exception. The connection is opened here and handed back ByRef, so
    ''' FillMDASSTables writes through it and closes it. Its positional INSERTs depend on the column
    ''' order built here.
    ''' </summary>
    Private Function CreateMDASSTables(ByRef myConn As SqlClient.SqlConnection) As Boolean
        Dim SelectStr As String
        Try
            ' IAuthType 1 uses Windows integrated security; any other value sends the stored user
            ' name and password.
            If MDAOutDBI.IAuthType = 1 Then     ' domain authentication
                SelectStr = "Server=" & MDAOutDBI.strServer & ";database=" & MDAOutDBI.strDatabase & ";Integrated Security=SSPI;"
            Else
                SelectStr = "Server=" & MDAOutDBI.strServer & ";uid=" & MDAOutDBI.strUsername & ";pwd=" & MDAOutDBI.strPassword & ";database=" & MDAOutDBI.strDatabase
            End If

            myConn = New SqlClient.SqlConnection(SelectStr)
            myConn.Open()

            SelectStr = "CREATE TABLE Dimensions (Value varchar(50))"
            Dim myCommand As New SqlClient.SqlCommand(SelectStr, myConn)
            myCommand.ExecuteNonQuery()

            For Me.I = 1 To NDim
                ' The dimension title goes in as a parameter, with Nothing sent as an empty
                ' string.
                SelectStr = "INSERT Dimensions VALUES (@Value)"
                myCommand = New SqlClient.SqlCommand(SelectStr, myConn)
                myCommand.Parameters.AddWithValue("@Value", If(DimTit(I), ""))
                myCommand.ExecuteNonQuery()
            Next

            For Me.I = 1 To NDim
                ' Titles become table and column names, so each is bracket-quoted with
                ' QuoteSqlName; SQL identifiers cannot be passed as parameters.
                SelectStr = "CREATE TABLE " & QuoteSqlName(DimTit(I)) & "( " & QuoteSqlName(DimTit(I) & "_ID") & " int  PRIMARY KEY CLUSTERED, " & QuoteSqlName(DimTit(I)) & " varchar(" & MaxTitLen.ToString & "), "

                If NAttrSel(I) > 0 Then
                    For Me.J = 1 To NAttrSel(I)
                        SelectStr &= QuoteSqlName(GSubs.RQ(AtFldTit(AttrSel(J, I)))) & " varchar(50) NULL, "
                    Next
                End If

                SelectStr &= "MDA_Element_Type varchar(15))"

                myCommand = New SqlClient.SqlCommand(SelectStr, myConn)
                myCommand.ExecuteNonQuery()
            Next
            ' Unlike the Jet schema, no foreign keys are declared here.
            SelectStr = "CREATE TABLE Numbers ( Numbers_ID int  PRIMARY KEY CLUSTERED, "
            For Me.I = 1 To NDim
                SelectStr &= QuoteSqlName(DimTit(I) & "_ID") & " int, "
            Next
            SelectStr &= "Numbers float, "
            SelectStr &= "NA smallint) "

            myCommand = New SqlClient.SqlCommand(SelectStr, myConn)
            myCommand.ExecuteNonQuery()

            SelectStr = "CREATE TABLE MDA_Calculations ( Dimension_No int, Item_ID int, Calc_Type int, Val1 varchar(50), Val2 varchar(50), Val3 varchar(50), Val4 varchar(50)) "

            myCommand = New SqlClient.SqlCommand(SelectStr, myConn)
            myCommand.ExecuteNonQuery()

            SelectStr = "CREATE TABLE MDA_Calculations_Agg ( ID varchar(36), Val1 varchar(50)) "

            myCommand = New SqlClient.SqlCommand(SelectStr, myConn)
            myCommand.ExecuteNonQuery()


            Return False

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Fills the Jet tables and returns True when the user cancelled or an error occurred.
    ''' Dimension rows are written first, with IDs in EleTit order. SortCWB then reorders EleTit for
    ''' lookup while ITit keeps those IDs, so these two steps must not be swapped. After that, each
    ''' group of source rows from TableGetOutRec becomes one Numbers row per nonzero measure cell.
    ''' </summary>
    Private Function FillMDAAccessTables(ByRef MYCat As ADOX.Catalog) As Boolean

        Dim Conn As New ADODB.Connection
        Dim Rs As New ADODB.Recordset

        Dim EOF As Boolean = False

        Dim AtVal(,) As String

        Try
            ' The measure buffers are indexed by position in the last dimension, so they are sized
            ' to its element count.
            ReDim MeasTyp(NElmt(NDim))
            ReDim MeasVal(NElmt(NDim))
            ReDim MeasAdd(NElmt(NDim))
            ReDim MeasNAND(NElmt(NDim))

            '   FOR MDA DB
            Conn = MYCat.ActiveConnection
            ' Now fill the tables.

            If Not EOF Then
                For Me.I = 1 To NDim
                    UpdateStatusText("Building " & DimTit(I) & " Table...", NElmt(I))

                    Rs.Open(GSubs.AddBraket(DimTit(I)), Conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

                    ' The Measures dimension has no source column; its elements are the measure
                    ' titles, numbered from 1.
                    If I = NDim And bAddMeasureDim Then
                        For Me.J = 1 To NElmt(I)
                            Rs.AddNew()
                            Rs.Fields(0).Value = J
                            Rs.Fields(1).Value = GSubs.RQ(MeasTit(J))
                            Rs.Fields(2).Value = "Base_Element"

                            Rs.Update()
                        Next
                    Else
                        If NAttrSel(I) > 0 Then
                            ' AtVal(e, k) receives from SetAttributeValues the value of attribute
                            ' k for element e.
                            ReDim AtVal(NElmt(I), NAttrSel(I))
                            SetAttributeValues(I, AtVal)
                        End If

                        For Me.J = 1 To NElmt(I)
                            Rs.AddNew()
                            ' Field 0 is the ID, 1 the title, then one field per attribute, then
                            ' the element type, matching CreateMDAAccessTables.
                            Rs.Fields(0).Value = J
                            Rs.Fields(1).Value = GSubs.RQ(EleTit(J, I).ToString)
                            For Me.K = 1 To NAttrSel(I)
                                Rs.Fields(K + 1).Value = GSubs.RQ(AtVal(J, K))
                            Next
                            Rs.Fields(NAttrSel(I) + 2).Value = "Base_Element"
                            If EOF Then Exit For
                            Rs.Update()
                            ' The progress form is polled per element; a cancel there ends both
                            ' loops and skips the Numbers table.
                            If UpdateStatusForm(J, NElmt(I)) Then
                                EOF = True
                                Exit For
                            End If
                        Next
                        If EOF Then Exit For

                    End If
                    Rs.Close()

                Next
            End If

            If Not EOF Then

                UpdateStatusText("Building Numbers Table...", NSrc)

                ' The Measures titles are left unsorted, because for that dimension TableGetOutRec
                ' uses the measure index directly instead of looking a title up.
                For Me.I = 1 To NDim
                    If I < NDim Or Not bAddMeasureDim Then
                        SortCWB(EleTit, ITit, NElmt(I), I)
                    End If
                Next

                'MDA IX = numbers index

                Dim IX(7) As Integer

                ' IX holds row-major place values: with NElmt of 4, 5 and 2 for three dimensions,
                ' IX(3) = 1, IX(2) = 2 and IX(1) = 10.
                IX(NDim) = 1

                For Me.I = NDim - 1 To 1 Step -1

                    'MDA work out the numbers indexes
                    IX(I) = IX(I + 1) * NElmt(I + 1)
                Next

                'MDA START READING DATA RECORD SORTED
                IRow = 1  'record number starts from 1
                ' With no source rows the Numbers table stays empty and the build counts as
                ' successful.
                If NSrc < 1 Then Return False

                IWritRec = 0
                ReDim IElp(NDim)
                ReDim LastTit(NDim)
                IAccRec = 0

                Rs.Open("Numbers", Conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

                ' Each pass takes one group of rows sharing the leading dimension values;
                ' TableGetOutRec leaves IRow on the first row of the next group.
                bEnd = False
                While Not bEnd

                    TableGetOutRec(bEnd)
                    'MDA record has been read and numbers table record built

                    For Me.J = 1 To NElmt(NDim)
                        IElp(NDim) = J
                        ' Under Option Strict Off a nonzero Double is True, so only nonzero cells
                        ' are written; an NA or ND marker is nonzero and is kept.
                        If MeasVal(J) Then

                            Rs.AddNew()

                            For Me.I = 1 To NDim
                                Rs.Fields(I).Value = IElp(I)
                            Next

                            Rs.Fields(NDim + 1).Value = MeasVal(J)
                            Rs.Fields(NDim + 2).Value = MeasNAND(J)
                            ' The primary key is the 1-based linear position of the cell. With the
                            ' place values above, positions 2, 3, 1 give 1 + (2-1)*10 + (3-1)*2 =
                            ' 15, within the range 1 to 40.
                            IAccRec = J
                            For Me.I = 1 To NDim - 1
                                IAccRec = IAccRec + (IElp(I) - 1) * IX(I)
                            Next

                            Rs.Fields(0).Value = IAccRec
                            Try
                                Rs.Update()
                            Catch ex As Exception
                                MessageBox.Show("Build error encountered.", "Build error encountered.")
                                EOF = True
                            End Try
                        End If
                    Next
                    EOF = UpdateStatusForm(IRow, NSrc)
                    If bEnd Or EOF Then Exit While

                End While
                Rs.Close()
            End If
            Conn.Close()

        Catch ex As Exception
            MessageBox.Show("Exception during MDA Database Build: " & ex.Message, "Problem with Build")
            EOF = True

        End Try

        Return EOF

    End Function
    ''' <summary>
    ''' SQL Server counterpart of FillMDAAccessTables, with the same order of steps and the same ID
    ''' scheme. It returns True on cancel or error and closes and disposes the connection it
    ''' received, even after a caught exception.
    ''' </summary>
    Private Function FillMDASSTables(ByRef myConn As SqlClient.SqlConnection) As Boolean

        Dim SelectStr As String
        Dim EOF As Boolean = False

        Dim AtVal(,) As String

        Try
            ReDim MeasTyp(NElmt(NDim))
            ReDim MeasVal(NElmt(NDim))
            ReDim MeasAdd(NElmt(NDim))
            ReDim MeasNAND(NElmt(NDim))

            '   FOR MDA DB

            If Not EOF Then
                For Me.I = 1 To NDim
                    UpdateStatusText("Building " & DimTit(I) & " Table...", NElmt(I))

                    ' Measure elements are inserted with IDs 1 to NMeasSel and the measure titles.
                    If I = NDim And bAddMeasureDim Then
                        For Me.J = 1 To NElmt(I)
                            SelectStr = "INSERT " & QuoteSqlName(DimTit(I)) & " VALUES (@ID, @Title, 'Base_Element') "

                            Dim myCommand = New SqlClient.SqlCommand(SelectStr, myConn)
                            myCommand.Parameters.AddWithValue("@ID", J)
                            myCommand.Parameters.AddWithValue("@Title", If(GSubs.RQ(MeasTit(J)), ""))
                            myCommand.ExecuteNonQuery()

                        Next
                    Else
                        If NAttrSel(I) > 0 Then
                            ReDim AtVal(NElmt(I), NAttrSel(I))
                            SetAttributeValues(I, AtVal)
                        End If

                        For Me.J = 1 To NElmt(I)
                            ' The VALUES list is positional, so the placeholders follow
                            ' CreateMDASSTables' column order: ID, title, one per attribute, then
                            ' the literal element type.
                            SelectStr = "INSERT " & QuoteSqlName(DimTit(I)) & " VALUES (@ID, @Title, "
                            For Me.K = 1 To NAttrSel(I)
                                SelectStr = SelectStr & "@Attr" & K.ToString & ", "
                            Next

                            SelectStr = SelectStr & "'Base_Element') "

                            Dim myCommand = New SqlClient.SqlCommand(SelectStr, myConn)
                            myCommand.Parameters.AddWithValue("@ID", J)
                            myCommand.Parameters.AddWithValue("@Title", If(GSubs.RQ(EleTit(J, I).ToString), ""))
                            For Me.K = 1 To NAttrSel(I)
                                myCommand.Parameters.AddWithValue("@Attr" & K.ToString, If(GSubs.RQ(AtVal(J, K)), ""))
                            Next
                            myCommand.ExecuteNonQuery()

                            If EOF Then Exit For
                            If UpdateStatusForm(J, NElmt(I)) Then
                                EOF = True
                                Exit For
                            End If
                        Next
                        If EOF Then Exit For

                    End If

                Next
            End If

            If Not EOF Then

                UpdateStatusText("Building Numbers Table...", NSrc)

                For Me.I = 1 To NDim
                    If I < NDim Or Not bAddMeasureDim Then
                        SortCWB(EleTit, ITit, NElmt(I), I)
                    End If
                Next

                'MDA IX = numbers index

                Dim IX(7) As Integer

                IX(NDim) = 1

                For Me.I = NDim - 1 To 1 Step -1

                    'MDA work out the numbers indexes
                    IX(I) = IX(I + 1) * NElmt(I + 1)
                Next

                'MDA START READING DATA RECORD SORTED
                IRow = 1  'record number starts from 1
                If NSrc < 1 Then Return False

                IWritRec = 0
                ReDim IElp(NDim)
                ReDim LastTit(NDim)
                IAccRec = 0

                bEnd = False
                While Not bEnd

                    TableGetOutRec(bEnd)
                    'MDA record has been read and numbers table record built

                    For Me.J = 1 To NElmt(NDim)
                        IElp(NDim) = J
                        If MeasVal(J) Then

                            IAccRec = J
                            For Me.I = 1 To NDim - 1
                                IAccRec = IAccRec + (IElp(I) - 1) * IX(I)
                            Next

                            ' Numbers rows are built as literal text from integers and a Double
                            ' formatted with the invariant culture, so the decimal separator is a
                            ' period whatever the user's locale.
                            SelectStr = "INSERT Numbers VALUES (" & IAccRec.ToString & ", "
                            For Me.I = 1 To NDim
                                SelectStr = SelectStr & IElp(I).ToString & ", "
                            Next

                            SelectStr = SelectStr & MeasVal(J).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                            ' CInt(True) is -1, so Math.Abs stores a flagged cell as 1 and an
                            ' unflagged one as 0.
                            SelectStr = SelectStr & Math.Abs(CInt(MeasNAND(J))).ToString & ") "

                            Try
                                Dim myCommand = New SqlClient.SqlCommand(SelectStr, myConn)
                                myCommand.ExecuteNonQuery()

                            Catch ex As Exception
                                MessageBox.Show("Build error encountered." & vbCrLf & ex.Message, "Build error encountered.")
                                EOF = True
                            End Try
                        End If
                    Next
                    EOF = UpdateStatusForm(IRow, NSrc)
                    If bEnd Or EOF Then Exit While

                End While
            End If
        Catch ex As Exception
            MessageBox.Show("Exception during MDA Database Build: " & ex.Message, "Problem with Build")
            EOF = True
        End Try

        myConn.Close()
        myConn.Dispose()

        Return EOF

    End Function
    ''' <summary>
    ''' Creates the Jet file named in MDAOutDBI, builds and fills its tables, and reports the
    ''' outcome. It returns True when cancelled or failed, after trying to delete the partial file.
    ''' The status form is closed on every path.
    ''' </summary>
    Private Function MDAAccessBuildDatabase() As Boolean

        Dim MYCat As New ADOX.Catalog
        Dim bCancelled As Boolean = False

        Try

            If fShwStat Is Nothing Then fShwStat = New frmShwStat

            'MDA IT'S ALL INTEGER SO IT GETS QUITE BIG QUITE EASILY
            IDBSize = NOutRecs * 8 \ 1000 + 176

            ' IDBSize is a rough size in kilobytes, 8 bytes per output record plus 176: 50000
            ' records give 400000 \ 1000 + 176 = 576k.
            fShwStat.lblDiskSpace.Text = IDBSize & "k"
            fShwStat.lblNumRecs.Text = NSrc


            UpdateStatusText("Create Database...", NSrc)

            strCnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDAOutDBI.strDbFile & ";"

            ' Catalog.Create makes a new Jet 4.0 file and leaves the catalog connected to it for
            ' the steps that follow.
            MYCat.Create(strCnn)

            bCancelled = CreateMDAAccessTables(MYCat)
            If Not bCancelled Then
                bCancelled = FillMDAAccessTables(MYCat)
            End If
            ' The catalog's connection is released before the file may be deleted below.
            MYCat.ActiveConnection = Nothing

            If bCancelled Then
                System.Windows.Forms.MessageBox.Show(MDAOutDBI.strDbFile & " creation was cancelled.  The file will be deleted.", _
                                                     "MDA Build Cancelled.", _
                                                     MessageBoxButtons.OK, MessageBoxIcon.Information)
                Try
                    ' If deleting the file fails, the user is told and the method still returns
                    ' True.
                    Kill(MDAOutDBI.strDbFile)
                Catch ex As Exception
                    MessageBox.Show("Unable to Delete file: " & vbCrLf & MDAOutDBI.strDbFile & vbCrLf & vbCrLf & ex.Message, _
                                    "Unable to Delete file.", MessageBoxButtons.OK)
                End Try
            Else
                fShwStat.HScroll1.Value = 100
                System.Windows.Forms.MessageBox.Show("MDA Database:" & vbCrLf & vbCrLf & MDAOutDBI.strDbFile & vbCrLf & vbCrLf & "has been built." & _
                                                     vbCrLf & vbCrLf, _
                                                     "MDA Database Build Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Catch ex As Exception
            MessageBox.Show("Problem during MDA Build: " & ex.Message, "Problem during MDA Build", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bCancelled = True
        End Try

        If Not fShwStat Is Nothing Then
            fShwStat.Close()
            fShwStat.Dispose()
        End If
        Cursor.Current = Cursors.Default

        Return bCancelled
    End Function

    ''' <summary>
    ''' SQL Server counterpart of MDAAccessBuildDatabase; CreateSSDatabase returns True on success,
    ''' hence the negation. On cancel the database and any tables already made are left in place,
    ''' and only the connection is closed.
    ''' </summary>
    Private Function MDASSBuildDatabase() As Boolean

        Dim bCancelled As Boolean = False
        Dim myConn As SqlClient.SqlConnection = Nothing

        Try

            If fShwStat Is Nothing Then fShwStat = New frmShwStat

            'MDA IT'S ALL INTEGER SO IT GETS QUITE BIG QUITE EASILY
            IDBSize = NOutRecs * 8 \ 1000 + 176

            fShwStat.lblDiskSpace.Text = IDBSize & "k"
            fShwStat.lblNumRecs.Text = NSrc


            UpdateStatusText("Create Database...", NSrc)

            bCancelled = Not CreateSSDatabase()

            If Not bCancelled Then
                bCancelled = CreateMDASSTables(myConn)
            End If

            If Not bCancelled Then
                bCancelled = FillMDASSTables(myConn)
            End If

            If bCancelled Then
                If myConn IsNot Nothing Then
                    If myConn.State = ConnectionState.Open Then myConn.Close()
                End If
                System.Windows.Forms.MessageBox.Show(MDAOutDBI.strDatabase & " creation was cancelled.", _
                                                     "MDA Build Cancelled.", _
                                                     MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                fShwStat.HScroll1.Value = 100
                System.Windows.Forms.MessageBox.Show("MDA Database:" & vbCrLf & vbCrLf & MDAOutDBI.strDatabase & vbCrLf & vbCrLf & "has been built." & _
                                                     vbCrLf & vbCrLf, _
                                                     "MDA Database Build Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If


        Catch ex As Exception
            MessageBox.Show("Problem during MDA Build: " & ex.Message, "Problem during MDA Build", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bCancelled = True
        End Try

        If Not fShwStat Is Nothing Then
            fShwStat.Close()
            fShwStat.Dispose()
        End If
        Cursor.Current = Cursors.Default

        Return bCancelled
    End Function


    ''' <summary>
    ''' Returns True when the target database is ready for new tables: either newly created, or
    ''' existing and emptied of user tables after the user agreed to replace them. It returns False
    ''' when the user declines or cancels, or when creation fails.
    ''' </summary>
    Function CreateSSDatabase() As Boolean
        Dim SelectStr As String
        Dim myConn As SqlClient.SqlConnection = Nothing
        Dim lngCount As Integer

        Try
            If MDAOutDBI.IAuthType = 1 Then     ' domain authentication
                SelectStr = "Server=" & MDAOutDBI.strServer & ";Initial Catalog=master;Integrated Security=SSPI;"
            Else
                SelectStr = "Server=" & MDAOutDBI.strServer & ";uid=" & MDAOutDBI.strUsername & ";pwd=" & MDAOutDBI.strPassword & ";database=master"
            End If
            myConn = New SqlClient.SqlConnection(SelectStr)
            myConn.Open()
            ' The name is checked as a parameter against sys.databases on master, so the count is
            ' 0 when the database is absent.
            SelectStr = "USE master " & _
                        "SELECT Count(*) FROM sys.databases " & _
                        "WHERE [name]=@name"

            Dim mCommand As New SqlClient.SqlCommand(SelectStr, myConn)
            mCommand.Parameters.AddWithValue("@name", If(MDAOutDBI.strDatabase, ""))

            lngCount = CInt(mCommand.ExecuteScalar())

        Catch ex As Exception
            ' If the check itself fails, the user decides: Yes treats the database as existing, No
            ' as absent, and Cancel stops the build.
            Dim Ret = MsgBox("There was a problem checking for the old database: " & MDAOutDBI.strDatabase & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & _
                             "Does the Database already Exist?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Problem checking if Database Exists.")

            If Ret = MsgBoxResult.Yes Then
                lngCount = 1
            ElseIf Ret = MsgBoxResult.No Then
                lngCount = 0
            Else
                Return False
            End If
        End Try

        If lngCount > 0 Then
            Dim Ret = MsgBox(MDAOutDBI.strDatabase & " already exists." & vbCrLf & "(and could be in use by another Plot)" & _
                               vbCrLf & vbCrLf & "Replace all Tables? ", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Replace all Tables in Sql Server Database?")
            ' Declining to replace stops the build without touching the existing database.
            If Ret = MsgBoxResult.No Or Ret = MsgBoxResult.Cancel Then
                Return False
            Else
                Try
                    ' An existing database is reused: its user tables are dropped and no CREATE
                    ' DATABASE is issued.
                    DeleteAllSSUserTables()
                    Return True
                Catch ex As Exception
                    MsgBox("There was a problem deleting the old database: " & MDAOutDBI.strDatabase & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.Message, _
                            MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Database Overwrite Problem.")
                    Return False
                End Try
            End If
        End If
        Try
            ' The database name is an identifier, so it is bracket-quoted; the command runs on the
            ' connection opened to master above.
            SelectStr = "CREATE DATABASE " & QuoteSqlName(MDAOutDBI.strDatabase)
            Dim myCommand As New SqlClient.SqlCommand(SelectStr, myConn)
            myCommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Wraps a name in brackets and doubles any closing bracket inside it, so a]b becomes [a]]b]
    ''' and Nothing becomes [].
    ''' </summary>
    Private Shared Function QuoteSqlName(ByVal strName As String) As String
        Return "[" & If(strName, "").Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Drops every table that clsDbo lists for the output database. Exceptions are not caught here
    ''' and reach CreateSSDatabase, while the Finally block closes the connection either way.
    ''' </summary>
    Sub DeleteAllSSUserTables()
        Dim SelectStr As String
        Dim dt As DataTable = Nothing

        Dim DBO As New clsDbo
        Try
            DBO.CheckOpen(MDAOutDBI)
            DBO.GetSSDatabaseTablesViews(dt, 1)

            For Each dr As DataRow In dt.Rows
                SelectStr = "Drop Table " & GSubs.AddBraket(dr(0).ToString)
                DBO.GenNonQuerySql(SelectStr)
            Next
        Finally
            DBO.CloseDB()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the next group of consecutive sorted rows whose first NDim-1 dimension values agree.
    ''' It leaves the measure sums in MeasVal by last-dimension position and the group's element IDs
    ''' in IElp. IRow is advanced past the group, so repeated calls walk the view once; bEnd turns
    ''' True after the last row, on cancel, or on an exception.
    ''' </summary>
    Public Sub TableGetOutRec(ByRef bEnd As Boolean)
        Dim I As Integer
        Dim FldNum As Integer
        Dim bEleNFnd As Boolean = False
        Dim bDimNFnd As Boolean = False

        Try
            ' On cancel, returns without reading any rows, with no values to write and bEnd set.
            If UpdateStatusForm(IRow, NSrc) Then
                fShwStat.Close()
                For I = 1 To NElmt(NDim)
                    MeasVal(I) = 0
                Next
                bEnd = True
                Exit Sub
            End If
            ' Element IDs are looked up only when a title differs from the previous group's, using
            ' the string-sorted EleTit; ITit then turns the found slot into the ID written to the
            ' dimension table.
            For I = 1 To NDim - 1
                FldNum = IDimFld(I)
                Tit = GetAtVal(IRow, FldNum)
                If Tit <> LastTit(I) Then
                    GSubs.SrchCL2D(Tit, EleTit, I, NElmt(I), IMode, IPOS, 0)
                    IPOS = ITit(IPOS, I)
                    ' IMode 0 is treated as not found; bEleNFnd limits the message to one per
                    ' call.
                    If IMode = 0 Then
                        If Not bEleNFnd Then
                            MessageBox.Show(Tit & " not found in Titles.", "Oops - problem", MessageBoxButtons.OK)
                        End If
                        bEleNFnd = True
                    End If
                    IElp(I) = IPOS
                    LastTit(I) = Tit
                End If
            Next

            ' The measure buffers start at zero for each group.
            For I = 1 To NElmt(NDim)
                MeasVal(I) = 0
                MeasNAND(I) = False
            Next

            Do Until bEnd

                ' Once a measure has read NA or ND in this group it is not read again, so the
                ' marker stays for the rest of the group.
                For I = 1 To NMeasSel
                    If Not MeasNAND(I) Then
                        MeasAdd(I) = GetValFromTableRow(IRow, MeasSel(I), MeasNAND(I))
                    End If
                Next

                ' With a source field as the last dimension, each row's own value for it chooses
                ' the MeasVal slot; that field is not part of the group test below.
                If Not bAddMeasureDim Then
                    ' FIND THE DIMENSION VALUE/POSITION

                    FldNum = IDimFld(NDim)
                    Tit = GetAtVal(IRow, FldNum)

                    If Tit <> LastTit(NDim) Then
                        GSubs.SrchCL2D(Tit, EleTit, NDim, NElmt(NDim), IMode, IPOS, 0)
                        IPOS = ITit(IPOS, NDim)
                        If IMode = 0 Then
                            If Not bDimNFnd Then
                                MessageBox.Show(Tit & " not found in Titles.", "Oops - problem", MessageBoxButtons.OK)
                            End If
                            bDimNFnd = True
                        End If
                        IElp(NDim) = IPOS
                        LastTit(NDim) = Tit
                    End If
                End If

                'MDA UPDATE THE MEASURES

                For I = 1 To NMeasSel
                    ' With the Measures dimension, measure i goes to slot i; otherwise every
                    ' measure of the row is added into the one slot of the row's last-dimension
                    ' element.
                    If bAddMeasureDim Then
                        IElp(NDim) = I
                    End If
                    ' A marker replaces the slot's value instead of adding to it.
                    If MeasNAND(I) Then
                        MeasVal(IElp(NDim)) = MeasAdd(I)
                    Else
                        MeasVal(IElp(NDim)) += MeasAdd(I)
                    End If
                Next

                ' When the last row has been used, bEnd tells the caller to stop after writing
                ' this final group.
                IRow += 1
                If IRow > NSrc Then
                    bEnd = True
                    Exit Sub
                End If
                ' The group ends at the first row whose leading dimension values differ, and IRow
                ' then points at that row for the next call.
                For I = 1 To NDim - 1
                    FldNum = IDimFld(I)
                    Tit = GetAtVal(IRow, FldNum)
                    If Tit <> LastTit(I) Then
                        Exit Do
                    End If
                Next
            Loop
        Catch ex As Exception
            MessageBox.Show("Exception occurred on Input Row " & IRow.ToString & " during MDA Database Numbers Table create: " & vbCrLf & ex.Message, "Unexpected Input Data", MessageBoxButtons.OK)
            bEnd = True
        End Try

    End Sub

    ''' <summary>
    ''' Converts one cell to a measure value and sets bNAND when it holds an NA or ND marker. String
    ''' fields map Y to 1 and N to 0, date fields give 0, and text that does not convert gives 0. A
    ''' real value equal to a marker is moved down by 0.00001, so -128 read from the data becomes
    ''' -128.00001 and stays distinct from NA.
    ''' </summary>
    Public Function GetValFromTableRow(ByVal IRow As Integer, ByVal IFld As Integer, ByRef bNAND As Boolean) As Double
        Dim S1 As String

        bNAND = False
        S1 = GetAtVal(IRow, IFld)
        Select Case AtFldTyp(IFld)
            Case 0
                '   logical 0 -> false = 0.   Translate values to float values.
                If S1 = "Y" Then
                    S1 = "1"
                ElseIf S1 = "N" Then
                    S1 = "0"
                ElseIf S1 = "NA" Then
                    S1 = VALNA
                    bNAND = True
                ElseIf S1 = "ND" Then
                    S1 = VALND
                    bNAND = True
                End If

            Case 2
                S1 = "0"
                '   Ignore date type for measures.....
        End Select

        Try
            VALL = Convert.ToDouble(S1)
        Catch
            VALL = 0
        End Try
        If Not bNAND Then
            If VALL = VALNA Then
                VALL = VALNA - 0.00001
            ElseIf VALL = VALND Then
                VALL = VALND - 0.00001
            End If
        End If


        Return VALL
    End Function
    ''' <summary>
    ''' Shows ICnt of NCnt on the progress form and returns True when the user has asked to stop.
    ''' The percentage keeps one decimal: 37 of 200 gives IPercent 185 and PER 18.5. DoEvents lets
    ''' the form handle a click on its stop control between calls.
    ''' </summary>
    Public Function UpdateStatusForm(ByVal ICnt As Integer, ByVal NCnt As Integer) As Boolean
        ' Counts past the end are clamped so the display never passes 100 percent.
        If ICnt > NCnt Then ICnt = NCnt
        IPercent = CInt(CSng(ICnt) / NCnt * 1000)
        PER = IPercent / 10

        fShwStat.HScroll1.Value = PER
        fShwStat.lblNumCopied.Text = ICnt.ToString
        fShwStat.lblPercentComplete.Text = PER.ToString
        fShwStat.Refresh()
        System.Windows.Forms.Application.DoEvents()
        Return fShwStat.INTERUPT

    End Function
    ''' <summary>
    ''' Sets the status label and the record total and shows the form; any exception, such as the
    ''' form not existing yet, is ignored.
    ''' </summary>
    Public Sub UpdateStatusText(ByVal sTxt As String, ByVal NCnt As Integer)

        Try
            fShwStat.SS.Items("lblStatus").Text = sTxt
            fShwStat.lblNumRecs.Text = NCnt.ToString

            fShwStat.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps a type name such as String or Int32, in any letter case, to a field type code: 0
    ''' string, 2 date, 3 for a 32- or 16-bit integer, and 1 for everything else, including Double
    ''' and Int64.
    ''' </summary>
    Public Shared Function ISetFldTyp(ByRef strFldType As String) As Integer
        Select Case LCase(strFldType)
            Case "string"
                Return 0
            Case "date", "datetime"
                Return 2
            Case "int32", "integer", "int16"
                Return 3
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' Counts distinct elements per dimension, adds the Measures dimension when requested, and
    ''' fills EleTit and ITit. Distinctness is judged on StrV2's text, comparing each row of the
    ''' view sorted on that dimension with the last distinct value, so equal texts must be adjacent
    ''' after the sort. Always returns False.
    ''' </summary>
    Public Function GetDistinctDimTitles(ByRef DV As DataView) As Boolean
        Dim I As Integer
        Dim J As Integer

        MaxNElmt = 0

        For I = 1 To NDim
            DV.Sort = GSubs.AddBraket(DimTit(I))

            ' Local J counts distinct values while Me.J walks the rows; the two names refer to
            ' different variables, and starting at row 0 only compares that row with itself.
            J = 0
            If DV.Count > 0 Then
                J = 1
                Dim StrV As String = StrV2(DV(0), DimTit(I), AtFldTyp(IDimFld(I)))
                For Me.J = 1 To DV.Count
                    If StrV <> StrV2(DV(Me.J - 1), DimTit(I), AtFldTyp(IDimFld(I))) Then
                        J += 1
                        StrV = StrV2(DV(Me.J - 1), DimTit(I), AtFldTyp(IDimFld(I)))
                    End If
                Next
                NElmt(I) = J
                If J > MaxNElmt Then MaxNElmt = J
            End If
        Next

        If bAddMeasureDim Then
            NDim += 1
            If NDim <= 7 Then
                If NMeasSel >= MaxNElmt Then MaxNElmt = NMeasSel


                ' The Measures title names a table, so it must not match a field dimension's
                ' title. On a match a number is appended and the scan restarts: with dimensions
                ' Measures and Measures1, the title becomes Measures1, then Measures2.
                DimTit(NDim) = "Measures"
                Me.J = 0
                I = 0
                Do While I < NDim - 1
                    I += 1
                    If DimTit(I) = DimTit(NDim) Then
                        Me.J += 1
                        DimTit(NDim) = "Measures" & Me.J.ToString
                        I = 0
                    End If
                Loop

                NElmt(NDim) = NMeasSel
            End If
        End If

        ' Both arrays are sized to the largest dimension so one rectangle holds every dimension;
        ' unused slots stay empty.
        ReDim EleTit(MaxNElmt, NDim)
        ReDim ITit(MaxNElmt, NDim)

        For I = 1 To NDim
            If I < NDim Or Not bAddMeasureDim Then
                DV.Sort = GSubs.AddBraket(DimTit(I))
                J = 0
                If DV.Count > 0 Then
                    J = 1
                    EleTit(J, I) = StrV2(DV(0), DimTit(I), AtFldTyp(IDimFld(I)))

                    ' ITit starts as the identity, recording each title's position in value order
                    ' before SortCWB moves it.
                    ITit(J, I) = J
                    For Me.J = 2 To DV.Count
                        If EleTit(J, I) <> StrV2(DV(Me.J - 1), DimTit(I), AtFldTyp(IDimFld(I))) Then
                            J += 1
                            EleTit(J, I) = StrV2(DV(Me.J - 1), DimTit(I), AtFldTyp(IDimFld(I)))
                            ITit(J, I) = J
                        End If
                    Next
                    NElmt(I) = J
                End If
            Else
                ' Measure elements take the measure titles in selection order.
                For Me.J = 1 To NElmt(NDim)
                    EleTit(Me.J, NDim) = MeasTit(Me.J)
                    ITit(Me.J, NDim) = Me.J

                Next
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Sorts the source through a new DataView on the given fields in the given order. Dates
    ''' grouped by day are truncated in DataTbl itself, so every later read sees the truncated
    ''' value.
    ''' </summary>
    Public Sub SetSort(ByVal NSort As Integer, ByVal ISortFld() As Integer)
        Dim SortStr As String = ""

        For I = 1 To NSort
            ' A date grouped by day is sorted by day too, so the rows of one day stay together
            ' under the later sort keys.
            If bDateTrunc And AtFldTyp(ISortFld(I)) = 2 Then
                Dim Fld As String = AtFldTit(ISortFld(I))
                For Each Rw As DataRow In DataTbl.Rows
                    If Not IsDBNull(Rw(Fld)) Then Rw(Fld) = CDate(Rw(Fld)).Date
                Next
            End If
            SortStr = SortStr & AtFldTit(ISortFld(I))
            If I <> NSort Then
                SortStr = SortStr & ", "
            End If
        Next
        ' The view holds current rows only, and GetAtVal reads row positions from it.
        DV = New DataView(DataTbl, Nothing, SortStr, System.Data.DataViewRowState.CurrentRows)

        DV.Sort = SortStr
    End Sub


    ''' <summary>
    ''' Renders a view cell as the text used for grouping and titles. A database null becomes the
    ''' word null, dates become yyyy/MM/dd when bDateTrunc is set, integer fields go through
    ''' FormatNumber with no decimals, and other types use ToString.
    ''' </summary>
    Function StrV2(ByRef rw As DataRowView, ByVal fld As String, ByVal IFldTyp As Integer) As String
        If IsDBNull(rw(fld)) Then
            Return "null"
        End If
        Select Case IFldTyp
            Case 0, 1
                Return rw(fld).ToString
            Case 2      ' date
                If bDateTrunc Then
                    Return Format(rw(fld), "yyyy/MM/dd")
                Else
                    Return rw(fld).ToString
                End If
            Case 3
                Return FormatNumber(rw(fld), 0)

        End Select
        Return rw(fld).ToString

    End Function
    ''' <summary>
    ''' Returns the text of field IFld in 1-based row IRec of the sorted view. A field number past
    ''' the source's field count reads as null, the same text StrV2 gives a database null.
    ''' </summary>
    Public Function GetAtVal(ByRef IRec As Integer, ByRef IFld As Integer) As String
        If IFld > NDTFlds Then Return "null"

        Dim rw As DataRowView
        rw = DV(IRec - 1)
        Return StrV2(rw, AtFldTit(IFld), AtFldTyp(IFld))
    End Function


    ''' <summary>
    ''' Shell sort with halving gaps: it compares elements a gap apart and swaps them, stepping back
    ''' by the gap after a swap until the earlier element is not greater. For N = 5 the gaps are 2,
    ''' then 1. N below 2 gives a zero gap and leaves the arrays unchanged.
    ''' </summary>
    Private Shared Sub SortCWB(ByRef Titls(,) As String, ByRef ITTAB(,) As Integer, ByRef N As Integer, ByRef IDim As Integer)
        '   This Sub will take the Titls (a 2 Dimension Array) and
        '   the ITTAB and sort both arrays by comparing the Titles.
        '   Titls contains the Titles and ITTAB contains the record
        '   number of the title.

        Dim ND, J, T3 As Integer
        Dim ST1 As String

        ND = Int(N / 2)

        Do Until ND = 0
            Dim S As Integer
            S = N - ND
            For J = 1 To S
                Dim K As Integer

                K = J

5:              Dim L As Integer
                L = K + ND
                ' Label 5 is the re-entry point for the step back; jumping to 25 ends this J once
                ' the pair is in order.
                If Titls(K, IDim) <= Titls(L, IDim) Then GoTo 25
                ' Exchange the elements
15:             ST1 = Titls(K, IDim)
                Titls(K, IDim) = Titls(L, IDim)
                Titls(L, IDim) = ST1
                T3 = ITTAB(K, IDim)
                ITTAB(K, IDim) = ITTAB(L, IDim)
                ITTAB(L, IDim) = T3
                K = K - ND

                If K >= 1 Then GoTo 5
25:         Next
            ND = Int(ND / 2)
        Loop

    End Sub
End Class
