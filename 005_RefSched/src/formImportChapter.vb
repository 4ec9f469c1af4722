''' <summary>
''' Dialog for choosing either one chapter or all chapters to import, and for setting the shared
''' import flags on the global state and both database objects. The caller fills tbl and calls Setup
''' before showing the dialog. On OK, either import-all is set, or the chosen chapter is looked up
''' and its table is handed to the main form.
''' </summary>
Public Class formImportChapter
    Public Sql As String
    Public Mess As String = ""
    Public tbl As DataTable
    Public tblChapterToImport As DataTable
    Dim fMain As formMain

    Public Sub New(ByVal fMainI As formMain)
        fMain = fMainI
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub formSSLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Databases")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Index 0 is the ALL entry that Setup puts first.
        If ddlChapters.SelectedIndex = 0 Then
            clsGlobals.bDoImport = True
            clsGlobals.Dbo.bDoImport = clsGlobals.bDoImport
            clsGlobals.Dbo2.bDoImport = clsGlobals.bDoImport
            clsGlobals.bImportAll = True
        Else
            clsGlobals.Chapter_Code2 = ddlChapters.Text
            ' Doubling single quotes keeps the chapter code inside the SQL string literal.
            tbl = clsGlobals.Dbo2.GetTab("Select * from RS_Chapters where Chapter_Code='" & Replace(clsGlobals.Chapter_Code2, "'", "''") & "' ", "Chapter_Code2")
            ' The main form receives this table even when the lookup fails.
            fMain.tblChapterToImport = tbl
            ' Zero or several matching rows both count as not found, and no import flag is set
            ' here.
            If tbl.Rows.Count <> 1 Then
                MessageBox.Show("Chapter_Code: " & clsGlobals.Chapter_Code2 & " not found.", "Chapter Code not found.")
            Else
                clsGlobals.bDoImport = True
                clsGlobals.Dbo.bDoImport = clsGlobals.bDoImport
                clsGlobals.Dbo2.bDoImport = clsGlobals.bDoImport
            End If
        End If
        ' OK is returned even when the chapter was not found, so the result alone doesn't show
        ' that an import was set up.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Sub Setup()
        ddlChapters.Items.Clear()
        ddlChapters.Items.Add("ALL")
        ' tbl must already hold rows with a Chapter_Code column.
        For Each DR As DataRow In tbl.Rows
            ddlChapters.Items.Add(DR.Item("Chapter_Code").ToString)
        Next
        ddlChapters.SelectedIndex = 0
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
