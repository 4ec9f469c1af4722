Option Strict Off
Imports RefSched
Imports Xunit

''' <summary>
''' Every form of the program is built as the program builds it (its designer's
''' InitializeComponent loads icons, images and image lists from the form's resources and from
''' My.Resources), so none may miss a resource.
''' </summary>
<Collection("RefSched globals")>
Public Class RefSchedFormsTests
    Implements IDisposable

    Private ReadOnly Tmp As New TempFolder
    Private ReadOnly Boxes As New MsgBoxCatcher

    Public Sub New()
        ' OpenDatabase writes the preferences; they go to the temporary folder.
        clsGlobals.Pref.PreferencesFile = Tmp.File("RefSched_Preferences.txt")
        ' With this preference on, InitKeyWords reloads the All List form's games, which needs an
        ' open database once that form has been loaded.
        clsGlobals.Pref.bAlwaysExportFullSchedules = False
        clsGlobals.Pref.InitKeyWords()
        clsGlobals.Pref.DBDir = Tmp.Folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        clsGlobals.Dbo.CloseDB()
        Boxes.Dispose()
        Tmp.Dispose()
    End Sub

    <Fact>
    Public Sub EveryForm_IsBuiltWithItsResources()
        Dim Forms() As Type = {
            GetType(formAllList), GetType(formAnnAddEdit), GetType(formAssAddEdit), GetType(formBlocks),
            GetType(formCalendar), GetType(formChapters), GetType(formChgGameTime), GetType(formCreateGames),
            GetType(formCreatePlayers), GetType(formCreateTeams), GetType(formEmail), GetType(formGameAddEdit),
            GetType(formImportChapter), GetType(formLeagueAddEdit), GetType(formMain), GetType(formPlayerAddEdit),
            GetType(formPlayerSchedMailOptions), GetType(formPreferencesDB), GetType(formPreferencesProg),
            GetType(formQuickAdd), GetType(formRefAddEdit), GetType(formRefGameEmail),
            GetType(formRefSchedExportOptions), GetType(formSchClubAddEdit), GetType(formSetAssignments),
            GetType(formSiteAddEdit), GetType(formSiteSchedExportOptions), GetType(formSiteSchedMailOptions),
            GetType(formTeamAddEdit), GetType(formTeamSchedExportOptions), GetType(formTeamSchedMailOptions),
            GetType(formTeamSchedPrintOptions), GetType(formVideoAddEdit)}
        Dim Failed As New List(Of String)

        ' The forms are shown with a database open and the All List form's tables loaded.
        Dim Db As New RSCode.clsDbo With {.DbName = Tmp.File("RefSched.mdb"), .Chp_ID = 1}
        Assert.True(Db.CreateDatabase(True), String.Join(" || ", Boxes.Shown))
        Db.CloseDB()
        clsGlobals.Dbo.bIsDbSqlServer = False
        clsGlobals.Dbo.DbName = Db.DbName
        Assert.True(clsGlobals.OpenDatabase(False), String.Join(" || ", Boxes.Shown))
        clsGlobals.frmAll2.InitAllTables()

        For Each T As Type In Forms
            ' The forms opened from the main window take it (and formBlocks the ref) as the program
            ' hands them over.
            Dim Ctor = T.GetConstructors().OrderBy(Function(c) c.GetParameters().Length).First()
            Dim Args = Ctor.GetParameters().Select(Function(p) If(p.ParameterType Is GetType(formMain), CObj(clsGlobals.frmMain), CObj(New clsRef))).ToArray()
            Try
                Dim F As Form = CType(Ctor.Invoke(Args), Form)
                F.Dispose()
            Catch ex As Reflection.TargetInvocationException
                Failed.Add(T.Name & ": " & ex.InnerException.GetType().Name & " " & ex.InnerException.Message)
            End Try
        Next

        Assert.Empty(Failed)
    End Sub

    <Fact>
    Public Sub EveryMyResourcesImage_IsThere()
        ' A missing image would not fail a form (its Image stays Nothing), so each one of
        ' My.Resources is read here.
        Dim Res As Type = GetType(formMain).Assembly.GetType("RefSched.My.Resources.Resources")
        Dim Missing As New List(Of String)
        For Each P In Res.GetProperties(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
            If P.PropertyType Is GetType(Bitmap) AndAlso P.GetValue(Nothing) Is Nothing Then Missing.Add(P.Name)
        Next
        Assert.Empty(Missing)
    End Sub

End Class
