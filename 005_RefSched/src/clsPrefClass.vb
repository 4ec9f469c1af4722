Option Strict Off
Option Explicit On 

''' <summary>
''' Holds every user preference as a public field with a built-in default, and moves the preferences
''' to and from a text file of "/Keyword=value" lines. InitKeyWords must run before Read or Write,
''' because both index the keyword arrays it fills.
''' </summary>
Public Class clsPrefClass

    Public PreferencesFile As String ' Name of preference file

    ''' <summary>
    ''' Count of keywords. Each array is created with this value as its upper bound, so it has 37
    ''' slots. Slot 0 is never used, and keywords occupy slots 1 to 36.
    ''' </summary>
    Public NKeyWords As Integer = 36
    ''' <summary>
    ''' Keywords in fixed code order. Read and Write use these indexes, so an entry's position is
    ''' its identity and must not move.
    ''' </summary>
    Public KeyWordsI() As String
    ''' <summary>
    ''' Sorted copy of KeyWordsI, searched by ReadRec.
    ''' </summary>
    Public KeyWords() As String
    ''' <summary>
    ''' For each sorted slot in KeyWords, the KeyWordsI index it came from. ReadRec uses it to turn
    ''' a search hit back into a keyword code.
    ''' </summary>
    Public IKeyWordCode() As Integer
    ''' <summary>
    ''' Receives each raw line, because Read passes this field ByRef to ReadRec.
    ''' </summary>
    Private SRLine As String

    Public bUseGmail As Boolean = True
    Public EmailServer As String = ""
    Public intEmailPort As Integer = 587
    Public AssignersEmailAddr As String = "AGmailName@Gmail.com"
    Public EmailPassword As String = "password"

    Public RefExDir As String = ""
    Public TeamExDir As String = ""
    Public SiteExDir As String = ""
    Public PlayerExDir As String = ""
    Public DBDir As String = ""
    Public DefDB As String = ""
    Public DefDBType As String = "Access"
    Public DefSSServer As String = ""

    Private SR As System.IO.StreamReader

    Public bPreferencesFileExists As Boolean = False

    ''' <summary>
    ''' Starts with a backslash so it can be appended directly to a directory path.
    ''' </summary>
    Public DefDBFileName As String = "\RefSched.mdb"
    Public DefDBFileName2 As String = "\RefSchedBaseballDemo.mdb"

    Public ExcelExt As String = "xls"
    Public bExportUseDefaultDir As Boolean = True
    Public bExportSelectItems As Boolean = False
    Public bExportSelectFlds As Boolean = False
    Public bExportAutoReplaceFiles As Boolean = True
    Public bExportInform As Boolean = False

    Public bPrintLandscape As Boolean = True

    Public bAlwaysWriteSchedules As Boolean = True
    Public bTextFilesAsHtml As Boolean = True
    Public bFlagGameLocDateTimeConflicts As Boolean = True
    Public bFlagGameSameTeam60Min As Boolean = False
    Public bAlwaysExportFullSchedules As Boolean = True

    Public bEmailTextEmbed As Boolean = True
    Public bEmailCalEmbed As Boolean = True
    Public bCalFilesAsHtml As Boolean = True

    Public Display_mmddyy_Date As String = "MM/dd/yy"
    Public Display_mmddyy_Time As String = "MM/dd/yyyy hh:mm tt" ' use AM PM not just A if just A then it prints initials.
    Public Sql_mmddyy As String = "MM/dd/yy"

	Public RemoteServer As String = ""
	Public RemoteDB As String = ""
	Public LocalServer As String = ""
	public LocalDB As String = ""
	public bSSEnable as boolean = False
	Public bAutoEmailAllOff As Boolean = False

	' Initialize
	Public Sub New()
		' Only the drive or root of the startup folder is kept, so for a startup path
		' "C:\Apps\RefSched" the preference folder becomes "C:\RefScheduler".
		Dim StartupPath As String = System.IO.Path.GetPathRoot(System.Windows.Forms.Application.StartupPath)
		' On Linux the root is "/", where a user may not write; the user's home stands in for it.
		If StartupPath = "/" Then StartupPath = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/"
    	Dim strPrefDir As String = StartupPath & "RefScheduler"

    	' The caller sees only the Boolean result, and it is ignored here. If creation fails the
    	' user gets a message box, but PreferencesFile is still set below.
    	CreateFolder(strPrefDir, strPrefDir)

    	' A backslash joins the file name to the folder on every platform.
    	PreferencesFile = strPrefDir & "\RefSched_Preferences.txt"
    	End Sub

    ' Make sure that folder exists or create it
    Public Function CreateFolder(ByVal strPrefDir As String, ByVal strSetting As String) As Boolean
    	' A blank or whitespace-only setting is refused silently, with no message box.
    	If strSetting.Trim.Length = 0 Then Return False

    	' An existing folder counts as success, and nothing is created.
    	If IO.Directory.Exists(strSetting) Then
    		strPrefDir = strSetting
    		Return True
    	End If
    	
    	' Creation failures such as a bad path or no permission are reported to the user and give
    	' False rather than an exception.
    	Try
    		' create the directory
    		strPrefDir = IO.Directory.CreateDirectory(strSetting).FullName
    		Return True
    	Catch ex As Exception
    		MessageBox.Show("Folder: " & strSetting & " could not be created." & vbCrLf & vbCrLf & ex.Message)
    		Return False
    	End Try
    	
    End Function

    ''' <summary>
    ''' Fills KeyWordsI in code order, then builds the sorted lookup pair that ReadRec searches. It
    ''' must be called before Read or Write.
    ''' </summary>
    Sub InitKeyWords()
    	KeyWordsI = New String(NKeyWords) {}
		KeyWords = New String(NKeyWords) {}
		IKeyWordCode = New Integer(NKeyWords) {}

        KeyWordsI(1) = "/End="
        KeyWordsI(2) = "/RefExDir="
        KeyWordsI(3) = "/TeamExDir="
        KeyWordsI(4) = "/AssignersEmail="
		KeyWordsI(5) = "/SMTPServer="
		KeyWordsI(6) = "/DefDB="
		KeyWordsI(7) = "/DBDir="
		KeyWordsI(8) = "/ExcelExt="
		KeyWordsI(9) = "/ExportUseDefaultDir="
		KeyWordsI(10) = "/ExportSelectItems="
		KeyWordsI(11) = "/ExportSelectFlds="
		KeyWordsI(12) = "/ExportAutoReplaceFiles="
		KeyWordsI(13) = "/ExportInform="

		KeyWordsI(14) = "/CalFilesAsHtml="
		KeyWordsI(15) = "/EmailTextEmbed="
		KeyWordsI(16) = "/AlwaysWriteSchedules="
		KeyWordsI(17) = "/TextFilesAsHtml="
		KeyWordsI(18) = "/FlagGameLocDateTimeConflicts="
		KeyWordsI(19) = "/AlwaysExportFullSchedules="
		KeyWordsI(20) = "/EmailCalEmbed="

		KeyWordsI(21) = "/Admin="
		KeyWordsI(22) = "/DefDBType="

		KeyWordsI(23) = "/SiteExDir="
		KeyWordsI(24) = "/DateFormat="
		KeyWordsI(25) = "/RemoteServer="
		KeyWordsI(26) = "/RemoteDB="
		KeyWordsI(27) = "/LocalServer="
		KeyWordsI(28) = "/LocalDB="
		KeyWordsI(29) = "/DefSSServer="
		KeyWordsI(30) = "/SSEnable="
		KeyWordsI(31) = "/UseGmail="
		KeyWordsI(32) = "/HostEmailServer="
		KeyWordsI(33) = "/HostEmailPort="
		KeyWordsI(34) = "/EmailPassword="
		KeyWordsI(35) = "/FlagGameSameTeam60Min="
		KeyWordsI(36) = "/AutoEmailAllOff="

		' This reads the flag from the shared clsGlobals.Pref instance, not from this object.
		If clsGlobals.Pref.bAlwaysExportFullSchedules Then frmAll2.ShowAllGames(True)

        ' Before sorting, each copied keyword carries its own code, so slot i pairs KeyWords(i)
        ' with the code i.
        For i = 1 To NKeyWords
            KeyWords(i) = KeyWordsI(i)
            IKeyWordCode(i) = i
        Next i

        ' After the sort, ReadRec maps a found position back through IKeyWordCode, so the two
        ' arrays must stay paired.
        GenSubs.GSubs.SortCWB(KeyWords, KeyWords, IKeyWordCode, NKeyWords, 1)

    End Sub

    ''' <summary>
    ''' Reads one line from SR and splits it at the first "=", keeping the "=" in Keyword so it
    ''' matches the KeyWordsI text. Example: "/ExcelExt=xlsx" has "=" at index 9, so Keyword is
    ''' "/ExcelExt=" and Valu is "xlsx". A value may contain further "=" signs: "/EmailPassword=a=b"
    ''' gives Valu "a=b".
    ''' </summary>
    Private Function ReadRec(ByRef SRLine As String, ByRef Keyword As String, ByRef Valu As String, ByRef _
                             ICurKeyWord As Integer) As Boolean

        Dim ICurSep As Integer
        Dim II As Integer

        ICurSep = 0
        Valu = ""

        SRLine = SR.ReadLine

        ' An empty line returns False, and so does end of file, where ReadLine gives Nothing and
        ' Len of Nothing is 0.
        If Len(SRLine) = 0 Then
            ReadRec = False
            Exit Function
        End If

        ICurSep = SRLine.IndexOf("=")
        ' Lines that do not start with "/" or have no "=" after the first character leave Keyword
        ' and ICurKeyWord unchanged, yet still return True.
        If (SRLine.StartsWith("/") And ICurSep > 0) Then
            Keyword = SRLine.Substring(0, ICurSep + 1)
            ' A keyword with nothing after "=" leaves Valu as "".
            If SRLine.Length > ICurSep+1 Then Valu = SRLine.Substring(ICurSep+1)

            ' Read chooses the setting by the Keyword text, not by the code set here.
            GenSubs.GSubs.SrchCL(Keyword, KeyWords, NKeyWords, II, ICurKeyWord, -1)
            If II = 0 Then ' keyword not found set to text field
                ICurKeyWord = 0
            Else
                ICurKeyWord = IKeyWordCode(ICurKeyWord)
            End If

        End If

        ReadRec = True
    End Function

    ''' <summary>
    ''' Shows the preferences dialog modally after it fills in its default folder names. It returns
    ''' False only when the dialog closes with Cancel.
    ''' </summary>
    Public Function Edit() As Boolean
        Dim formPref As New formPreferencesProg

        formPref.SetDefaultFolderNames()

        If formPref.ShowDialog = DialogResult.Cancel Then
            Edit = False
        Else : Edit = True
        End If
    End Function

    ''' <summary>
    ''' Loads the preference file into the fields. Any keyword absent from the file keeps its
    ''' current value, which is usually the field's default.
    ''' </summary>
    Public Sub Read()

        Dim ICurKeyWord As Integer
        Dim Keyword As String
        Dim Valu As String
        Dim II As Integer
        Dim IEnd As Boolean

        Try
            Keyword = ""
            Valu = ""
            ' With no file, bPreferencesFileExists stays False and every default stands.
            If IO.File.Exists(PreferencesFile) = False Then Exit Sub
            bPreferencesFileExists = True

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            SR = New System.IO.StreamReader(PreferencesFile)

            IEnd = False

            ' One pass per record. The loop ends at "/End=" or after too many empty reads.
            Do
                II = 0
                ' Skips empty lines. After 100 empty reads in a row, for example a file with no
                ' "/End=" line running into end of file, reading stops. The counter restarts for
                ' each record, so scattered blank lines are harmless.
                Do While ReadRec(SRLine, Keyword, Valu, ICurKeyWord) = False And IEnd = False
                    II = II + 1
                    If II = 100 Then
                        IEnd = True
                        Exit Do
                    End If
                Loop

                If IEnd Then Exit Do

                ' Keywords not listed here are ignored, so unknown lines in the file do no harm.
                Select Case Keyword
                    Case KeyWordsI(1)
                        IEnd = True
                        Exit Do
                    Case KeyWordsI(2)
                        RefExDir = Valu
                    Case KeyWordsI(3)
                        TeamExDir = Valu
                    Case KeyWordsI(4)
                        AssignersEmailAddr = Valu
                    Case KeyWordsI(6)
                        DefDB = Valu
                    Case KeyWordsI(7)
                        DBDir = Valu
                    Case KeyWordsI(8)
                        ExcelExt = Valu
                    Case KeyWordsI(9)
                        ' CBool accepts the "True"/"False" text that Write produces. Any other
                        ' text throws, the Catch below reports it, and settings after that line
                        ' stay unread.
                        bExportUseDefaultDir = CBool(Valu)
                    Case KeyWordsI(10)
                        bExportSelectItems = CBool(Valu)
                    Case KeyWordsI(11)
                        bExportSelectFlds = CBool(Valu)
                    Case KeyWordsI(12)
                        bExportAutoReplaceFiles = CBool(Valu)
                    Case KeyWordsI(13)
                        bExportInform = CBool(Valu)


                    Case KeyWordsI(14)
                        bCalFilesAsHtml = CBool(Valu)
                    Case KeyWordsI(15)
                        bEmailTextEmbed = CBool(Valu)
                    Case KeyWordsI(16)
                        ' The exports read the shared copies (formPreferencesProg sets both).
                        bAlwaysWriteSchedules = CBool(Valu)
                        clsGlobals.bAlwaysWriteSchedules = bAlwaysWriteSchedules
                    Case KeyWordsI(17)
                        bTextFilesAsHtml = CBool(Valu)
                        clsGlobals.bTextFilesAsHtml = bTextFilesAsHtml
                    Case KeyWordsI(18)
                        bFlagGameLocDateTimeConflicts = CBool(Valu)
                    Case KeyWordsI(19)
                        bAlwaysExportFullSchedules = CBool(Valu)
                    Case KeyWordsI(20)
                        bEmailCalEmbed = CBool(Valu)
                    Case KeyWordsI(21)
                        ' When Write sees bAdmin False it writes no line, so Read then leaves
                        ' bAdmin as it was.
                        bAdmin = CBool(Valu)
                    Case KeyWordsI(22)
                        DefDBType = Valu

                    Case KeyWordsI(23)
                        SiteExDir = Valu
                    Case KeyWordsI(24)
                        Display_mmddyy_Date = Valu
                    Case KeyWordsI(25)
                        RemoteServer = Valu
                    Case KeyWordsI(26)
                        RemoteDB = Valu
                    Case KeyWordsI(27)
                        LocalServer = Valu
                    Case KeyWordsI(28)
                        LocalDB = Valu
                    Case KeyWordsI(29)
                        DefSSServer = Valu
                    Case KeyWordsI(30)
                        bSSEnable = CBool(Valu)
                    Case KeyWordsI(31)
                        bUseGmail = CBool(Valu)
                    Case KeyWordsI(32)
                        EmailServer = Valu
                    Case KeyWordsI(33)
                        ' A non-numeric port throws and ends reading through the Catch.
                        intEmailPort = CInt(Valu)
                    ' A "/SMTPServer=" line fills EmailPassword as well. If both keywords appear,
                    ' the later line wins. Write only emits "/EmailPassword=".
                    Case KeyWordsI(5), KeyWordsI(34)
                        EmailPassword = Valu
                    Case KeyWordsI(35)
                        bFlagGameSameTeam60Min = CBool(Valu)
					Case KeyWordsI(36)
						bAutoEmailAllOff = CBool(Valu)
                End Select

            Loop Until IEnd

            Msg = ""

            SR.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        Catch ex As Exception
            ' SR may be Nothing if the error came before it was opened.
            If SR IsNot Nothing Then SR.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show("Problem reading Preferences File: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds to the C library's chmod. It is only called on Unix, where that library exists.
    ''' </summary>
    Private Declare Function chmod Lib "libc" (ByVal path As String, ByVal mode As Integer) As Integer

    ''' <summary>
    ''' Rewrites the whole file from the current fields, ending with "/End=" so Read stops there.
    ''' </summary>
    Public Sub Write()

        Try
            If Len(PreferencesFile) = 0 Then Exit Sub
            ' The old file is deleted first, so the output never mixes old and new content.
            If IO.File.Exists(PreferencesFile) Then IO.File.Delete(PreferencesFile)
            ' The file holds the email password, so on Unix it is made readable by its owner alone
            ' before anything is written to it.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                IO.File.Create(PreferencesFile).Close()
                ' &O600 is octal for owner read and write only. The path's backslashes are turned
                ' into slashes for the Unix call.
                chmod(PreferencesFile.Replace("\", "/"), &O600)
            End If

            ' Opening the existing empty file keeps the permissions just set.
            Using SW As New System.IO.StreamWriter(PreferencesFile)

            ' Empty directory and server settings are left out. Read then keeps whatever value the
            ' field already holds.
            If RefExDir.Length > 0 Then SW.WriteLine(KeyWordsI(2) & RefExDir)
            If TeamExDir.Length > 0 Then SW.WriteLine(KeyWordsI(3) & TeamExDir)
            SW.WriteLine(KeyWordsI(4) & AssignersEmailAddr)

            ' The password is written as plain text after the keyword.
            SW.WriteLine(KeyWordsI(34) & EmailPassword)
            If DefDB.Length > 0 Then SW.WriteLine(KeyWordsI(6) & DefDB)
            If DBDir.Length > 0 Then SW.WriteLine(KeyWordsI(7) & DBDir)
            SW.WriteLine(KeyWordsI(8) & ExcelExt)
            SW.WriteLine(KeyWordsI(9) & bExportUseDefaultDir.ToString)
            SW.WriteLine(KeyWordsI(10) & bExportSelectItems.ToString)
            SW.WriteLine(KeyWordsI(11) & bExportSelectFlds.ToString)
            SW.WriteLine(KeyWordsI(12) & bExportAutoReplaceFiles.ToString)
            SW.WriteLine(KeyWordsI(13) & bExportInform.ToString)


            SW.WriteLine(KeyWordsI(14) & bCalFilesAsHtml.ToString)
            SW.WriteLine(KeyWordsI(15) & bEmailTextEmbed.ToString)
            SW.WriteLine(KeyWordsI(16) & bAlwaysWriteSchedules.ToString)
            SW.WriteLine(KeyWordsI(17) & bTextFilesAsHtml.ToString)
            SW.WriteLine(KeyWordsI(18) & bFlagGameLocDateTimeConflicts.ToString)
            SW.WriteLine(KeyWordsI(19) & bAlwaysExportFullSchedules.ToString)
            SW.WriteLine(KeyWordsI(20) & bEmailCalEmbed.ToString)

            ' Only a True value is written. See the matching note in Read.
            If bAdmin Then SW.WriteLine(KeyWordsI(21) & bAdmin.ToString)
            SW.WriteLine(KeyWordsI(22) & DefDBType)
            If SiteExDir.Length > 0 Then SW.WriteLine(KeyWordsI(23) & SiteExDir)
            SW.WriteLine(KeyWordsI(24) & Display_mmddyy_Date)
            If RemoteServer.Length > 0 Then SW.WriteLine(KeyWordsI(25) & RemoteServer)
            If RemoteDB.Length > 0 Then SW.WriteLine(KeyWordsI(26) & RemoteDB)
            If LocalServer.Length > 0 Then SW.WriteLine(KeyWordsI(27) & LocalServer)
            If LocalDB.Length > 0 Then SW.WriteLine(KeyWordsI(28) & LocalDB)
            If DefSSServer.Length > 0 Then SW.WriteLine(KeyWordsI(29) & DefSSServer)
            ' As with bAdmin, a False value is expressed by leaving the line out.
            If bSSEnable Then SW.WriteLine(KeyWordsI(30) & bSSEnable.ToString)
            SW.WriteLine(KeyWordsI(31) & bUseGmail.ToString)
            SW.WriteLine(KeyWordsI(32) & EmailServer)
            SW.WriteLine(KeyWordsI(33) & intEmailPort.ToString)
            SW.WriteLine(KeyWordsI(35) & bFlagGameSameTeam60Min.ToString)
            SW.WriteLine(KeyWordsI(36) & bAutoEmailAllOff.ToString)
            ' The terminator Read looks for. Lines after it would never be read.
            SW.WriteLine(KeyWordsI(1))

            SW.Close()
            End Using
            Exit Sub
        Catch ex As Exception
            ' Write errors are shown to the user and not rethrown. The file may be left partly
            ' written or missing.
            MessageBox.Show("Problem writing Preferences File: " & ex.Message)
        End Try
    End Sub

End Class
