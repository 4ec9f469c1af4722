' Lets the user choose which table columns become dimensions and which become measures, and where
' to build a multi-dimensional output database: an Access file or a SQL Server database. The
' constructor reads column titles and types from the builder's DataTbl and fills both checked list
' boxes from the builder's earlier selections. It also loads the saved file, server and
' authentication settings. OK runs SetSelectedFields, which checks the destination, writes the
' chosen measures and dimensions back into the shared clsMDABuilder arrays and calls
' GetDistinctDimTitles. The builder's arrays are 1-based with index 0 unused, while list box items
' and table columns are 0-based, so indexes shift by one throughout.
Imports EvroVan

Public Class frmMDABuilder

    ''' <summary>
    ''' Shared with the caller and written directly by SetSelectedFields and the event handlers.
    ''' Values written before a validation failure stay on the builder even if the dialog is then
    ''' cancelled.
    ''' </summary>
    Public MDABuilder As clsMDABuilder
    Public bPossibleAttr() As Boolean

    Public IAvailAttrFld() As Integer
    Public NAvailAttrFld As Integer

    ''' <summary>
    ''' The order matters. AtFldTit must be filled before either list box is built, because both
    ''' lists take their item text from it.
    ''' </summary>
    Sub New(ByRef MDABuilderI As clsMDABuilder)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MDABuilder = MDABuilderI

        With MDABuilder

            txtMDAFile.Text = .MDAOutDBI.strDbFile

            'Fill the dimensions Listbox with all unique titles...
            '----------------------
            ReDim .AtFldTit(.NDTFlds)
            ReDim .AtFldTyp(.NDTFlds)

            '2nd row (index 1) has the Titles...
            Dim C As Integer
            Dim R As Integer
            For C = 1 To .NDTFlds 'column counter, not including the Row title column
                ' Title index C maps to table column C-1. For example, C=1 reads column 0.
                .AtFldTit(C) = .DataTbl.Columns(C - 1).ColumnName 'Table Column is base 0

                ' The type is looked up by name after GSubs.RemoveBraket, so each processed title
                ' must still match a column name in DataTbl.
                Dim TmpTitle As String = GSubs.RemoveBraket(.AtFldTit(C))
                Dim FldType As String = .DataTbl.Columns(TmpTitle).DataType.Name
                ' Converts the .NET type name, such as "String" or "Double", into the builder's
                ' own field type code.
                .AtFldTyp(C) = clsMDABuilder.ISetFldTyp(FldType)
            Next C
            '-----------------------------------------------------

            chkUseSortFields.Visible = .NAtrSrt > 1
            chkUseSortFields.Checked = .bUseETSortAtrs

            ' If setting Checked above changed its value, CheckedChanged has already rebuilt the
            ' list. This call makes sure the list is filled in either case.
            SetupDimFieldsListBox()

            '----------------------------------------------

            'Fill Measures Listbox and make selections where needed..
            For C = 1 To .NDTFlds
                Dim bCheckField As Boolean = False
                ' MeasSel holds 1-based column indexes from an earlier run, so the column whose
                ' index matches is pre-checked.
                For R = 1 To .NMeasSel 'Turn on Checks if field is already selected in the arrays.
                    If C = .MeasSel(R) Then bCheckField = True
                Next R
                clbMeasures.Items.Add(.AtFldTit(C), bCheckField)
            Next C
            '----------------------------------------------

            'Setup File/database fields...
            '=================================================

            txtMDAFile.Text = .Pref.DefMDA_DB_Dir
            If txtMDAFile.Text.Length > 0 And Not txtMDAFile.Text.EndsWith("\") Then txtMDAFile.Text &= "\"
            txtMDAFile.Text &= MDABuilderI.Pref.DefMDADBI.strDbFile
            If .MDAOutDBI.strDbFile.Length > 0 Then
                txtMDAFile.Text = .MDAOutDBI.strDbFile
                btnOK.Enabled = True
            End If
            ' If the name still ends in a backslash, for example when the default file name is
            ' empty, "temp" is appended. So "Data\" becomes "Data\temp".
            If txtMDAFile.Text.EndsWith("\") Then txtMDAFile.Text &= "temp"

            ' Codes 1 to 3 select a matching radio button, and any other value means no
            ' attributes. SetSelectedFields writes the same codes back, using 0 for none.
            Select Case .IDimensionalAttributesOption
                Case 1
                    rbAllAttributes.Checked = True
                Case 2
                    rbPromptAttributes.Checked = True
                Case 3
                    rbForceAttributes.Checked = True
                Case Else
                    rbNoAttributes.Checked = True
            End Select

            ' The check box has the inverse meaning of bAddMeasureDim.
            chkNoMeasureDim.Checked = Not .bAddMeasureDim


            txtSServer.Text = .Pref.DefMDADBI.strServer
            cmbSSDatabase.Text = .Pref.DefMDADBI.strDatabase

            ' Database types 0 and 1 show the first tab (Access file), and any other type shows
            ' the SQL Server tab. Changing the tab fires SelectedIndexChanged, which stores
            ' SelectedIndex+1 back into IDatabaseType.
            If (.MDAOutDBI.IDatabaseType = 1) Or (.MDAOutDBI.IDatabaseType = 0) Then
                tabDatabase.SelectedIndex = 0
            Else
                tabDatabase.SelectedIndex = 1
            End If


            ' Setting a radio button fires its CheckedChanged handler, which enables or disables
            ' the username and password fields.
            If .MDAOutDBI.IAuthType = 1 Then
                rbWindowsAuth.Checked = True
            Else
                rbSqlServerAuth.Checked = True
            End If
        End With 'MDABuilder
    End Sub

    Private Sub frmMDABuild_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        GSubs.GetFileName(MDABuilder.Pref.DefMDA_DB_Dir, MDABuilder.MDAOutDBI.strDbFile, "Enter Multi-Dimensional Access Database Name.", "MDA Database (*.mdb)|*.mdb|All Files (*.*)|*.*")

        ' An empty strDbFile after the dialog leaves the text box as it was.
        If Len(MDABuilder.MDAOutDBI.strDbFile) <> 0 Then
            GSubs.AddExt(MDABuilder.MDAOutDBI.strDbFile, ".mdb", 1)
            txtMDAFile.Text = MDABuilder.MDAOutDBI.strDbFile
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' When validation fails, the dialog stays open so the user can correct the entries.
        If SetSelectedFields() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds clbDims in one of two modes. In sort-field mode a column is checked when its
    ''' position equals IAtrPosinTab(IAtrSrt(j)) for some j from 1 to NAtrSrt-1. For example, if
    ''' IAtrSrt(1)=2 and IAtrPosinTab(2)=4, column 4 is checked. In the other mode a column is
    ''' checked when its index appears in IDimFld(1..NDimFld).
    ''' </summary>
    Sub SetupDimFieldsListBox()
        Dim i As Integer, j As Integer
        'Default to Possible Dimensional Attributes Sort Fields...
        '=================================================
        clbDims.Items.Clear()
        If chkUseSortFields.Checked Then

            For i = 1 To MDABuilder.NDTFlds 'column counter, not including the Row title column
                Dim CurrentState As Boolean = False
                For j = 1 To MDABuilder.NAtrSrt - 1
                    If (i = MDABuilder.IAtrPosinTab(MDABuilder.IAtrSrt(j))) Then CurrentState = True
                Next j
                clbDims.Items.Add(MDABuilder.AtFldTit(i), CurrentState)
            Next i
        Else

            For i = 1 To MDABuilder.NDTFlds 'column counter, not including the Row title column
                Dim CurrentState As Boolean = False
                For j = 1 To MDABuilder.NDimFld 'dimension counter, including the Element Title column
                    If (i = MDABuilder.IDimFld(j)) Then CurrentState = True
                Next j
                clbDims.Items.Add(MDABuilder.AtFldTit(i), CurrentState)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Checks the destination first, then measures, then dimensions, and returns False at the first
    ''' failure after showing a message. A dimension count outside 2 to 7 is the one case that does
    ''' not stop early. It sets the result to False but still saves the attributes option.
    ''' </summary>
    Function SetSelectedFields() As Boolean
        Dim bRval As Boolean = True
        Dim I As Integer, J As Integer, K As Integer, L As Integer, M As Integer, N As Integer
        Dim RetVal As Integer

        MDABuilder.MDAOutDBI.strServer = txtSServer.Text
        ' Tab index 0 gives type 1 (Access file), and tab index 1 gives type 2.
        MDABuilder.MDAOutDBI.IDatabaseType = tabDatabase.SelectedIndex + 1
        If rbSqlServerAuth.Checked Then
            MDABuilder.MDAOutDBI.IAuthType = 2
        Else
            MDABuilder.MDAOutDBI.IAuthType = 1
        End If

        If MDABuilder.MDAOutDBI.IDatabaseType = 1 Then
            ' A name ending in a backslash names only a directory, so it is treated as missing.
            If txtMDAFile.Text.Length = 0 Or txtMDAFile.Text.EndsWith("\") Then
                MessageBox.Show("MDA Database Name is not entered.", "No Database Name.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            MDABuilder.MDAOutDBI.strDbFile = txtMDAFile.Text

            GSubs.AddExt(MDABuilder.MDAOutDBI.strDbFile, ".mdb", 1)

            ' An existing file is deleted only after the user answers Yes. If Kill throws for any
            ' reason, the method aborts and keeps the file.
            If GSubs.Exist(MDABuilder.MDAOutDBI.strDbFile) Then
                RetVal = MsgBox(MDABuilder.MDAOutDBI.strDbFile & " already exists." & vbCrLf & _
                 "(and could be in use by another Plot)" & vbCrLf & vbCrLf & _
                 "Overwrite it?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Overwrite the Access Database file?")
                If (RetVal = MsgBoxResult.No) Or (RetVal = MsgBoxResult.Cancel) Then
                    Return False
                Else
                    Try
                        Kill(MDABuilder.MDAOutDBI.strDbFile)
                    Catch ex As Exception
                        MsgBox("There was a problem deleting the old database: " & MDABuilder.MDAOutDBI.strDbFile & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information, "Database Overwrite Problem.")
                        Return False
                    End Try
                End If
            End If
        Else
            If txtSServer.Text.Length = 0 Then
                MessageBox.Show("MDA Sql Server, Server Name is not entered.", "No Database Server Name.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If cmbSSDatabase.Text.Length = 0 Then
                MessageBox.Show("MDA Sql Server, Database Name is not entered.", "No Database Name.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            If rbSqlServerAuth.Checked Then
                If txtUsername.Text.Length = 0 Then
                    MessageBox.Show("MDA Sql Server, Database Username is not entered.", "No Database Username.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
                If txtPassword.Text.Length = 0 Then
                    MessageBox.Show("MDA Sql Server, Database Password is not entered.", "No Database Password.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            End If
            ' Stores the file text box even on the SQL Server path, together with the server
            ' credentials.
            MDABuilder.MDAOutDBI.strDbFile = txtMDAFile.Text
            MDABuilder.MDAOutDBI.strDatabase = cmbSSDatabase.Text
            MDABuilder.MDAOutDBI.strUsername = txtUsername.Text
            MDABuilder.MDAOutDBI.strPassword = txtPassword.Text

        End If


        'get information on Element Fields Selected
        '=================================================
        MDABuilder.NMeasSel = 0 'look for Element fields to tranfer
        ' List item I-1 corresponds to table column I-1, because the list was filled in column
        ' order. MeasSel and MeasTit must already be large enough for every checked item, since
        ' they are not resized here.
        For I = 1 To clbMeasures.Items.Count
            If clbMeasures.GetItemChecked(I - 1) Then
                MDABuilder.NMeasSel += 1
                MDABuilder.MeasSel(MDABuilder.NMeasSel) = I
                MDABuilder.MeasTit(MDABuilder.NMeasSel) = MDABuilder.DataTbl.Columns(I - 1).ColumnName
            End If
        Next I
        If MDABuilder.NMeasSel < 1 Then 'No Element fields selected.
            MessageBox.Show("Must select at least one Data Field.  Please Reselect.", "No Data Fields Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        '----------------------------------------------


        'Get information on what fields are going to be dimensions.
        '==========================================================
        MDABuilder.NDimFld = 0
        MDABuilder.bUseETSortAtrs = chkUseSortFields.Checked

        ' Manual mode adds each checked item in list order and skips any titled mda_element_type,
        ' compared case-insensitively. The other checked items are still added.
        If chkUseSortFields.Checked = False Then
            For I = 1 To clbDims.Items.Count
                If clbDims.GetItemChecked(I - 1) Then
                    If clbDims.Items(I - 1).ToString.ToLower = "mda_element_type".ToLower Then
                        MsgBox("MDA_Element_Type is a reserved column, and cannot be used as a dimension name.", _
                            MsgBoxStyle.Information, "MDA_Element_Type is a Reserved Title")
                        Continue For
                    End If
                    MDABuilder.NDimFld += 1
                    MDABuilder.IDimFld(MDABuilder.NDimFld) = I
                End If
            Next I
        Else 'CHECKED - use Table Element Sort Attributes.
            ' Sort mode ignores clbDims, which is disabled, and takes the NAtrSrt-1 sort
            ' attributes in order.
            For I = 1 To MDABuilder.NAtrSrt - 1
                MDABuilder.NDimFld += 1
                MDABuilder.IDimFld(MDABuilder.NDimFld) = MDABuilder.IAtrPosinTab(MDABuilder.IAtrSrt(I))
            Next I
        End If


        MDABuilder.NDim = MDABuilder.NDimFld
        ' Starts at 1 because the loop below multiplies in each dimension's element count.
        MDABuilder.NOutRecs = 1

        For I = 1 To MDABuilder.NDim
            K = MDABuilder.IDimFld(I)
            MDABuilder.DimTit(I) = MDABuilder.AtFldTit(K)
            ' Any title containing a single quote rejects the whole selection.
            If MDABuilder.DimTit(I).Contains("'") Then
                MessageBox.Show("Dimension Titles can not contain a Single Quote (')." & vbCrLf & vbCrLf & _
                    MDABuilder.DimTit(I) & " has a Single Quote.", _
                    "Invalid Dimension Title: " & MDABuilder.DimTit(I), MessageBoxButtons.OK)
                Return False
            End If
        Next I
        MDABuilder.bAddMeasureDim = Not chkNoMeasureDim.Checked


        'Get the actual dimensions
        '===================================================
        MDABuilder.GetDistinctDimTitles(MDABuilder.DataTbl.DefaultView)
        '------------------------------------
        For I = 1 To MDABuilder.NDim
            ' DimTitIn keeps the unmodified title. NElmt and EleTit are read only after
            ' GetDistinctDimTitles has run, and this form does not fill them itself.
            MDABuilder.DimTitIn(I) = MDABuilder.DimTit(I)
            ' When bAddMeasureDim is True, the last dimension is left out of the product, the
            ' renaming and the length scan. For example, element counts 4, 5 and 2 give NOutRecs =
            ' 20 with the measure dimension and 40 without it.
            If (I < MDABuilder.NDim) Or (Not MDABuilder.bAddMeasureDim) Then
                K = MDABuilder.IDimFld(I)
                MDABuilder.NOutRecs *= MDABuilder.NElmt(I)
                MDABuilder.DimTit(I) = MDABuilder.AtFldTit(K)
                ' Dots, slashes, backslashes and spaces become underscores, so "Unit Cost/Qty"
                ' becomes "Unit_Cost_Qty".
                MDABuilder.DimTit(I) = MDABuilder.DimTit(I).Replace(".", "_")
                MDABuilder.DimTit(I) = MDABuilder.DimTit(I).Replace("/", "_")
                MDABuilder.DimTit(I) = MDABuilder.DimTit(I).Replace("\", "_")
                MDABuilder.DimTit(I) = MDABuilder.DimTit(I).Replace(" ", "_")

                For J = 1 To MDABuilder.NElmt(I)
                    M = Len(MDABuilder.EleTit(J, I))
                    ' MaxTitLen only grows and is not reset here, so it can keep a larger value
                    ' from an earlier call.
                    If M > MDABuilder.MaxTitLen Then MDABuilder.MaxTitLen = M
                Next J
            End If
        Next I
        '--------------------------------------------------

        If MDABuilder.NDim < 2 Then
            ' Allows 2 to 7 dimensions. Outside that range the message is shown and the method
            ' continues, so the attributes option is still saved.
            MessageBox.Show("MDA database must have at least 2 dimensions.  Dimensions are created for each sort order attribute, plus an additional 'Measures' Dimension." & vbCrLf & vbCrLf & _
                "Please select the Dimensions.", "Total of 2 or more Dimensions needed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bRval = False
        ElseIf MDABuilder.NDim > 7 Then
            MessageBox.Show("MDA database must have 2-7 dimensions.  Dimensions are created for each sort order attribute, plus an possible additional 'Measures' Dimension." & vbCrLf & _
                        "More than 7 Dimensions have been specified.", _
                        "Max dimensions exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)

            bRval = False
        End If

        If rbAllAttributes.Checked Then
            MDABuilder.IDimensionalAttributesOption = 1
        ElseIf rbPromptAttributes.Checked Then
            MDABuilder.IDimensionalAttributesOption = 2
        ElseIf rbForceAttributes.Checked Then
            MDABuilder.IDimensionalAttributesOption = 3
        Else
            MDABuilder.IDimensionalAttributesOption = 0
        End If

        Return bRval
    End Function


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtMDAFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMDAFile.TextChanged
        If txtMDAFile.Text.Length > 0 Then
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub chkUseSortFields_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseSortFields.CheckedChanged
        If chkUseSortFields.Checked Then
            clbDims.Enabled = False
        Else
            clbDims.Enabled = True
        End If
        SetupDimFieldsListBox()

    End Sub
    ''' <summary>
    ''' ItemCheck fires before the item's state changes, so CheckedItems.Count is still the old
    ''' count and is adjusted by one. For example, with one item checked, checking another gives 2,
    ''' which disables the check box.
    ''' </summary>
    Private Sub clbMeasures_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbMeasures.ItemCheck
        Dim I As Integer
        I = clbMeasures.CheckedItems.Count
        If e.NewValue = CheckState.Checked Then
            I += 1
        Else
            I -= 1
        End If

        ChkMeasuresSelected(I)
    End Sub
    ''' <summary>
    ''' Turning off the measure dimension is allowed only when exactly one measure is selected.
    ''' Otherwise the check box is cleared, which makes bAddMeasureDim True on OK.
    ''' </summary>
    Public Sub ChkMeasuresSelected(ByVal NCount As Integer)
        If NCount = 1 Then
            chkNoMeasureDim.Enabled = True
        Else
            chkNoMeasureDim.Checked = False
            chkNoMeasureDim.Enabled = False
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = MDABuilder.Helpfile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "MDA Database Build")
    End Sub

    Private Sub tabDatabase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabDatabase.SelectedIndexChanged
        ' Keeps IDatabaseType in step with the visible tab before OK is pressed.
        MDABuilder.MDAOutDBI.IDatabaseType = tabDatabase.SelectedIndex + 1

    End Sub

    Private Sub rbSqlServerAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSqlServerAuth.CheckedChanged
        If rbSqlServerAuth.Checked Then
            ' The Nothing check covers events raised during InitializeComponent, before the
            ' constructor assigns MDABuilder.
            If (Not MDABuilder Is Nothing) Then MDABuilder.MDAOutDBI.IAuthType = 2
            Label9.Enabled = True
            Label8.Enabled = True
            txtUsername.Enabled = True
            txtPassword.Enabled = True
        End If
    End Sub

    Private Sub rbWindowsAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWindowsAuth.CheckedChanged
        If rbWindowsAuth.Checked Then
            If (Not MDABuilder Is Nothing) Then MDABuilder.MDAOutDBI.IAuthType = 1
            Label9.Enabled = False
            Label8.Enabled = False
            txtUsername.Enabled = False
            txtPassword.Enabled = False
        End If
    End Sub

    Private Sub txtSSDatabase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Sub not being used in the Dialog...
        If cmbSSDatabase.Text.Length > 0 And txtSServer.Text.Length > 0 Then
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub txtSServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSServer.TextChanged
        ' This handler only enables OK and never disables it.
        If cmbSSDatabase.Text.Length > 0 And txtSServer.Text.Length > 0 Then
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub btnLoadDatabases_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadDatabases.Click
        LoadDatabases()
    End Sub

    ''' <summary>
    ''' Calls GetAuth first so that the clsDatabase is built from the values currently on screen.
    ''' The combo box is refilled from the "name" column only when the list was read successfully,
    ''' and the previously entered database name is then put back.
    ''' </summary>
    Private Sub LoadDatabases()
        GetAuth()
        Dim aDatabase As New MDA.clsDatabase(MDABuilder.MDAOutDBI)
        Dim dt_SSDatabases As DataTable = Nothing
        If aDatabase.GetSSDatabasesTable(dt_SSDatabases) Then
            Me.Cursor = Cursors.WaitCursor
            cmbSSDatabase.Items.Clear()
            For Each row As DataRow In dt_SSDatabases.Rows
                cmbSSDatabase.Items.Add(row("name").ToString)
            Next
            cmbSSDatabase.Text = MDABuilder.MDAOutDBI.strDatabase
            cmbSSDatabase.Enabled = True
            Me.Cursor = Cursors.Default
        Else
            MessageBox.Show("Unable to access the Server: " & MDABuilder.MDAOutDBI.strServer & " with current Name and Authentication.", "Unable to Load Sql Server List of Databases")
        End If
    End Sub
    ''' <summary>
    ''' Copies every connection field from the controls into MDAOutDBI. Any auth type other than SQL
    ''' Server counts as Windows (1).
    ''' </summary>
    Public Sub GetAuth()
        MDABuilder.MDAOutDBI.strDatabase = cmbSSDatabase.Text
        MDABuilder.MDAOutDBI.strDbFile = txtMDAFile.Text
        MDABuilder.MDAOutDBI.strServer = txtSServer.Text
        MDABuilder.MDAOutDBI.strUsername = txtUsername.Text
        MDABuilder.MDAOutDBI.strPassword = txtPassword.Text
        If rbSqlServerAuth.Checked Then
            MDABuilder.MDAOutDBI.IAuthType = 2
        Else
            MDABuilder.MDAOutDBI.IAuthType = 1
        End If

    End Sub

    ''' <summary>
    ''' Loads the controls from MDAOutDBI. Setting a radio button also toggles the credential fields
    ''' through its CheckedChanged handler.
    ''' </summary>
    Public Sub Setup()
        txtSServer.Text = MDABuilder.MDAOutDBI.strServer
        cmbSSDatabase.Text = MDABuilder.MDAOutDBI.strDatabase
        txtUsername.Text = MDABuilder.MDAOutDBI.strUsername
        txtPassword.Text = MDABuilder.MDAOutDBI.strPassword
        If MDABuilder.MDAOutDBI.IAuthType = 1 Then
            rbWindowsAuth.Checked = True
        Else
            rbSqlServerAuth.Checked = True

        End If
        ' When the stored password is blank, both the username and password boxes are cleared.
        If MDABuilder.MDAOutDBI.strPassword.Trim.Length = 0 Then
            txtUsername.Text = ""
            txtPassword.Text = ""
        End If
        ' With a non-empty server name, the database list is loaded immediately, which connects
        ' using the values just loaded.
        If MDABuilder.MDAOutDBI.strServer.Trim.Length > 0 Then
            LoadDatabases()
        End If
    End Sub

End Class
