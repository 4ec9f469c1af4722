Option Strict Off
Option Explicit On
Imports EvroVan
Namespace MDA
''' <summary>
''' Search dialog over the available entries of a clsMDAEleTab. Call Setup before showing it; OK
''' narrows the table's AvlID list through Retrn, while Search only reports a count.
''' </summary>
Friend Class TitSrch
	Inherits System.Windows.Forms.Form
	
	'   Case Sensitive - Boolean
	'       If checked, do a case sensitive search, otherwise a case insensitive search
	'   Option1 - "Begins With"
	'       Check the Name for the start of the Display
	'   Option2 - "Contains String"
	'       Check for a substring of Name found within Display
	'   Option3 - "Contains Word"
	'       Same as Contains String, but, for the case of word delimiters,
	'       Word Delimiters is Space, Underscore, Period or Comma
	'   ChkW - "Wildcard Characters"
	'       A "?" matches any single character, a "*" sequence of Chars till the
	'       next supplied character is matched.

    Private Shared m_vb6FormDefInstance As TitSrch
    ''' <summary>
    ''' True only while DefInstance builds the form, so the constructor stores that new object as
    ''' the default instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Private Const NWordDlm As Short = 4 'DLM is word delimiters

    Dim ICaseSense As Integer 'Set on check of Case Sensitive check box
    Dim ISrchType As Integer 'Set on check of the one of the three options
    Dim IWildCard As Integer 'Set on check of IWildCard check box
    Dim strCurSrch As String 'Current search string
    Dim NLenMatch As Integer 'Length of the text that ICkMatch matched last
    ''' <summary>
    ''' Slots 1 to NWordDlm are filled in TitSrch_Load and slot 0 is unused, so Contains Word
    ''' depends on the form having loaded.
    ''' </summary>
    Dim strWordDlm(NWordDlm) As String

    Public Desc As String
    ''' <summary>
    ''' strSrchA and ISrchSel are 1-based with slot 0 unused; strSrchA(I) is the display text for
    ''' Selat.IAvl(I).
    ''' </summary>
    Private strSrchA() As String
    Private ISrchSel() As Integer
    Public NSrch As Integer
    Public NFnd As Integer
    Public ICancel As Integer
    Private Selat As Object

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Rebuilds the form when the stored one was disposed, so values kept in fields such as
    ''' strCurSrch last only as long as that instance.
    ''' </summary>
    Public Shared Property DefInstance() As TitSrch
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New TitSrch()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As TitSrch)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Public Sub Setup(ByRef SelAtI As Object, ByRef Frm As System.Windows.Forms.Form)
        'Fills the strSrchA array from the values in Selat
        'Assume the same number of AvlSel values in selat

        Selat = SelAtI
        ICancel = 0
        NSrch = Selat.NAvl
        Desc = Selat.Desc
        ReDim ISrchSel(NSrch)
        ReDim strSrchA(NSrch)
        Dim I As Integer
        For I = 1 To NSrch
            strSrchA(I) = Selat.Display(Selat.IAvl(I))
        Next I

        'Placement of this screen
        Me.Top = Frm.Top
        ' Lines this form's right edge up with Frm's right edge, e.g. Frm at Left 100 and Width
        ' 600 with this form 380 wide gives Left 320.
        Me.Left = Frm.Left + Frm.Width - Width

    End Sub
    Public Sub Retrn()

        'Returns the selected set of Elements - handles an incomplete return or Cancel

        Selat.IModalCancel = ICancel
        ' Cancel or an empty result leaves AvlID and NAvl untouched; only IModalCancel is passed
        ' back.
        If ICancel Or NFnd <= 0 Then Return
        Selat.NAvl = NFnd
        Dim I As Integer
        For I = 1 To NFnd
            ' Compacts in place: ISrchSel is ascending and ISrchSel(I) >= I, so each source slot
            ' is read before it is overwritten. Matches at 2 and 5 give AvlID(1) = old AvlID(2),
            ' AvlID(2) = old AvlID(5) and NAvl 2.
            Selat.IAvl(I) = Selat.IAvl(ISrchSel(I))
        Next I
        Selat.IFullTable = 0 'Not a full table for good map plotting - may already be 0
        Return

    End Sub
    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        ' NFnd 0 makes Retrn report the cancel without changing the table.
        ICancel = 1
        NFnd = 0
        Call Retrn()
        Me.Close()
    End Sub
    Private Sub chkCaseSensitive_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCaseSensitive.CheckStateChanged
        ' Checked gives 1 and Indeterminate gives 2; any nonzero value counts as case sensitive.
        ICaseSense = CInt(chkCaseSensitive.CheckState)
    End Sub
    Private Sub chkRestore_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRestore.CheckStateChanged
        ' Checking stashes the text and clears the box; unchecking puts it back only if the box is
        ' still empty. Clearing fires Text1_TextChanged with empty text, so the box stays checked.
        If chkRestore.CheckState = System.Windows.Forms.CheckState.Checked Then
            'Restore the search relative to the last time the screen was displayed when had a search string
            strCurSrch = Text1.Text
            Text1.Text = ""
        ElseIf Len(Text1.Text) = 0 Then
            Text1.Text = strCurSrch
        End If
        Text1.SelectionStart = Len(Text1.Text)
        Text1.Focus()
    End Sub
    ''' <summary>
    ''' Also runs on Enter, since btnOK is the AcceptButton.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click, btnSearch.Click
        'Search Requested - Save the string and determine the matches, handling case
        'sensitivity, wildcard character, and Starts with, Contains string or Contains
        'Word cases.
        'Wildcards ? or * relative to string matching
        '? matches any single character
        '* matches all characters until the next characters that match the following string
        Dim IDo As Integer 'If 1, set ISrchSel array for found items
        Dim strIn As String
        Dim NLen As Integer
        Dim NStrings As Integer
        Dim strWild As String
        Dim IFirst As Integer
        Dim ILast As Integer
        Dim strIns As String
        Dim strNext As String
        Dim strPrev As String 'The character before strIns once Contains Word has cut it

        Dim I As Integer
        Dim J As Integer
        Dim NFound As Integer
        Dim ILook As Integer
        Dim ILen As Integer
        Dim NLenI As Integer
        ' Slots from 1 hold the pattern pieces; the array is resized to the pattern length before
        ' splitting.
        Dim strLookFor(10) As String

        If eventSender Is Me.btnOK Then
            IDo = 1 'Set the matching array
        ElseIf eventSender Is Me.btnSearch Then
            IDo = 0 'Just return a count
        End If
        ' Only a nonempty entry replaces strCurSrch, so Clear/Restore and the next load bring back
        ' the last real search.
        If Len(Text1.Text) > 0 Then strCurSrch = Text1.Text
        If ICaseSense Then
            strIn = Text1.Text
        Else
            strIn = UCase(Text1.Text)
        End If
        ' Counts wildcard characters too; Contains Word takes the match to span NLenMatch
        ' characters from its start.
        NLen = Len(strIn)
        If NLen <= 0 Then
            MsgBox("First enter string to search for.", MsgBoxStyle.Information, "Enter the Search String")
            Text1.Focus()
            Exit Sub
        End If
        ReDim strLookFor(NLen)
        NStrings = 1
        strLookFor(1) = strIn
        ' Splits the pattern into literal runs and single "*" or "?" pieces, e.g. "AB*C?" becomes
        ' "AB", "*", "C", "?".
        If IWildCard = 1 Then
            'Determine the pieces/parts to be found
            NStrings = 0
            strWild = strIn
            GoTo L200
L100:
            NStrings = NStrings + 1
            If IFirst = 1 Then
                strLookFor(NStrings) = Mid(strWild, 1, 1)
                strWild = GSubs.Middl(strWild, 2, Len(strWild) - 1)
            Else
                strLookFor(NStrings) = Mid(strWild, 1, IFirst - 1)
                strWild = Mid(strWild, IFirst)
            End If
L200:
            IFirst = InStr(strWild, "*")
            ILast = InStr(strWild, "?")
            If IFirst = 0 Then IFirst = ILast
            ' Takes whichever of "*" and "?" comes first; zero means neither is left.
            If ILast > 0 And ILast < IFirst Then IFirst = ILast
            If IFirst > 0 Then GoTo L100
            If Len(strWild) > 0 Then
                NStrings = NStrings + 1
                strLookFor(NStrings) = strWild
            End If
        End If

        'Now check the strings for the conditions
        NFound = 0
        For I = 1 To NSrch
            strIns = strSrchA(I)
            If ICaseSense = False Then strIns = UCase(strIns)
            strNext = strIns
            ILen = 0 'Flag for not found entry

            If ISrchType = 1 Then ' Begins With
                ' Begins With needs the first piece at position 1; ICkMatch also returns 1 when
                ' the pattern starts with a wildcard.
                If ICkMatch(strNext, NStrings, strLookFor) = 1 Then ILen = 1
            ElseIf ISrchType = 2 Then ' Contains String
                ' Contains String accepts a match at any position.
                If ICkMatch(strNext, NStrings, strLookFor) Then ILen = 1
            Else ' Contains Word - substring with wildcards or not and leading or following dlm needed
                strPrev = ""
L2000:
                ILook = ICkMatch(strNext, NStrings, strLookFor)
                IFirst = 0 'set later for match at the start of string and last at end of string
                ILast = 0
                If ILook > 0 Then 'Found a potential match
                    NLenI = Len(strIns)
                    If ILook = 1 And Len(strPrev) = 0 Then IFirst = 1
                    ' The match reaches the last character, e.g. "BIG CAT" (7) and "CAT" (3) give
                    ' ILook 5 = 7 - 3 + 1.
                    If ILook = NLenI - NLenMatch + 1 Then ILast = 1
                    'Check for delimiter preceding or after the match

                    If ILook > 1 Or Len(strPrev) > 0 Then 'Check for space, "_", "," or "." before ILook
                        ' For "THE CAT_SAT" and "CAT", character 4 is a space and character 8 is
                        ' "_", so both ends count as word boundaries.
                        For J = 1 To NWordDlm
                            If Mid(strPrev & strIns, ILook - 1 + Len(strPrev), 1) = strWordDlm(J) Then
                                IFirst = 1
                                Exit For
                            End If
                        Next J
                    End If

                    If ILook < NLenI - NLenMatch + 1 Then 'Check for space, "_", "," or "." after match
                        For J = 1 To NWordDlm
                            If Mid(strIns, ILook + NLenMatch, 1) = strWordDlm(J) Then
                                ILast = 1
                                Exit For
                            End If
                        Next J
                    End If
                    If IFirst = 1 And ILast = 1 Then 'Have a true match
                        ILen = 1
                        GoTo L2010
                    End If
                    'False match wrt word delim, try again
                    If ILook + NLenMatch < NLenI Then
                        strPrev = Mid(strIns, ILook + NLenMatch, 1)
                        strIns = Mid(strIns, ILook + NLenMatch + 1)
                        strNext = strIns
                        GoTo L2000
                    End If
                End If
            End If
L2010: 'Determined Found or not

            If ILen = 1 Then
                NFound = NFound + 1
                ' ISrchSel fills in ascending order of I, which the in-place copy in Retrn relies
                ' on.
                If IDo = 1 Then ISrchSel(NFound) = I
            End If

        Next I

        If IDo = 0 Then 'Only return the number of matches
            If Len(Desc) <= 0 Then
                ' Str adds a leading space for nonnegative numbers, so the label reads "matched:
                ' 3".
                Label2.Text = "Number of Selections matched:" & Str(NFound)
            Else
                Label2.Text = "Number of " & GSubs.Plrl(Desc) & " matched:" & Str(NFound)
            End If
            Exit Sub
        Else 'have the set
            If NFound = 0 Then
                MsgBox("No Matches Found.", MsgBoxStyle.Information, "No Matches")
                ' With NFnd 0, Retrn leaves the table unchanged, yet the dialog still closes.
                NFnd = 0 'Set as Cancel
            Else
                NFnd = NFound
            End If
            Call Retrn()
            Me.Close()
        End If

    End Sub

    Private Sub TitSrch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        strWordDlm(1) = " " 'Space
        strWordDlm(2) = "." 'Period
        strWordDlm(3) = "_" 'Underscore
        strWordDlm(4) = "," 'Comma
        ' Setting the check box and option buttons fires their handlers, which write the same
        ' values back into ICaseSense and ISrchType.
        chkCaseSensitive.CheckState = ICaseSense
        If ISrchType <= 0 Then ISrchType = 1 'set the default
        If ISrchType = 1 Then optBeginsWith.Checked = True
        If ISrchType = 2 Then optContainsString.Checked = True
        If ISrchType = 3 Then optContainsWord.Checked = True
        Text1.Text = strCurSrch
        Text1.SelectionStart = 0
        Text1.SelectionLength = Len(strCurSrch)
        If Len(Desc) > 0 Then
            Label2.Text = "Number of " & GSubs.Plrl(Desc) & " matched:"
            ' Reads Selat, so Setup must run before the form loads.
            Me.Text = GSubs.Sing(Selat.Desc) & " Search By Name"
        Else
            Label2.Text = "Number of Selections matched:"
            Me.Text = "Search By Name"
        End If
        ' Fires chkWildcards_CheckStateChanged, so IWildCard is 1 on every load whatever was
        ' chosen before.
        chkWildcards.CheckState = System.Windows.Forms.CheckState.Checked 'Default to being on

    End Sub

    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then
            If ISrchType = 3 Then
                chkWildcards.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkWildcards.Visible = False
            Else
                chkWildcards.Visible = True
            End If
        End If

    End Sub

    Private Sub chkWildcards_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkWildcards.CheckStateChanged
        ' Indeterminate gives 2, which the test IWildCard = 1 treats as off.
        IWildCard = Math.Abs(CInt(chkWildcards.CheckState))
    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        If Len(Text1.Text) > 0 Then chkRestore.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Returns 0 for no match and keeps 1 when the pattern starts with a wildcard. Pieces after the
    ''' first must follow directly, except that "*" skips to the first occurrence of the next piece;
    ''' a trailing "*" accepts any rest.
    ''' </summary>
    Public Function ICkMatch(ByRef strCheck As String, ByRef NLookFor As Integer, ByRef strNLookFors() As String) As Integer
        'Checks the strings in array strNLookFors() against the strCheck starting from the beginning
        '(or where the previous match stopped) of strCheck
        'Return the match value indexed at the start of the match found or 0 for no match

        Dim strCurIn As String
        Dim I As Integer
        Dim IPos As Integer
        Dim NLook As Integer
        Dim strStartNxt As String
        strStartNxt = "" 'Null string
        ICkMatch = 1
        strCurIn = strCheck
