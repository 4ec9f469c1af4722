' Narrows an element table's current selection to the rows whose display text matches a typed
' pattern. Setup has to run first: it copies the display text of the selected rows from the
' clsETEleTab, and Load then uses the table's description for its captions. Search only counts the
' matches, while OK records the matching positions in ISrchSel and Retrn shrinks the table's ISel
' list down to them. Cancel sends a cancel flag back through Retrn and leaves the list alone.
' ICkMatch does the matching over the pattern, which may first be split into literal, "*" and "?"
' tokens; the begins-with, contains and whole-word modes read the position it returns and the
' match length it leaves in NLenMatch.
Option Strict Off
Option Explicit On
Friend Class TitSrch
	Inherits System.Windows.Forms.Form
	'	 Dimension Statements

	Const NWordDlm As Short = 4
	''' <summary>
	''' Option values copied from the controls: ICaseSense is the case-sensitive check state,
	''' ISrchType is 1 for begins-with, 2 for contains and 3 for whole word, and wildcard splitting
	''' runs only when IWildCard is exactly 1.
	''' </summary>
	Dim ICaseSense, ISrchType, IWildCard As Integer
	''' <summary>
	''' Last non-empty search text, which Load puts back into Text1 and chkRestore swaps in and out
	''' of the box.
	''' </summary>
	Dim strCurSrch As String
	''' <summary>
	''' Side output of ICkMatch: how many characters of the checked string its last match covered,
	''' read by the whole-word test.
	''' </summary>
	Dim NLenMatch As Integer
	''' <summary>
	''' Word delimiters, filled by Load in slots 1 to NWordDlm; slot 0 is unused.
	''' </summary>
	Dim strWordDlm(NWordDlm) As String
	Public Desc As String
	''' <summary>
	''' Both arrays are 1-based: strSrchA holds each selected row's display text in ISel order, and
	''' on OK ISrchSel collects the matching positions in that list in ascending order.
	''' </summary>
	Dim strSrchA() As String
	Dim ISrchSel() As Integer
	Public NSrch, NFnd, ICancel As Integer
	Private Selat As clsETEleTab

	''' <summary>
	''' Copies the table's current selection (NAvl rows reached through ISel) into strSrchA, resets
	''' the cancel flag and docks the dialog against the calling form's right edge at the same top.
	''' </summary>
	Public Sub Setup(ByRef SelAtI As clsETEleTab, ByRef Frm As Form)

		Selat = SelAtI

	ICancel = 0
	NSrch = Selat.NAvl
	Desc = Selat.Desc
	ReDim ISrchSel(NSrch)
	ReDim strSrchA(NSrch)
	For i = 1 To NSrch
		strSrchA(i) = Selat.Display(Selat.ISel(i))
	Next i

	Me.Top = Frm.Top
	Me.Left = Frm.Left + Frm.Width - Me.Width

	End Sub
	''' <summary>
	''' Because ISrchSel ascends and each entry is at least its own index, ISel can be compacted in
	''' place: with matches at 2 and 5, ISel(1) takes ISel(2) and then ISel(2) takes ISel(5), and no
	''' source is overwritten before it is read.
	''' </summary>
	Public Sub Retrn()
		Selat.IModalCancel = ICancel
		' A cancel or an empty result reports only IModalCancel and leaves NAvl and ISel as they
		' were.
		If ICancel Or NFnd <= 0 Then Exit Sub
		Selat.NAvl = NFnd
		For i = 1 To NFnd
			Selat.ISel(i) = Selat.ISel(ISrchSel(i))
		Next i
		Selat.IFullTable = 0
	End Sub
	Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
		' Zeroing NFnd makes Retrn take its early exit, so the selection is kept.
		ICancel = 1
		NFnd = 0
		Retrn()
		Me.Close()

	End Sub
	Private Sub chkCaseSensitive_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCaseSensitive.CheckStateChanged
		ICaseSense = chkCaseSensitive.CheckState

	End Sub


	Private Sub chkRestore_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRestore.CheckStateChanged
		' Checking stores the typed text and empties the box. Unchecking brings the text back only
		' if the box is still empty, because typing unchecks this box through Text1_TextChanged.
		If chkRestore.CheckState = System.Windows.Forms.CheckState.Checked Then
			strCurSrch = Text1.Text
			Text1.Text = ""
		Else
			If Len(Text1.Text) = 0 Then Text1.Text = strCurSrch
		End If

		Text1.SelectionStart = Len(Text1.Text)
		Text1.Focus()

	End Sub

	''' <summary>
	''' Search and OK both run the same test over every row. Search only shows the count in Label2,
	''' while OK records the matching rows, sets NFnd and returns through Retrn before closing.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSearch.Click, btnOK.Click
		Dim strUsrSpec, strSpecCpy As String
		Dim NLenSpec, NSpecSf, NLookFor As Integer
		Dim strNLookFors() As String
		Dim i, NLenM1, NLenStr, StrLenM1, IFnd, ISrchF, NW, NMatch As Integer
		Dim strSrchStr, strSrchUCase, strPrev As String

		'=========== 1 if OK ; 0 if Search
		Dim IOKerr As Integer
		Dim errorcond As Integer

		If eventSender Is btnOK Then
			IOKerr = 1
		ElseIf eventSender Is btnSearch Then 
			IOKerr = 0
        End If
		If Len(Text1.Text) > 0 Then strCurSrch = Text1.Text
		' Case-insensitive mode uppercases both this pattern and each row below, so the comparison
		' itself stays exact.
		If ICaseSense <> 0 Then
			strUsrSpec = Text1.Text
		Else
			strUsrSpec = UCase(Text1.Text)
		End If
		NLenSpec = Len(strUsrSpec)
        If NLenSpec <= 0 Then
            MsgBox("First enter string to search for.", MsgBoxStyle.Information, "Enter the Search String")
            Text1.Focus()
        Else
            ' Without wildcards the whole pattern is one literal token, so a typed "*" or "?" is
            ' searched for as plain text.
            NLookFor = 1
            ReDim strNLookFors(NLenSpec)
            strNLookFors(NLookFor) = strUsrSpec
            If IWildCard = 1 Then
                NLookFor = 0
                strSpecCpy = strUsrSpec
                ' Splits the spec into tokens, each "*" or "?" standing alone: "AB*C?" gives AB,
                ' *, C, ?. Index 0 is unused and there is room for one token per character.
                Do 
                    ' StrLenM1 ends up at whichever of "*" or "?" comes first, or at 0 when
                    ' neither is left.
                    StrLenM1 = InStr(strSpecCpy, "*")
                    NSpecSf = InStr(strSpecCpy, "?")
                    If StrLenM1 = 0 Then StrLenM1 = NSpecSf
                    If NSpecSf > 0 And NSpecSf < StrLenM1 Then StrLenM1 = NSpecSf
                    If StrLenM1 <= 0 Then Exit Do
                    NLookFor = NLookFor + 1
                    If StrLenM1 = 1 Then
                        strNLookFors(NLookFor) = Mid(strSpecCpy, 1, 1)
                        strSpecCpy = EvroVan.GSubs.Middl(strSpecCpy, 2, Len(strSpecCpy) - 1)
                    Else
                        strNLookFors(NLookFor) = Mid(strSpecCpy, 1, StrLenM1 - 1)
                        strSpecCpy = Mid(strSpecCpy, StrLenM1)
                    End If
                Loop 
                If Len(strSpecCpy) > 0 Then
                    NLookFor = NLookFor + 1
                    strNLookFors(NLookFor) = strSpecCpy
                End If
            End If
            NMatch = 0
            For ISrchF = 1 To NSrch
                strSrchStr = strSrchA(ISrchF)
                If ICaseSense = 0 Then strSrchStr = UCase(strSrchStr)
                strSrchUCase = strSrchStr
                errorcond = 0
                ' Begins-with needs ICkMatch to report its first match at position 1, while
                ' contains accepts any position. A pattern that starts with a wildcard token keeps
                ' the result at 1, so it passes both tests.
                If ISrchType = 1 Then
                    If ICkMatch(strSrchUCase, NLookFor, strNLookFors) = 1 Then errorcond = 1
                ElseIf ISrchType = 2 Then 
                    If ICkMatch(strSrchUCase, NLookFor, strNLookFors) <> 0 Then errorcond = 1
                Else
                    ' Whole word: each hit needs the start of the string or a delimiter before it,
                    ' and a delimiter or the end of the string after it; otherwise the search goes
                    ' on after the hit. strPrev keeps the one character before the remaining text
                    ' so the next hit's left boundary can still be tested.
                    strPrev = ""
                    Do 
                        IFnd = ICkMatch(strSrchStr, NLookFor, strNLookFors)
                        NW = 0
                        NLenM1 = 0
                        If IFnd <= 0 Then Exit Do
                        NLenStr = Len(strSrchStr)
                        If IFnd = 1 And Len(strPrev) = 0 Then NW = 1
                        ' NLenMatch is the length of the text ICkMatch matched, so this tests
                        ' whether the match ends on the last character.
                        If IFnd = NLenStr - NLenMatch + 1 Then NLenM1 = 1
                        If IFnd > 1 Or Len(strPrev) > 0 Then
                            For i = 1 To NWordDlm
                                ' Putting strPrev in front shifts positions by one, so this reads
                                ' the character just before the hit. Example: "AB" in "XAB,C"
                                ' gives IFnd 2 and "X" here, so NW stays 0 even though the ","
                                ' after the hit sets NLenM1.
                                If Mid(strPrev & strSrchStr, IFnd - 1 + Len(strPrev), 1) = strWordDlm(i) Then
                                    NW = 1
                                    Exit For
                                End If
                            Next i
                        End If
                        If IFnd < NLenStr - NLenMatch + 1 Then
                            For i = 1 To NWordDlm
                                If Mid(strSrchStr, IFnd + NLenMatch, 1) = strWordDlm(i) Then
                                    NLenM1 = 1
                                    Exit For
                                End If
                            Next i
                        End If
                        If NW = 1 And NLenM1 = 1 Then
                            errorcond = 1
                            Exit Do

                        End If
                        ' Stops when at most one character follows the hit. Otherwise the
                        ' character after the hit becomes strPrev and the scan goes on past it.
                        If IFnd + NLenMatch >= NLenStr Then Exit Do
                        strPrev = Mid(strSrchStr, IFnd + NLenMatch, 1)
                        strSrchStr = Mid(strSrchStr, IFnd + NLenMatch + 1)
                    Loop 
                End If
                If errorcond = 1 Then
                    NMatch = NMatch + 1
                    ' ISrchF only rises, which keeps ISrchSel in the ascending order that Retrn
                    ' relies on.
                    If IOKerr = 1 Then ISrchSel(NMatch) = ISrchF
                End If
            Next ISrchF
            If IOKerr = 0 Then
                If Len(Desc) <= 0 Then
                    Label2.Text = "Number of Selections matched:" & Str(NMatch)

                Else
                    Label2.Text = "Number of " & EvroVan.GSubs.Plrl(Desc) & " matched:" & Str(NMatch)
                End If
            Else
                ' An OK with no matches still closes through Retrn, which then keeps the old
                ' selection.
                If NMatch = 0 Then
                    MsgBox("No Matches Found.", MsgBoxStyle.Information, "No Matches")
                    NFnd = 0
                Else
                    NFnd = NMatch
                End If
                Retrn()
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Puts the remembered options back into the controls and fully selects the last search text,
    ''' so typing replaces it. The search type defaults to begins-with.
    ''' </summary>
    Private Sub TitSrch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        strWordDlm(1) = " "
        strWordDlm(2) = "."
        strWordDlm(3) = "_"
        strWordDlm(4) = ","
        chkCaseSensitive.CheckState = ICaseSense
        If ISrchType <= 0 Then ISrchType = 1
        If ISrchType = 1 Then optBeginsWith.Checked = True
        If ISrchType = 2 Then optContainsString.Checked = True
        If ISrchType = 3 Then optContainsWord.Checked = True
        Text1.Text = strCurSrch
        Text1.SelectionStart = 0
        Text1.SelectionLength = Len(strCurSrch)
        If Len(Desc) > 0 Then
            Label2.Text = "Number of " & EvroVan.GSubs.Plrl(Desc) & " matched:"
            ' Reads Selat directly, so Setup must have run before the form loads.
            Me.Text = EvroVan.GSubs.Sing(Selat.Desc) & " Search By Name"
        Else
            Label2.Text = "Number of Selections matched:"
            Me.Text = "Search By Name"
        End If
        ' Wildcards start on at every load, and the check-state handler turns this into IWildCard
        ' 1.
        chkWildcards.CheckState = System.Windows.Forms.CheckState.Checked
    End Sub
    ''' <summary>
    ''' When the sender is checked in whole-word mode, this clears and hides the wildcard option, so
    ''' the pattern is then matched as one literal.
    ''' </summary>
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
        ' Checked gives 1 and Indeterminate gives 2, which the click handler does not treat as
        ' wildcards on.
        IWildCard = Math.Abs(chkWildcards.CheckState)
    End Sub
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        ' Typing unchecks the restore box; its uncheck branch then finds a non-empty box and keeps
        ' the new text.
        If Len(Text1.Text) > 0 Then chkRestore.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Walks the tokens left to right over strCheckF, the unused tail of strCheck. It returns 0 on
    ''' failure. Otherwise it returns the position where the first literal matched, or 1 if the
    ''' pattern starts with a wildcard. The first literal may match anywhere; later literals must
    ''' start where the previous token ended. "*" jumps to the next occurrence of the following
    ''' token, and "?" uses up one character.
    ''' </summary>
    Function ICkMatch(ByRef strCheck As String, ByRef NLookFor As Integer, ByRef strNLookFors() As String) As Integer
        Dim strCheckF As String = ""
        Dim IFnd, ILen, i As Integer
        Dim strCheckS As String = ""
        ICkMatch = 1
        strCheckF = strCheck
StartOver: 
        'First Find Look for
        For i = 1 To NLookFor
            If strNLookFors(i) = "*" Then
                If i < NLookFor Then
                    IFnd = InStr(strCheckF, strNLookFors(i + 1))
                    If IFnd = 0 Then
                        ICkMatch = 0
                        Exit For
                    End If
                    strCheckF = Mid(strCheckF, IFnd)
                Else ' A trailing "*" takes the rest
                    strCheckF = ""
                End If
            ElseIf strNLookFors(i) = "?" Then 
                If Len(strCheckF) > 1 Then
                    strCheckF = Mid(strCheckF, 2)
                ElseIf Len(strCheckF) = 1 Then 
                    strCheckF = ""
                Else
                    ICkMatch = 0
                    Exit For
                End If
            Else
                ILen = Len(strNLookFors(i))
                If i = 1 Then
                    IFnd = InStr(strCheckF, strNLookFors(1))
                    If IFnd = 0 Then
                        ICkMatch = 0
                        Exit For
                    Else
                        ' Adds back the characters already dropped from strCheck, so the result is
                        ' a position in the full string even after a restart.
                        ICkMatch = IFnd + Len(strCheck) - Len(strCheckF)
                    End If
                    strCheckF = Mid(strCheckF, IFnd + ILen)
                Else
                    If strNLookFors(i) = EvroVan.GSubs.Middl(strCheckF, 1, ILen) Then
                        strCheckF = EvroVan.GSubs.Middl(strCheckF, ILen + 1, Len(strCheckF) - ILen)

                    Else
                        ' A later literal failed, so the search rewinds to the text saved after
                        ' the first token and runs all the tokens again from there.
                        strCheckF = strCheckS
                        GoTo StartOver
                    End If
                End If
            End If
            If i = 1 Then strCheckS = strCheckF
            ' After a leading "*", the rewind starts one character past the literal it jumped to.
            If i = 1 And strNLookFors(1) = "*" Then strCheckS = Mid(strCheckF, 2)
        Next i
        ' Example: tokens "AB" and "?" on "XABYZ" find AB at 2 (ICkMatch 2) and leave "YZ", then
        ' "Z", so NLenMatch is 5 - 1 - 2 + 1 = 3, covering "ABY".
        NLenMatch = Len(strCheck) - Len(strCheckF) - ICkMatch + 1
    End Function

    Private Sub optContainsString_CheckedChanged(sender As Object, e As EventArgs) Handles optContainsString.CheckedChanged
        ISrchType = 2
    End Sub

    Private Sub optBeginsWith_CheckedChanged(sender As Object, e As EventArgs) Handles optBeginsWith.CheckedChanged
        ISrchType = 1
    End Sub

    Private Sub optContainsWord_CheckedChanged(sender As Object, e As EventArgs) Handles optContainsWord.CheckedChanged
        ISrchType = 3
    End Sub
End Class
