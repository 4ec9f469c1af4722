''' <summary>
''' Dialog where the user writes or picks a SQL select, tests it by loading its result into the
''' builder's shared DataTbl, and on OK stores the date-truncation choice. Load fills the combo from
''' the builder's table list and seeds the query from the first entry. The bTblOK flag ties the
''' buttons together: a successful test sets it, any text edit clears it, and OK reruns the query
''' unless the current text has already been tested successfully.
''' </summary>
Public Class frmCreateTableFromSql
    Public MDABuilder As clsMDABuilder
    Dim bLoaded As Boolean = False
    Public Sql As String
    Dim IEdit As Integer

    Private Sub ResizeForm()
    End Sub

    Private Sub CreateRSEletab2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeForm()
    End Sub

    Private Sub CreateRSEletab2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If txtSql.Text.Trim.Length = 0 Then
            txtSql.Text = "Select * from [table...]"
        End If
        ResizeForm()
        cmbTable.Items.Clear()
        LoadTabls2combo()
        bLoaded = True
        'set TextArea to contain correct Sql statement
        If MDABuilder.ds.dsInfo.IDatabaseType = DBType.DBTYP_ACCESSXL Then cmbTable.Enabled = False
        If cmbTable.Items.Count > 0 Then
            ' Selecting index 0 raises SelectedIndexChanged, so the placeholder text is replaced
            ' by a query on the first table.
            cmbTable.SelectedIndex = 0
            Combo1Change()
        End If
    End Sub
    Sub Combo1Change()
        If MDABuilder.ds.dsInfo.IDatabaseType = DBType.DBTYP_ACCESSXL Then
            ' Uses the [name$] sheet reference form that Excel data sources expect.
            txtSql.Text = "Select * From [" & MDABuilder.ds.WorkSheetName & "$]"
        Else
            txtSql.Text = "Select * From " & AB(Me.cmbTable.Text)
        End If
    End Sub
    Sub LoadTabls2combo()
        ' The loop variable is the shared GlbSubs.Row, so it still holds the last table row once
        ' the loop ends.
        For Each GlbSubs.Row In MDABuilder.ds.TblofTbls.Rows
            cmbTable.Items.Add(GlbSubs.Row.Item("Table_Name"))
        Next
    End Sub
    Dim bTblOK As Boolean
    Private Sub btnTestSql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestSql.Click
        bTblOK = GetTable()
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK only reruns the query when no successful test has happened since the last edit.
        If Not bTblOK Then
            bTblOK = GetTable()
        End If
        If bTblOK Then
            MDABuilder.bDateTrunc = Me.chkDateTrunc.Checked
            Me.Close()
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        MDABuilder.HP.HelpNamespace = MDABuilder.Helpfile
        Help.ShowHelp(Me, MDABuilder.HP.HelpNamespace, HelpNavigator.KeywordIndex, "Query Creation without Element Selector")
    End Sub
    Private Sub btnTableMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTableMenu.Click
        Dim frm As New frmCreateTableFromTable
        frm.MDABuilder = MDABuilder
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtSql.Text = frm.RSSql
        End If
    End Sub
    Private Sub cmbTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTable.SelectedIndexChanged
        Combo1Change()
    End Sub
    Function GetTable() As Boolean
        Sql = LTrim(txtSql.Text)
        ' On failure the label reports the problem and False is returned, so bTblOK stays False
        ' and OK keeps the dialog open.
        If Not GlbSubs.OpenTable(Sql, MDABuilder.DataTbl, MDABuilder.ds.Dbo.cnn) Then
            Me.lblSqlResult.Text = "Result: Problem with the Sql Statement."
            GetTable = False
            Exit Function
        End If
        Me.lblSqlResult.Text = "Result: Datatable returned with " & MDABuilder.DataTbl.Rows.Count.ToString & " rows."
        Return True
    End Function
    Dim N As Integer
    Private Sub txtSql_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSql.TextChanged
        ' Any change, including text set by Combo1Change or the table-menu dialog, invalidates the
        ' last test.
        bTblOK = False
    End Sub
End Class
