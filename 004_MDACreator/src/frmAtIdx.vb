' A dialog that links attribute fields of the calling form to a table, an index column and a title
' column, and writes those links back into that form's parallel arrays. On load it fills the table
' list from the dataset's table of tables, lists attributes 1 to NAtFlds, and shows the links that
' already exist in the grid. Choosing a table reloads both column lists by querying that table. OK
' rebuilds every link from the grid; Cancel keeps the old links. fCTFT and MDABuilder must be set
' before the form loads.
Imports MDA
Imports MySub = EvroVan.GlbSubs
Public Class frmAtIdx
    Public fCTFT As frmCreateTableFromTable
    Public MDABuilder As clsMDABuilder
    Private Sub AtIdx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbTab.Items.Clear()
        For Each MySub.Row In MDABuilder.ds.TblofTbls.Rows
            cmbTab.Items.Add(MySub.Row("Table_Name"))
        Next
        ' Moving the selection to the first table raises SelectedIndexChanged, which loads the
        ' column lists. The code assumes the table list is not empty.
        cmbTab.SelectedIndex = 0
        cmbAtr.Items.Clear()
        Dim I As Integer
        ' The attribute arrays are 1-based. Only attributes with a non-blank table name get a grid
        ' row.
        For I = 1 To fCTFT.NAtFlds

            cmbAtr.Items.Add(fCTFT.AtFldTit(I))
            If fCTFT.AtFldTab(I).Trim.Length > 0 Then
                DGV1.Rows.Add(New Object() {fCTFT.AtFldTit(I), fCTFT.AtFldTab(I), fCTFT.AtFldTabIdx(I), fCTFT.AtFldTabFld(I)})
            End If

        Next
        cmbAtr.SelectedIndex = 0
        LoadCmbs()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim IFound As Boolean = False
        Dim I As Integer

        For I = 0 To DGV1.Rows.Count - 1
            ' Column 0 holds the attribute title, which acts as the key, so each attribute has at
            ' most one link row.
            If DGV1(0, I).Value.ToString = cmbAtr.Text Then
                IFound = True
                Exit For
            End If
        Next
        If IFound Then
            MessageBox.Show("Attribute is currently in a link definition.  Multiple links with the same attribute is currenly unavailable.", "Attribute is in use.")
            Exit Sub
        End If

        DGV1.Rows.Add(New Object() {cmbAtr.Text, cmbTab.Text, cmbIdx.Text, cmbTit.Text})
    End Sub


    Private Sub cmbTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTab.SelectedIndexChanged
        LoadCmbs()
    End Sub
    Private Sub LoadCmbs()
        Dim dt1 As DataTable = Nothing
        cmbIdx.Items.Clear()
        cmbTit.Items.Clear()
        If Len(Trim(cmbTab.Text)) > 0 Then
            ' The column names come from a Select * on the chosen table. If the open fails, both
            ' column lists stay empty.
            If MySub.OpenTable("Select * from " & MySub.AB(cmbTab.Text), dt1, MDABuilder.ds.Dbo.cnn) Then
                For Each MySub.Col In dt1.Columns

                    cmbIdx.Items.Add(MySub.Col.ColumnName)
                    cmbTit.Items.Add(MySub.Col.ColumnName)
                Next
                cmbIdx.SelectedIndex = 0
                cmbTit.SelectedIndex = 0
            End If
        End If

    End Sub
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim I, J As Integer

        ' Every link is cleared first, so an attribute whose row was deleted from the grid ends up
        ' unlinked.
        For I = 1 To fCTFT.NAtFlds
            fCTFT.AtFldTab(I) = ""
            fCTFT.AtFldTabIdx(I) = ""
            fCTFT.AtFldTabFld(I) = ""
        Next

        For J = 0 To DGV1.Rows.Count - 1
            For I = 1 To fCTFT.NAtFlds
                ' Rows are matched to attributes by title. If two attributes share a title, both
                ' receive the same link.
                If DGV1(0, J).Value.ToString = fCTFT.AtFldTit(I) Then
                    fCTFT.AtFldTab(I) = DGV1(1, J).Value.ToString
                    fCTFT.AtFldTabIdx(I) = DGV1(2, J).Value.ToString
                    fCTFT.AtFldTabFld(I) = DGV1(3, J).Value.ToString
                End If
            Next
        Next

        Me.Close()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If DGV1.Rows.Count = 0 Then
            MessageBox.Show("No Rows are currently Defined.", "No Rows Defined.") : Exit Sub
        End If

        If DGV1.SelectedRows.Count = 0 Then
            MessageBox.Show("No Row is currently Selected.", "No Row Selected.") : Exit Sub
        End If

        For Each DGVR As DataGridViewRow In DGV1.SelectedRows
            DGV1.Rows.Remove(DGVR)
        Next
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        MDABuilder.HP.HelpNamespace = MDABuilder.Helpfile
        Help.ShowHelp(Me, MDABuilder.HP.HelpNamespace, HelpNavigator.KeywordIndex, "Query Creation with Element Selector")
    End Sub
End Class
