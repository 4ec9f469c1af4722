''' <summary>
''' Shows the rows of RS_Chapters in a drop-down and lets the user pick, rename, add, clear or
''' delete a chapter. Picking works in two stages. TmpSelectChapter reads the chosen row into
''' tmpChapter_Code and tmpChp_ID and fills the edit controls. SelectChapter then copies those
''' values into the shared Chapter_Code and Chp_ID, stores the choice through DBPrefs and rebuilds
''' the tables that depend on the chapter. The Iloaded flag stays False while the form loads and
''' while the save and add paths refill the combo, so the selection handler does not promote a
''' chapter partway through. In the limited version the chapter count is checked against
''' LimMaxChapters on load and before each add.
''' </summary>
Public Class formChapters
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gates ddlChapters_SelectedIndexChanged; it is set True only at the end of the load and again
    ''' after each combo reload in the save and add paths.
    ''' </summary>
    Dim Iloaded As Boolean = False
    Dim DefMaxRefsin As Integer ' Maximum Number of Refs allowed for Initial creation.


    Dim fMain As formMain   ' Form Main is Used For Passing Variables and Such
    ''' <summary>
    ''' Scratch table that each lookup below overwrites, so its contents are only meaningful right
    ''' after the query that filled it.
    ''' </summary>
    Private tblChapters As DataTable
    ''' <summary>
    ''' The chapter shown in the editor, which may differ from the current Chapter_Code until
    ''' SelectChapter promotes it.
    ''' </summary>
    Public tmpChapter_Code As String
    Public tmpChp_ID As Integer
    Dim Sql As String = ""

    ''' <summary>
    ''' The main form is stored before InitializeComponent runs.
    ''' </summary>
    Public Sub New(ByVal fMainI As formMain)
        MyBase.New()
        fMain = fMainI
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub Chapters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Preferences are read for whichever chapter is current before the combo is filled.
        clsGlobals.DBPrefs.GetPrefFromDB(clsGlobals.Dbo, clsGlobals.Chp_ID, False)

        'Load the Chapter Combo With Chapters in Database
        LoadCombo(ddlChapters, "Select * from RS_Chapters Order by Chapter_Code", "Chapter_Code", 0)

        'If Limited Version is Loaded, Check to see IF More than LimMaxChapters (1) exist IN Database
        If bLimitedVersion Then
            ' End stops the whole application, not just this form, so a database with too many
            ' chapters cannot be used in the limited version.
            If ChkLimMaxExceeded() Then : End : End If
        End If

        ' Keeps the already current chapter if it is listed; otherwise falls back to the first
        ' entry, which is alphabetical because of the Order By.
        If ddlChapters.Items.Count > 0 Then
            If ddlChapters.Items.Contains(Chapter_Code) Then
                ddlChapters.Text = Chapter_Code
            Else
                ddlChapters.SelectedIndex = 0
            End If
            ' Only the display stage runs here, so opening the form shows a chapter without
            ' changing the current one.
            TmpSelectChapter()
        Else
            MessageBox.Show("No Chapters are in the Database")
        End If

        UpdateHeading()
        ' Set last so that setting Text or SelectedIndex above does not trigger the selection
        ' handler.
        Iloaded = True
    End Sub

    Public Sub UpdateHeading()
        ' For example, three rows give "Management of (3) Chapters".
        Me.Text = "Management of (" & ddlChapters.Items.Count.ToString & ") Chapters"
    End Sub

    Private Sub ddlChapters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlChapters.SelectedIndexChanged
        ' A user's choice in the combo is promoted at once: displayed first, then made current.
        If Not Iloaded Then Exit Sub
        TmpSelectChapter()
        SelectChapter()
    End Sub

    Function ChkLimMaxExceeded() As Boolean
        ' Strictly greater than: with a limit of 1, one chapter passes and two fail.
        If (ddlChapters.Items.Count > LimMaxChapters) Then
            ' The message names the database and the major.minor file version of the running
            ' assembly.
            MessageBox.Show("Maximum Chapters of " & LimMaxChapters.ToString() & " exceeded in Database:" & vbCrLf & vbCrLf & _
                Dbo.DbName & vbCrLf & vbCrLf & _
                "This database cannot be used in the Limited Version of Ref Scheduler:" & vbCrLf & vbCrLf & _
                "Ref Scheduler Limited Version " & _
                (FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart & "." & _
                FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart).ToString & vbCrLf & vbCrLf & _
                "The Ref Scheduler Release Version is needed to read this database." & vbCrLf & vbCrLf & _
                "The Release Version is available at www.vendor.example.", "Ref Scheduler Database Max Chapters Exceeded", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        End If
        Return False
    End Function

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        SelectChapter()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Checks run in order: a quote in the raw text, then a blank trimmed code, then a trimmed
        ' code that is already taken.
        If txtChapterCode.Text.Contains("'") Then
            MessageBox.Show("No single quotes (') allowed.", "No Single Quotes in Chapter Code")
            Exit Sub
        End If
        If txtChapterCode.Text.Trim.Length = 0 Then
            MessageBox.Show("Chapter Code cannot be Blank ('')", "No Chapter Code Entered")
            Exit Sub
        End If
        If bChapterExists(txtChapterCode.Text.Trim) Then
            MessageBox.Show("Chapter Code '" & txtChapterCode.Text.Trim & "' already exists.", "Chapter Code Already Exists.")
            Exit Sub
        End If
        tmpChapter_Code = txtChapterCode.Text.Trim
        ' Renames the displayed chapter (tmpChp_ID), which need not be the current one.
        Sql = "Update RS_Chapters Set Chapter_Code='" & tmpChapter_Code.Replace("'", "''") & "' Where Chp_ID=" & tmpChp_ID.ToString
        Dbo.GenNonQuerySql(Sql)
        ' The handler is suppressed during the reload so refilling the list does not select a
        ' chapter.
        Iloaded = False
        LoadCombo(ddlChapters, "Select * from RS_Chapters Order by Chapter_Code", "Chapter_Code", 0)
        Iloaded = True
        ' If the renamed chapter is the current one, SelectChapter runs again so the shared
        ' Chapter_Code takes the new code.
        If tmpChp_ID = Chp_ID Then SelectChapter()
        ' Iloaded is already True here, so if setting Text changes the selected index, the
        ' selection handler runs.
        ddlChapters.Text = tmpChapter_Code
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Unlike save, add neither trims the text nor rejects a blank code.
        If txtChapterCode.Text.Contains("'") Then
            MessageBox.Show("No single quotes (') allowed.", "No Single Quotes in Chapter Code")
            Exit Sub
        End If
        If bLimitedVersion Then
            If ChkLimMaxExceeded() Then
                Exit Sub
            End If
        End If
        AddChapter(txtChapterCode.Text)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Delete Chapter " & tmpChapter_Code & " from the database?" & vbCrLf & vbCrLf & "(All Refs, Schools, Teams, Sites, Games, and Assignments will be Deleted for this Chapter)", _
                           "Delete Chapter " & tmpChapter_Code & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            DeleteChapter()
        End If
    End Sub

    Public Sub AddChapter(ByVal Chapter_Code_In As String)
        tmpChapter_Code = Chapter_Code_In
        ' A code that is already taken is replaced by the highest Chp_ID plus one. For example, if
        ' "North" exists and the highest Chp_ID is 7, the code "8" is tried; if "8" also exists,
        ' nothing is added.
        tblChapters = Dbo.GetTab("Select * from RS_Chapters where Chapter_Code='" & tmpChapter_Code.Replace("'", "''") & "' ", "SelectedChp") 'Check To see if Chapter_Code already exists
        If tblChapters.Rows.Count > 0 Then
            tblChapters = Dbo.GetTab("Select Chp_ID from RS_Chapters Order by Chp_ID Desc", "SelectedChp") ' Get the Last Chp_ID to Increment by 1
            ' Rows are sorted by Chp_ID descending, so row 0 holds the largest ID; the result is
            ' converted to text to serve as a code.
            tmpChapter_Code = (tblChapters.Rows(0).Item(0) + 1).ToString 'Get New Max Chp_ID and Add 1
            tblChapters = Dbo.GetTab("Select * from RS_Chapters where Chapter_Code='" & tmpChapter_Code.Replace("'", "''") & "' ", "SelectedChp") 'Check if this incremented chapter code doesn't already exist
            If tblChapters.Rows.Count > 0 Then 'Check If tblChapters returns a Chapter record
                MessageBox.Show("Chapter Code: '" & tmpChapter_Code & "' already exists.  Enter a different Chapter Code to Add.", "Chapter not added.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        Sql = "Insert into RS_Chapters (Chapter_Code) Values ('" & tmpChapter_Code.Replace("'", "''") & "')"
        Dbo.GenNonQuerySql(Sql)
        ' Reloads with the handler off, then runs both selection stages explicitly so the new
        ' chapter becomes current.
        Iloaded = False
        LoadCombo(ddlChapters, "Select * from RS_Chapters Order by Chapter_Code", "Chapter_Code", 0)
        Iloaded = True
        ddlChapters.Text = tmpChapter_Code
        TmpSelectChapter()
        SelectChapter()
    End Sub

    Function bChapterExists(ByVal Chapter_Code_In As String) As Boolean
        Return Dbo.GetSingleValueOrFirst("Select * from RS_Chapters where Chapter_Code='" & Chapter_Code_In.Replace("'", "''") & "' ", tmp, 0)
    End Function

    ''' <summary>
    ''' Returns 0 unless exactly one row matches; on success it also sets the tmp fields as a side
    ''' effect.
    ''' </summary>
    Function GetChp_ID(ByVal Chapter_Code_In As String) As Integer
        tblChapters = Dbo.GetTab("Select * from RS_Chapters where Chapter_Code='" & Chapter_Code_In.Replace("'", "''") & "' ", "SelectedChp") 'Check To see if Chapter_Code already exists
        If tblChapters.Rows.Count = 1 Then
            tmpChapter_Code = Chapter_Code_In
            tmpChp_ID = tblChapters.Rows(0).Item("Chp_ID")
            Return tmpChp_ID
        End If
        Return 0
    End Function

    Public Sub SelectChapter()
        ' The shared values are written first, the choice is saved, and then the preferences are
        ' reloaded for the new Chp_ID.
        Chapter_Code = tmpChapter_Code
        Chp_ID = tmpChp_ID
        DBPrefs.PutCurChpInDB()
        DBPrefs.GetPrefFromDB(Dbo, Chp_ID, False)

        LabelDatabase()
        If tmpChp_ID = Chp_ID Then
            lblCurrentChapter.Text = "Current Chapter:"
        Else
            lblCurrentChapter.Text = "Displayed Chapter:"
        End If
        ' Tables held by frmAll2 and the game-site name check are rebuilt for the newly current
        ' chapter.
        frmAll2.InitAllItemsTables()

        XSites.ChkUniqueGameSiteNames()

        UpdateHeading()
    End Sub

    Public Sub TmpSelectChapter()
        ' Looks up the combo text; anything other than exactly one row shows a message and leaves
        ' the tmp fields and labels unchanged.
        tblChapters = Dbo.GetTab("Select * from RS_Chapters where Chapter_Code='" & ddlChapters.Text.Replace("'", "''") & "' ", "SelectedChp") 'Check To see if Chapter_Code already exists
        If tblChapters.Rows.Count = 1 Then
            tmpChapter_Code = ddlChapters.Text
            tmpChp_ID = tblChapters.Rows(0).Item("Chp_ID")
            lblChapterID.Text = tmpChp_ID.ToString
            txtChapterCode.Text = tmpChapter_Code
            If tmpChp_ID = Chp_ID Then
                lblCurrentChapter.Text = "Current Chapter:"
            Else
                lblCurrentChapter.Text = "Displayed Chapter:"
            End If
        Else
            MessageBox.Show("Chapter not found.")
        End If
    End Sub

    Public Sub DeleteChapter()
        ' The displayed chapter is made current first so that Chp_ID names it. ClearChapter runs
        ' before the row is deleted, while that ID still refers to the chapter.
        SelectChapter()
        ClearChapter()
        Sql = "Delete from RS_Chapters Where Chp_ID=" & Chp_ID.ToString
        Dbo.GenNonQuerySql(Sql)
        MessageBox.Show("Chapter " & tmpChapter_Code & " deleted.", "Chapter Deleted", MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadCombo(ddlChapters, "Select * from RS_Chapters", "Chapter_Code", 0)
        ' At least one chapter must remain, so an empty table gets a chapter with the code "1".
        If ddlChapters.Items.Count = 0 Then
            AddChapter("1")
            MessageBox.Show("Must have at least one Chapter.  New Chapter: '1' added.", "New Chapter Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        SelectChapter()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub btnStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStatus.Click
        ShowDBChapterStats()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Opens the help file's keyword index at "Chapters".
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Chapters")
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' After confirmation only ClearChapter runs; the RS_Chapters row itself is removed only by
        ' DeleteChapter.
        If MessageBox.Show("Clear Chapter " & tmpChapter_Code & " from the database?" & vbCrLf & vbCrLf & "(All Refs, Schools, Leagues, Teams, Sites, Games, Assignments, and Announcements will be Deleted for this Chapter)", _
                           "Clear Chapter " & tmpChapter_Code & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            ClearChapter()
        End If
    End Sub
End Class
