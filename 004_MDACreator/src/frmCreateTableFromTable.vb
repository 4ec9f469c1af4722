Option Strict Off
Option Explicit On
Public Class frmCreateTableFromTable
    Inherits System.Windows.Forms.Form
    Public IEdit As Integer
    Public I, J As Integer
    Public bLoaded As Boolean = False
    Public NAtFlds As Integer = 0
    ''' <summary>
    ''' The initializer runs while NAtFlds is still 0, so each array starts with two elements, 0 and
    ''' 1.
    ''' </summary>
    Public AtFldTit(NAtFlds + 1) As String
    Public AtFldTab(NAtFlds + 1) As String
    Public AtFldTabIdx(NAtFlds + 1) As String
    Public AtFldTabFld(NAtFlds + 1) As String
    Public IDspOnly(NAtFlds + 1) As Integer
    Public NAtFldsExt As Integer
    Public RSSql As String

    Public MDABuilder As clsMDABuilder
    Public TblName As String

    Private Sub CreateEletab_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' In edit mode the count is taken from the already-filled selected list, and SetupForm is
        ' skipped so that list is kept.
        NAtFlds = If(Me.IEdit = 0, 0, Me.lbSelAtr.Items.Count)
        If Me.IEdit = 0 Then SetupForm()
    End Sub
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTable.SelectedIndexChanged
        Combo1Change()
    End Sub
    Private Sub btnSelectFields_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSelectFields.Click
        Dim Unique As Boolean
        Frame2.Enabled = True
        For I = 0 To Me.lbAvlAtr.Items.Count - 1
            If Me.lbAvlAtr.GetSelected(I) = True Then
                Unique = True
                For J = 0 To Me.lbSelAtr.Items.Count - 1
                    ' Duplicates are detected by comparing display text, so a column already in
                    ' lbSelAtr is not added or counted twice.
                    If Me.lbAvlAtr.Items.Item(I).ToString = Me.lbSelAtr.Items.Item(J).ToString Then
                        Unique = False
                        Exit For
                    End If
                Next
                If Unique = True Then
                    NAtFlds += 1
                    Me.lbSelAtr.Items.Add(Me.lbAvlAtr.Items.Item(I))
                End If
            End If
        Next
        ' AllocateFields reallocates without Preserve, so any linkage entered earlier for the
        ' arrays is cleared whenever fields are added.
        AllocateFields()
    End Sub
    Public Sub AllocateFields()
        ReDim AtFldTit(NAtFlds + 1)
        ReDim AtFldTab(NAtFlds + 1)
        ReDim AtFldTabIdx(NAtFlds + 1)
        ReDim AtFldTabFld(NAtFlds + 1)
        ReDim IDspOnly(NAtFlds + 1)
        ' With NAtFlds = 3, each array has 5 elements; indices 1 to 4 become empty strings and
        ' index 0 is left Nothing.
        For I = 1 To NAtFlds + 1
            AtFldTit(I) = ""
            AtFldTab(I) = ""
            AtFldTabIdx(I) = ""
            AtFldTabFld(I) = ""
        Next
        If Me.lbSelAtr.Items.Count > 0 Then btnAddTables.Enabled = True
    End Sub

    Public Sub SetupNewTableFormSql()
        Dim I As Integer
        Dim StrWhr As String
        Dim StrSect As String
        Dim StrFrm As String
        Dim StrSel As String
        NAtFldsExt = 0
        For I = 1 To Me.NAtFlds
            ' The first pass only counts fields that have a linked display field, so AtFldTit can
            ' be grown once before the extra names are written.
            If Len(Trim(Me.AtFldTabFld(I))) > 0 Then NAtFldsExt += 1
        Next
        ReDim Preserve AtFldTit(NAtFlds + Me.NAtFldsExt + 1)
        ReDim Preserve Me.IDspOnly(NAtFlds + Me.NAtFldsExt + 1)
        NAtFldsExt = 0
        For I = 1 To Me.NAtFlds
            If Len(Trim(Me.AtFldTabFld(I))) > 0 Then
                NAtFldsExt += 1
                ' Extra select columns are appended after the NAtFlds selected ones. For example,
                ' with 2 selected fields and one link, it goes into AtFldTit(3).
                Me.AtFldTit(Me.NAtFlds + NAtFldsExt) = AddTableName(Me.AtFldTab(I), Me.AtFldTabFld(I))
            End If
        Next
        StrSel = "Select "
        For I = 1 To Me.NAtFlds + NAtFldsExt
            If Not Me.AtFldTit(I).Contains(".") Then
                Me.AtFldTit(I) = Me.TblName & "." & AB(Me.AtFldTit(I))
            End If
            If Me.AtFldTit(I).Contains(" ") Then
                Me.AtFldTit(I) = AB(Me.AtFldTit(I))
            End If
            StrSel = StrSel & Me.AtFldTit(I) & ", "
        Next
        ' This drops the trailing ", ". With no fields, "Select " would become "Selec ", but btnOK
        ' replaces RSSql in that case.
        StrSel = Microsoft.VisualBasic.Left(StrSel, StrSel.Length - 2) & " "
        StrFrm = "From " & AB(Me.TblName) & ", "
        StrWhr = "Where "
        StrSect = ""
        For I = 1 To Me.NAtFlds
            If Len(Trim(Me.AtFldTab(I))) > 0 Then
                StrFrm = StrFrm & AB(Me.AtFldTab(I)) & ", "
                ' Each linked field adds a join condition equating the selected column with the
                ' linked table's index column, followed by " and ".
                StrSect = StrSect & Me.AtFldTit(I) & "=" & AB(Me.AtFldTab(I)) & "." & AB(Me.AtFldTabIdx(I)) & " and "
            End If
        Next
        StrFrm = Microsoft.VisualBasic.Left(StrFrm, StrFrm.Length - 2) & " "
        Me.RSSql = StrSel & StrFrm
        ' StrSect is empty when no table is linked, so the Where clause is then omitted. Otherwise
        ' the last four characters "and " are cut, leaving a trailing space.
        If StrSect.Length >= 4 Then
            StrSect = Microsoft.VisualBasic.Left(StrSect, StrSect.Length - 4)
            Me.RSSql = Me.RSSql & StrWhr & StrSect
        End If
    End Sub
    Private Sub btnOK_Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        Me.IEdit = 0
        SetupTableFormAtrInfo()
        SetupNewTableFormSql()
        ' When nothing is selected, or every column is selected and no linked field exists, the
        ' built statement is replaced by a plain Select * over the table.
        If Me.lbSelAtr.Items.Count = 0 Or
            (Me.lbSelAtr.Items.Count = Me.lbAvlAtr.Items.Count And Me.NAtFldsExt = 0) Then

            ' For database type 3, the query names the builder's worksheet in brackets with a "$"
            ' suffix instead of the combo text.
            If Me.MDABuilder.ds.dsInfo.IDatabaseType = 3 Then
                Me.RSSql = "Select * From [" & Me.MDABuilder.ds.WorkSheetName & "$]"
            Else
                Me.RSSql = "Select * From " & AB(Me.cmbTable.Text)
            End If
        End If
        ' The counter is reset so that a later SetupNewTableFormSql call starts from the selected
        ' fields only.
        Me.NAtFldsExt = 0
        Me.Close()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub btnDefAtr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAddTables.Click
        If ChkSelections() Then
            ' AtFldTit is filled with qualified names before frmAtIdx opens, so the dialog sees
            ' current titles through fCTFT.
            SetupTableFormAtrInfo()
            Dim CFAt As New frmAtIdx With {
                .fCTFT = Me,
                .MDABuilder = Me.MDABuilder
            }
            CFAt.ShowDialog()
        Else
            MessageBox.Show("First select the: " & vbCrLf & vbCrLf & "Attribute Fields." & vbCrLf & vbCrLf & "Then Click here to define additional linkage.", "Initial values not set.", MessageBoxButtons.OK)
        End If
    End Sub
    Private Function ChkSelections() As Boolean
        Dim bRet As Boolean = True
        If Me.lbSelAtr.Items.Count <= 0 Then
            bRet = False
        End If
        ChkSelections = bRet
        Exit Function
        '===USED
    End Function
    Public Sub SetupForm()
        Me.cmbTable.Items.Clear()
        LoadTabls2combo(cmbTable)
        Me.Frame1.Text = "Available Primary Tables: " & Me.cmbTable.Items.Count
        Me.bLoaded = True
        ' Setting the index raises SelectedIndexChanged, which already runs Combo1Change because
        ' bLoaded is True, so the explicit call below repeats the load. An empty table list makes
        ' this assignment throw.
        Me.cmbTable.SelectedIndex = 0
        Me.btnAddTables.Enabled = False
        Combo1Change()
    End Sub
    Public Sub SetupTableFormAtrInfo()
        Me.NAtFlds = Me.lbSelAtr.Items.Count
        For I = 0 To Me.lbSelAtr.Items.Count - 1
            Me.AtFldTit(I + 1) = Me.TblName & "." & AB(Me.lbSelAtr.Items.Item(I))
        Next

    End Sub
    Public Sub Combo1Change()
        With Me.cmbTable
            Dim TableName As String
            Dim rs As Data.DataTable = Nothing

            ' The bLoaded guard ignores selection events raised before SetupForm has finished
            ' filling the combo.
            If bLoaded = True Then
                TableName = AB(.Text)
                Me.lbAvlAtr.Items.Clear()
                ' Changing the primary table discards the earlier selection, because those columns
                ' belong to the old table.
                Me.lbSelAtr.Items.Clear()
                Me.btnAddTables.Enabled = False

                If OpenTable("Select * from " & TableName, rs, MDABuilder.ds.Dbo.cnn) Then
                    ' Only the column names of the returned DataTable are used to fill the
                    ' available list.
                    For Each Col In rs.Columns
                        Me.lbAvlAtr.Items.Add(Col.ColumnName)
                    Next
                    Me.Label2.Text = "Columns for " & TableName & ":" & rs.Columns.Count
                    ' TblName keeps the bracketed form from AB, which the SQL builder later
                    ' prefixes onto unqualified fields.
                    Me.TblName = TableName
                Else
                    MsgBox("Error loading fields for: " & TableName, MsgBoxStyle.OkOnly, "Error Opening Table: " & TableName)
                End If
            End If
        End With

        '===USED
    End Sub
    Public Sub LoadTabls2combo(ByRef Combo1 As ComboBox)

        For Each Row In Me.MDABuilder.ds.TblofTbls.Rows
            ' The combo shows each row's Table_Name value from the builder's table list.
            Combo1.Items.Add(Row.Item("Table_Name"))
        Next

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.IEdit = 0
        Me.Close()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '===USED
    End Sub

    Private Sub btnClearSelected_Click(sender As Object, e As EventArgs) Handles btnClearSelected.Click
        ' The count is reset without reallocating the arrays; the next select button call resizes
        ' them through AllocateFields.
        Me.NAtFlds = 0
        Me.lbSelAtr.Items.Clear()
        Me.btnAddTables.Enabled = False
    End Sub

    Private Sub Frame2_Enter(sender As Object, e As EventArgs) Handles Frame2.Enter

    End Sub

    Private Sub btnSelectAllFields_Click(sender As Object, e As EventArgs) Handles btnSelectAllFields.Click
        Dim NoDuplicate As Boolean
        Frame2.Enabled = True
        For I = 0 To Me.lbAvlAtr.Items.Count - 1
            NoDuplicate = True
            For J = 0 To Me.lbSelAtr.Items.Count - 1
                If Me.lbAvlAtr.Items.Item(I).ToString = Me.lbSelAtr.Items.Item(J).ToString Then
                    NoDuplicate = False
                    Exit For
                End If
            Next
            If NoDuplicate = True Then
                NAtFlds += 1
                Me.lbSelAtr.Items.Add(Me.lbAvlAtr.Items.Item(I))
            End If
        Next
        ' After the loop, every available column is in lbSelAtr, so the count is set directly to
        ' the available total.
        Me.NAtFlds = Me.lbAvlAtr.Items.Count
        AllocateFields()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' The help path is copied into HP before the keyword index is shown for this topic.
        MDABuilder.HP.HelpNamespace = MDABuilder.Helpfile
        Help.ShowHelp(Me, MDABuilder.HP.HelpNamespace, HelpNavigator.KeywordIndex, "Query Creation with Element Selector")
    End Sub
End Class
