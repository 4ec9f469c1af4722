Option Strict Off
Option Explicit On

''' <summary>
''' The program's start (MyType WindowsFormsWithCustomSubMain). The whole program uses the one
''' shared main window clsGlobals.frmMain, so that instance is the one that is run.
''' </summary>
Public Module modMain

    Sub Main()
        ' Must come before the first window is created, i.e. before clsGlobals is first touched.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Splash.Show()
        Application.DoEvents()

        ReadPreferences()

        CheckTrialVersion()

        OpenLastDatabase()

        Splash.Close()

        ' Mono leaves the other windows disabled when a modal form ends by hiding itself, as the
        ' add/edit forms do: they are enabled again once the modal form has gone.
        AddHandler Application.Idle, AddressOf EvroVan.GSubs.EnableWindowsAfterDialog

        Application.Run(frmMain)
    End Sub

    ''' <summary>
    ''' Reads the program preferences. With no preferences file (a first start, or a user reset)
    ''' the Program Preferences dialog sets them up as Setup does: it fills in the default
    ''' folders, and its OK creates them and writes the file (it refuses Cancel until then).
    ''' </summary>
    Sub ReadPreferences()
        ' The keyword tables must be set up before the preferences file can be read or written.
        Pref.InitKeyWords()
        Pref.Read()
        If Not Pref.bPreferencesFileExists Then Pref.Edit()
    End Sub

    ''' <summary>
    ''' Reopens the database that OpenDatabase wrote to the preferences as the last one used. No
    ''' database is opened when there is none, or when the Access file is gone.
    ''' </summary>
    Sub OpenLastDatabase()
        If Pref.DefDB.Trim.Length = 0 Then Exit Sub

        If Pref.DefDBType = "SS" Then
            ' Only the server and database are kept in the preferences, so the reopen uses
            ' Windows authentication, as formSSLogin sets it up.
            Dbo.bIsDbSqlServer = True
            Dbo.SSServer = Pref.DefSSServer
            Dbo.strCnn = "Provider=SQLOLEDB;Server=" & Pref.DefSSServer & ";Integrated security=SSPI;database=" & Pref.DefDB
            Dbo.strSSCnn = "Server=" & Pref.DefSSServer & ";Initial Catalog=" & Pref.DefDB & ";Integrated Security=SSPI;"
        Else
            If Not IO.File.Exists(Pref.DefDB) Then Exit Sub
            Dbo.bIsDbSqlServer = False
        End If
        Dbo.DbName = Pref.DefDB

        If Not OpenDatabase(False) Then
            ' The program starts with no database rather than a half loaded one.
            Dbo.CloseDB()
            LabelDatabase()
        End If
    End Sub

End Module