L100:
        For I = 1 To NLookFor
            If strNLookFors(I) = "*" Then 'Wildcard is multiple Char - check the ****
                If I < NLookFor Then 'Search for the next string item
                    IPos = InStr(strCurIn, strNLookFors(I + 1)) 'Take the first occurence as a match
                    If IPos = 0 Then ICkMatch = 0 : Exit Function
                    strCurIn = Mid(strCurIn, IPos)
                Else 'A trailing "*" takes the rest
                    strCurIn = ""
                End If
            ElseIf strNLookFors(I) = "?" Then 'Doesn't matter the Char, but there must be one here
                ' "?" consumes exactly one character and fails when none is left.
                If Len(strCurIn) > 1 Then
                    strCurIn = Mid(strCurIn, 2)
                ElseIf Len(strCurIn) = 1 Then 'Last character - just set to ""
                    strCurIn = ""
                Else
                    ICkMatch = 0
                    Exit Function
                End If
            Else
                NLook = Len(strNLookFors(I))
                If I = 1 Then
                    IPos = InStr(strCurIn, strNLookFors(1))
                    If IPos = 0 Then ICkMatch = 0 : Exit Function
                    ICkMatch = Len(strCheck) - Len(strCurIn) + IPos
                    strCurIn = Mid(strCurIn, IPos + NLook)
                Else
                    If strNLookFors(I) = GSubs.Middl(strCurIn, 1, NLook) Then
                        strCurIn = GSubs.Middl(strCurIn, NLook + 1, Len(strCurIn) - NLook)
                    Else
                        ' Restarts at I = 1 on the text after the first piece's previous match, so
                        ' a literal first piece is sought further along on each pass until InStr
                        ' finds nothing.
                        strCurIn = strStartNxt
                        GoTo L100
                    End If
                End If

            End If

            If I = 1 Then strStartNxt = strCurIn 'Reset the start after a successful match
            If I = 1 And strNLookFors(1) = "*" Then strStartNxt = Mid(strCurIn, 2)

        Next I
        NLenMatch = Len(strCheck) - Len(strCurIn) - ICkMatch + 1

    End Function

    Private Sub optContainsString_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optContainsString.CheckedChanged
        ' CheckedChanged also fires when a button is unchecked, so ISrchType is right only if the
        ' newly checked button's event runs last.
        ISrchType = 2
    End Sub

    Private Sub optBeginsWith_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optBeginsWith.CheckedChanged
        ISrchType = 1
    End Sub

    Private Sub optContainsWord_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optContainsWord.CheckedChanged
        ISrchType = 3
    End Sub
End Class
End Namespace
