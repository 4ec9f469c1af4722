Imports OleDb
Imports System.Windows.Forms


Public Class GSubs
    ''' <summary>
    ''' GenVals holds shared numeric limits; MaxInt and MaxLng are the largest 16-bit and 32-bit
    ''' signed integers, and GenID uses MaxLng to scale its random number.
    ''' </summary>
    Public Enum GenVals
        MaxInt = 32767
        MaxLng = 2147483647
        MinDiv = &H0
    End Enum
    ''' <summary>
    ''' The literal is a 32-bit Integer with only its sign bit set, so OR-ing a value with it makes
    ''' Hex always give eight digits.
    ''' </summary>
    Private Const hBit = &H80000000

    ''' <summary>
    ''' Scans back from the end for the last "\" or "/". InputDir gets everything up to and
    ''' including that separator, and InputName gets the rest. Example: "C:\a\b.txt" gives "C:\a\"
    ''' and "b.txt". With no separator, the directory is empty and the name is the whole input.
    ''' </summary>
    Public Shared Sub FileParts(ByRef InputFile As String, ByRef InputDir As String, ByRef InputName As String)
        Dim i As Integer
        For i = Len(InputFile) To 1 Step -1
            If Middl(InputFile, i, 1) = "\" Or Middl(InputFile, i, 1) = "/" Then
                InputDir = Mid(InputFile, 1, i)
                InputName = Middl(InputFile, i + 1, Len(InputFile) - i)
                Return
            End If
        Next
        InputDir = ""
        InputName = InputFile
    End Sub


    ''' <summary>
    ''' Drops one trailing "s" or "S" and leaves other text unchanged. For example, "Items" becomes
    ''' "Item", and an empty string stays empty because Middl returns "" for a length of zero.
    ''' </summary>
    Public Shared Function Sing(ByRef Text As String) As String
        Dim N As Integer
        N = Len(Text)
        If LCase(Right(Text, 1)) = "s" Then N = N - 1
        Sing = Middl(Text, 1, N)
    End Function


    ''' <summary>
    ''' Appends an "s" whose case follows the last character: "car" gives "cars" and "BOX" gives
    ''' "BOXS". Nothing is added when the text already ends in that same letter, so "BUS" stays
    ''' "BUS".
    ''' </summary>
    Public Shared Function Plrl(ByRef Text As String) As String
        Dim Addr As String, Chr As String
        Addr = "S"
        If LCase(Right(Text, 1)) = Right(Text, 1) Then Addr = "s"
        If Right(Text, 1) = Addr Then Addr = ""
        Plrl = Text & Addr
    End Function

    ''' <summary>
    ''' Only a count of exactly 1 gives the singular form; 0, negative and larger counts all give
    ''' the plural.
    ''' </summary>
    Public Shared Function SingPlrl(ByVal Strg As String, ByVal N As Integer) As String
        If N = 1 Then
            Return Sing(Strg)
        Else
            Return Plrl(Strg)
        End If
    End Function


    ''' <summary>
    ''' A dot counts as an extension only if it comes after the last slash or backslash. For
    ''' "C:\a.b\file", the dot at 5 is before the "\" at 6, so ".ext" is appended. With an existing
    ''' extension, IReplace = 1 swaps it, and any other value leaves the name unchanged.
    ''' </summary>
    Public Shared Sub AddExt(ByRef File As String, ByRef Ext As String, ByRef IReplace As Integer)
        Dim Dot As String, i As Integer
        Dot = Ext
        ' Accepts the extension with or without its leading dot.
        If InStrRev(Dot, ".") = 0 Then Dot = "." & Dot
        i = InStrRev(File, ".")
        If i < InStrRev(File, "\") Or i < InStrRev(File, "/") Then i = 0
        If i = 0 Then
            File = File & Dot
        Else
            If IReplace = 1 Then
                File = Middl(File, 1, i - 1) & Dot
            End If
        End If
    End Sub


    ''' <summary>
    ''' Mid that never throws: a start or length below 1 returns "", a start past the end returns
    ''' "", and a length running past the end returns the rest of the text.
    ''' </summary>
    Public Shared Function Middl(ByRef Text As String, ByRef IPI As Integer, ByRef IL As Integer) As String
        Dim IP As Integer, Lnth
        IP = IPI
        Middl = ""
        If (IL < 1) Or (IP < 1) Then Exit Function
        Lnth = Len(Text)
        If IP + IL - 1 <= Lnth Then
            Middl = Mid(Text, IP, IL)
        ElseIf IP <= Lnth Then
            Middl = Mid(Text, IP)
        End If
    End Function


    ''' <summary>
    ''' Shell sort of the 1-based elements ITAB(1..N) in ascending order, halving the gap each pass
    ''' (N=5 uses gaps 2 then 1). When IArNum is 2, ITTAB gets every swap too, so it stays aligned
    ''' as an index into the caller's data.
    ''' </summary>
    Public Shared Sub SortBW(ByRef ITAB() As Integer, ByRef ITTAB() As Integer, ByRef N As Integer, ByRef IArNum As Integer)
        Dim GAP As Integer, NN As Integer, J As Integer, I As Integer, t As Integer
        GAP = N
1:
        GAP = Int(GAP / 2)
        If GAP = 0 Then Exit Sub
        NN = N - GAP
        J = 1
11:
        I = J
12:
        ' Already in order for this gap, so move on to the next J. Otherwise the element is
        ' swapped and then walked back one gap at a time until it settles.
        If ITAB(I) <= ITAB(I + GAP) Then GoTo 20
        t = ITAB(I)
        ITAB(I) = ITAB(I + GAP)
        ITAB(I + GAP) = t
        If IArNum <> 2 Then GoTo 14
        t = ITTAB(I)
        ITTAB(I) = ITTAB(I + GAP)
        ITTAB(I + GAP) = t
14:
        I = I - GAP
        If I < 1 Then GoTo 20
        GoTo 12
20:
        J = J + 1
        If J > NN Then GoTo 1
        GoTo 11
    End Sub


    ''' <summary>
    ''' The same gap-halving Shell sort as SortBW, for Doubles. IAscDes = 2 sorts descending and any
    ''' other value sorts ascending. ITTAB follows the swaps only when IArNum is 2.
    ''' </summary>
    Public Shared Sub SortDW(ByRef DTab() As Double, ByRef ITTAB() As Integer, ByRef N As Integer, _
    ByRef IArNum As Integer, ByRef IAscDes As Integer)
        Dim GAP As Integer, NN As Integer, J As Integer, I As Integer
        Dim t As Integer, Td As Double
        GAP = N
1:
        GAP = Int(GAP / 2)
        If GAP = 0 Then Exit Sub
        NN = N - GAP
        J = 1
11:
        I = J
12:
        ' In descending mode a swap happens when the left value is smaller; in ascending mode,
        ' when it is larger. Equal values are never swapped.
        If IAscDes <> 2 Then GoTo 10
        If DTab(I) < DTab(I + GAP) Then GoTo 15
        GoTo 20
10:     If DTab(I) > DTab(I + GAP) Then GoTo 15
        GoTo 20
15:     Td = DTab(I)
        DTab(I) = DTab(I + GAP)
        DTab(I + GAP) = Td
        If IArNum <> 2 Then GoTo 14
        t = ITTAB(I)
        ITTAB(I) = ITTAB(I + GAP)
        ITTAB(I + GAP) = t
14:     I = I - GAP
        If I < 1 Then GoTo 20
        GoTo 12
20:     J = J + 1
        If J > NN Then GoTo 1
        GoTo 11
    End Sub

    Public Shared Sub SortCW2(ByRef CTTab() As String, ByRef ITTAB() As Integer, ByRef N As Integer, _
    ByRef IArNum As Integer, ByRef IAscDes As Integer)
        'Sort The Character (Address) array CTTAB() when IARNum is also present.  IArNum must be present
        'for this sub-routine to be called.  It is two (2).  The extra array (ITTAB) would normally
        'contain the assciation to the actual program data.   If IAscDes is 2 then the sort is
        'in descending order; if 1, in ascending order.
        Dim GAP As Integer, NN As Integer, J As Integer, I As Integer
        Dim t As Integer, Ct As String
        GAP = N
L1:
        GAP = Int(GAP / 2)
        If GAP = 0 Then Exit Sub
        NN = N - GAP
        J = 1
L2:
        I = J
L3:
        '*** For SQL Compatibility, Changed from UCase to Self The Two (10/2/08)
        If IAscDes <> 2 Then GoTo L4
        If CTTab(I) < CTTab(I + GAP) Then GoTo L5
        GoTo L6
L4:     If CTTab(I) <= CTTab(I + GAP) Then GoTo L6
L5:     Ct = CTTab(I)
        CTTab(I) = CTTab(I + GAP)
        CTTab(I + GAP) = Ct
        If IArNum <> 2 Then GoTo L7
        t = ITTAB(I)
        ITTAB(I) = ITTAB(I + GAP)
        ITTAB(I + GAP) = t
L7:     I = I - GAP
        If I < 1 Then GoTo L6
        GoTo L3
L6:
        J = J + 1
        If J > NN Then GoTo L1
        GoTo L2
    End Sub

    Public Shared Sub SortDtW(ByRef CTTab() As DateTime, ByRef ITTAB() As Integer, ByRef N As Integer, _
   ByRef IArNum As Integer, ByRef IAscDes As Integer)
        'Sort The Date array CTTAB() when IARNum is also present.  IArNum must be present
        'for this sub-routine to be called.  It is two (2).  The extra array (ITTAB) would normally
        'contain the assciation to the actual program data.   If IAscDes is 2 then the sort is
        'in descending order; if 1, in ascending order.
        Dim GAP As Integer, NN As Integer, J As Integer, I As Integer
        Dim t As Integer, Ct As Date
        GAP = N
L1:
        GAP = Int(GAP / 2)
        If GAP = 0 Then Exit Sub
        NN = N - GAP
        J = 1
L2:
        I = J
L3:
        If IAscDes <> 2 Then GoTo L4
        If CTTab(I) < CTTab(I + GAP) Then GoTo L5
        GoTo L6
L4:     If CTTab(I) <= CTTab(I + GAP) Then GoTo L6
L5:     Ct = CTTab(I)
        CTTab(I) = CTTab(I + GAP)
        CTTab(I + GAP) = Ct
        If IArNum <> 2 Then GoTo L7
        t = ITTAB(I)
        ITTAB(I) = ITTAB(I + GAP)
        ITTAB(I + GAP) = t
L7:     I = I - GAP
        If I < 1 Then GoTo L6
        GoTo L3
L6:
        J = J + 1
        If J > NN Then GoTo L1
        GoTo L2
    End Sub
    ''' <summary>
    ''' Shell sort of strings, comparing upper-cased copies so "apple" and "Apple" rank as equal.
    ''' CTTab2 is swapped along with CTTab only when IArNum is 2.
    ''' </summary>
    Public Shared Sub SortCW(ByRef CTTab() As String, ByRef CTTab2() As String, _
    ByRef N As Integer, ByRef IArNum As Integer)
        Dim GAPSize As Integer, NumInLoop As Integer, J As Integer, I As Integer, CTemp As String
        GAPSize = N
L1:     GAPSize = Int(GAPSize / 2)
        If GAPSize = 0 Then Exit Sub
        NumInLoop = N - GAPSize
        J = 1
L2:     I = J
L3:
        If UCase(CTTab(I)) <= UCase(CTTab(I + GAPSize)) Then GoTo L6
        CTemp = CTTab(I)
        CTTab(I) = CTTab(I + GAPSize)
        CTTab(I + GAPSize) = CTemp
        If IArNum <> 2 Then GoTo L7
        CTemp = CTTab2(I)
        CTTab2(I) = CTTab2(I + GAPSize)
        CTTab2(I + GAPSize) = CTemp
L7:     I = I - GAPSize
        If I < 1 Then GoTo L6
        GoTo L3
L6:     J = J + 1
        If J > NumInLoop Then GoTo L1
        GoTo L2
    End Sub


    ''' <summary>
    ''' Shell sort on CTTAB with the comparison taken as written, unlike the upper-cased comparison
    ''' in SortCW. ITTAB is swapped on every exchange, so the caller must always pass it sized to N,
    ''' and CTTAB2 follows only when IARNum is 2.
    ''' </summary>
    Public Shared Sub SortCWB(ByRef CTTAB() As String, ByRef CTTAB2() As String, _
    ByRef ITTAB() As Integer, ByRef N As Integer, ByRef IARNum As Integer)
        Dim GAP As Integer, NN As Integer, J As Integer, I As Integer, IT As Integer, CT As String
        GAP = N
        Do
            GAP = Int(GAP / 2)
            If GAP = 0 Then Exit Sub
            NN = N - GAP
            For J = 1 To NN
                I = J
                Do
                    If CTTAB(I) <= CTTAB(I + GAP) Then Exit Do
                    CT = CTTAB(I)
                    CTTAB(I) = CTTAB(I + GAP)
                    CTTAB(I + GAP) = CT
                    If IARNum = 2 Then
                        CT = CTTAB2(I)
                        CTTAB2(I) = CTTAB2(I + GAP)
                        CTTAB2(I + GAP) = CT
                    End If
                    IT = ITTAB(I)
                    ITTAB(I) = ITTAB(I + GAP)
                    ITTAB(I + GAP) = IT
                    I = I - GAP
                    If I < 1 Then Exit Do
                Loop
            Next J
        Loop
    End Sub


    ''' <summary>
    ''' Opens a slot at IPos by shifting IRay(IPos..N) up one place, working from the top so nothing
    ''' is overwritten, then stores IElem and raises N. The array must have room for index N+1. When
    ''' SrchCL-style searches give IPos = N+1, the loop body does not run and the element is
    ''' appended.
    ''' </summary>
    Public Shared Sub InsertB(ByRef IElem As Integer, ByRef IRay() As Integer, _
    ByRef N As Integer, ByRef IPos As Integer, ByRef MAXN As Integer)
        Dim I As Integer
        ' When the count would reach MAXN, a message is shown and an attached debugger is stopped;
        ' the insertion still goes ahead afterwards.
        If N + 1 >= MAXN Then
            MsgBox("Table overflow.")
            Diagnostics.Debugger.Break()
        End If
        For I = N To IPos Step -1
            IRay(I + 1) = IRay(I)
        Next

        IRay(IPos) = IElem
        N = N + 1

    End Sub


    ''' <summary>
    ''' String form of InsertB: shifts CRay(IPos..N) up one, stores CElem at IPos and raises N.
    ''' </summary>
    Public Shared Sub InsertC(ByRef CElem As String, ByRef CRay() As String, _
    ByRef N As Integer, ByRef IPos As Integer, ByRef MAXN As Integer)
        Dim I As Integer
        If N + 1 >= MAXN Then
            MsgBox("Table overflow.")
            Diagnostics.Debugger.Break()
        End If
        For I = N To IPos Step -1
            CRay(I + 1) = CRay(I)
        Next

        CRay(IPos) = CElem
        N = N + 1
    End Sub


    ''' <summary>
    ''' Binary search over the sorted 1-based CRay(1..INum), with lo = 0 and hi = INum+1 as bounds
    ''' just outside it. On a match IMode is 1 and IPos points at it. Otherwise IMode is 0 and IPos
    ''' is where CLook would be inserted, ready for InsertC. With INum = 0 it returns IPos = 1 at
    ''' once.
    ''' </summary>
    Public Shared Sub SrchCL(ByRef CLook As String, ByRef CRay() As String, _
    ByRef INum As Integer, ByRef IMode As Integer, ByRef IPos As Integer, ByRef LN As Integer)
        Dim lo As Integer, hi As Integer, LNow As Integer
        lo = 0
        hi = INum + 1
        If INum = 0 Then GoTo L8
L1:
        ' Integer midpoint. For {"b","d","f"} and "e": lo=0, hi=4 gives IPos=2, so lo=2; then
        ' IPos=3 gives hi=3, and the search ends with insert position 3.
        IPos = Int((hi - lo) / 2) + lo
        ' LN > 0 turns this into a prefix match on at most LN characters, cut to the entry's
        ' length. With LN=3, "abcx" matches an entry "abc", and "ab" matches an entry "ab".
        If LN > 0 Then
            LNow = LN
            If Len(CRay(IPos)) < LNow Then LNow = Len(CRay(IPos))
            If Mid(CLook, 1, LNow) > Mid(CRay(IPos), 1, LNow) Then GoTo L7
            If Mid(CLook, 1, LNow) < Mid(CRay(IPos), 1, LNow) Then GoTo L6
        Else
            If CLook > CRay(IPos) Then GoTo L7
            If CLook < CRay(IPos) Then GoTo L6
        End If
        IMode = 1
        Exit Sub
L6:     hi = IPos
        ' When the range has closed, control falls into L7. That sets lo to hi, which is harmless
        ' because only hi is reported.
        If hi - lo > 1 Then GoTo L1
L7:
        lo = IPos
        If hi - lo > 1 Then GoTo L1
L8:
        IMode = 0
        IPos = hi
    End Sub


    ''' <summary>
    ''' Same binary search as SrchCL, but the key is column IDim of each row of a 2-D array. Rows
    ''' 1..INum must be sorted on that column.
    ''' </summary>
    Public Shared Sub SrchCL2D(ByRef CLook As String, ByRef CRay(,) As String, ByRef IDim As Integer, _
    ByRef INum As Integer, ByRef IMode As Integer, ByRef IPos As Integer, ByRef LN As Integer)
        Dim lo As Integer, hi As Integer, LNow As Integer
        lo = 0
        hi = INum + 1
        If INum = 0 Then GoTo L8
L1:
        IPos = Int((hi - lo) / 2) + lo
        If LN > 0 Then
            LNow = LN
            If Len(CRay(IPos, IDim)) < LNow Then LNow = Len(CRay(IPos, IDim))
            If Mid(CLook, 1, LNow) > Mid(CRay(IPos, IDim), 1, LNow) Then GoTo L7
            If Mid(CLook, 1, LNow) < Mid(CRay(IPos, IDim), 1, LNow) Then GoTo L6
        Else
            If CLook > CRay(IPos, IDim) Then GoTo L7
            If CLook < CRay(IPos, IDim) Then GoTo L6
        End If
        IMode = 1
        Exit Sub
L6:     hi = IPos
        If hi - lo > 1 Then GoTo L1
L7:
        lo = IPos
        If hi - lo > 1 Then GoTo L1
L8:
        IMode = 0
        IPos = hi
    End Sub


    ''' <summary>
    ''' Str puts a leading space before non-negative numbers, so the result is trimmed: 5 gives "5",
    ''' not " 5".
    ''' </summary>
    Public Shared Function Trimn(ByRef i As Integer) As String
        Trimn = Str(i)
        Trimn = Trim(Trimn)
    End Function


    ''' <summary>
    ''' Formats X with exactly NDP decimals. X is scaled by 10^NDP and rounded to an Integer, so the
    ''' scaled value must fit in 32 bits. It is then scaled back and padded or cut to NDP digits.
    ''' Example: 2.5 with NDP 2 becomes 250, then "2.5", then "2.50".
    ''' </summary>
    Public Shared Function R82A(ByRef X As Double, ByRef NDP As Integer) As String
        Dim Work As Double, i As Integer, J As Integer, xi As Integer
        Work = X * 10 ^ NDP
        ' Assigning a Double to an Integer rounds to the nearest whole number, with halves going
        ' to the even neighbour.
        xi = Work
        If NDP = 0 Then
            R82A = Trimn(xi)
            Exit Function
        End If
        Work = xi / 10 ^ NDP
        R82A = Trim(Str(Work))
        i = InStr(R82A, ".")
        J = Len(R82A)
        If i = 0 Then
            R82A = R82A & "." & New String("0", NDP)
        ElseIf J - i < NDP Then
            R82A = R82A & New String("0", NDP - (J - i))
        ElseIf J - i > NDP Then
            R82A = Mid(R82A, 1, i + NDP)
        End If
        ' Str writes values below one without a leading zero, such as ".5", so the zero is added
        ' to give "0.5".
        If i = 1 Then R82A = "0" & R82A
    End Function


    Public Shared Function TrimV(ByRef V) As String
        TrimV = Trim(StrV(V))
    End Function


    ''' <summary>
    ''' Any error, such as V being Nothing, leaves the result as "".
    ''' </summary>
    Public Shared Function StrV(ByRef V) As String
        On Error Resume Next
        StrV = ""
        StrV = V.ToString
    End Function


    ''' <summary>
    ''' Splits a path into drive, folder, name and extension. "C:\dir\file.txt" gives "C:", "\dir\",
    ''' "file" and ".txt". A colon at position 1 is not treated as a drive. The name stops at the
    ''' first dot in the last part, so "a.b.c" gives "a" and ".b.c".
    ''' </summary>
    Public Shared Sub DecomposeX(ByRef INFILE As String, ByRef INDRIVE As String, ByRef INPATH As String, _
    ByRef INNAME As String, ByRef INEXT As String)
        Dim Parse As String, i As Integer, Lenn As Integer
        INDRIVE = ""
        INPATH = ""
        INNAME = ""
        INEXT = ""
        Parse = Trim(INFILE)
        Lenn = Len(Parse)
        i = InStr(Parse, ":")
        If i > 1 Then
            INDRIVE = Left(Parse, i)
            ' Lenn always holds the length of what is left in Parse, and the Right calls below
            ' depend on it.
            Lenn = Lenn - i
            Parse = Right(Parse, Lenn)
        End If
        i = InStrRL(Parse, "\")
        If i Then
            INPATH = Left(Parse, i)
            Lenn = Lenn - i
            Parse = Right(Parse, Lenn)
        End If
        i = InStr(Parse, ".")
        If i > 0 Then
            INNAME = Left(Parse, i - 1)
            INEXT = Right(Parse, Lenn + 1 - i)
        Else
            INNAME = Left(Parse, Lenn)
        End If
    End Sub


    ''' <summary>
    ''' Measures text width through the late-bound TextWidth method of the object passed in. Both
    ''' branches make the same call.
    ''' </summary>
    Public Shared Function LenA(ByRef Str1 As String, ByRef Plot_Obj As Object) As Integer
        Dim ISTF As Integer
        If ISTF = 1 Then
            LenA = Plot_Obj.TextWidth(Str1)
        Else
            LenA = Plot_Obj.TextWidth(Str1)
        End If
    End Function

    ''' <summary>
    ''' Cuts the string at its last dot. A name that is only ".ext" becomes empty, and a string with
    ''' no dot stays unchanged.
    ''' </summary>
    Public Shared Sub RmvExt(ByRef File As String)
        Dim i As Integer
        i = InStrRev(File, ".")
        If i = 1 Then
            File = ""
        ElseIf i > 1 Then
            File = Middl(File, 1, i - 1)
        End If
    End Sub


    ''' <summary>
    ''' Builds a new file name in DDirI from Timer (seconds since midnight) times 100, keeping at
    ''' most its last seven digits, as F&lt;digits&gt;.&lt;Ext&gt;. It retries until no such file
    ''' exists, which may take several passes until the timer moves on. On return, Namee holds the
    ''' full path, not just the name.
    ''' </summary>
    Public Shared Sub Uniq(ByRef DDirI As String, ByRef Namee As String, ByRef Ext As String)
        Dim Timee As Double, i As Integer
        Dim Lenn As Integer, Dquery As String
        Dquery = DDirI
        If Right(Dquery, 1) <> "\" Then Dquery = Dquery & "\"
        Do
            Timee = DateAndTime.Timer
            Timee = Timee * 100
            i = Timee
            Namee = Str(i)
            Namee = Trim(Namee)
            Lenn = Len(Namee)
            If Lenn > 7 Then Namee = Mid(Namee, Lenn - 6, 7)
            Namee = Dquery & "F" & Namee & "." & Ext
        Loop Until FileExists(Namee) = False
    End Sub



    ''' <summary>
    ''' Returns 1 if the folder exists and 0 if not. A trailing backslash is removed unless the path
    ''' is a drive root like "C:\". The answer finally rests on Directory.Exists, which blanks the
    ''' Dir$ result when it fails.
    ''' </summary>
    Public Shared Function DirExist(ByRef DirectoryI As String) As Integer
        Dim Answer As String, lngAnswer As Integer, DirectoryD As String
        lngAnswer = 1
        DirectoryD = DirectoryI
        If Len(DirectoryD) > 1 Then
            If Right(DirectoryD, 2) <> ":\" And Right(DirectoryD, 1) = "\" Then
                DirectoryD = Mid(DirectoryD, 1, Len(DirectoryD) - 1)
            End If
        End If
        On Error Resume Next
        Answer = Dir$(DirectoryD, FileAttribute.Directory)
        If Not System.IO.Directory.Exists(DirectoryD) Then Answer = ""
        If Answer = "" Then
            lngAnswer = 0
        End If
        DirExist = lngAnswer
        On Error GoTo 0

    End Function


    Public Shared Function FileExists(ByVal strPathName As String) As Boolean
        Return System.IO.File.Exists(strPathName)
    End Function


    ''' <summary>
    ''' Returns the 1-based position of the last occurrence of Ch in Wrk1, or 0 when it is absent or
    ''' Ch is longer than Wrk1.
    ''' </summary>
    Public Shared Function InStrRL(ByRef Wrk1 As String, ByRef Ch As String) As Integer

        Dim i As Integer, LenCh As Integer
        InStrRL = 0
        LenCh = Len(Ch)
        For i = Len(Wrk1) - LenCh + 1 To 1 Step -1
            If Mid(Wrk1, i, LenCh) <> Ch Then
            Else
                InStrRL = i
                Exit Function
            End If
        Next
        InStrRL = 0
    End Function


    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL string literal: it's
    ''' becomes it''s. Text without quotes is returned unchanged.
    ''' </summary>
    Public Shared Function FixSQLConst(ByRef strConst As String) As String
        Dim stErr As String
        Dim ch As String, j As Integer
        FixSQLConst = ""
        If InStr(strConst, "'") Then
            stErr = ""
            For j = 1 To Len(strConst)
                ch = Mid(strConst, j, 1)
                If ch = "'" Then stErr = stErr & "'"
                stErr = stErr & ch
            Next
            FixSQLConst = stErr
        Else
            FixSQLConst = strConst
        End If
    End Function


    ''' <summary>
    ''' Like FixSQLConst but also wraps the result in single quotes, so it's becomes 'it''s' and an
    ''' empty string becomes ''.
    ''' </summary>
    Public Shared Function FixSqlConstQ(ByVal strConst As String) As String
        Dim stErr As String, stNew As String
        Dim ch As String, j As Integer
        stErr = ""
        stNew = "'" & strConst & "'"
        If InStr(strConst, "'") Then
            stErr = ""
            For j = 1 To Len(strConst)
                ch = Mid(strConst, j, 1)
                If ch = "'" Then stErr = stErr & "'"
                stErr = stErr & ch
            Next
            stNew = "'" & stErr & "'"
        End If
        Return stNew
    End Function


    ''' <summary>
    ''' Reverses the string and raises each character code by 4, so "ab" becomes "fe". UnEncrypt
    ''' undoes both steps.
    ''' </summary>
    Public Shared Function Encrypt(ByRef strPass As String) As String
        Dim j As Integer, chNew As String, ch As String, strErr As String
        strErr = ""
        For j = Len(strPass) To 1 Step -1
            ch = Mid(strPass, j, 1)
            strErr = strErr + Chr(Asc(ch) + 4)
        Next
        Return strErr
    End Function

    ''' <summary>
    ''' Reads the input backwards and lowers each code by 4, undoing Encrypt: "fe" becomes "ab".
    ''' </summary>
    Public Shared Function UnEncrypt(ByRef strEncrypt As String) As String
        Dim j As Integer, chNew As String, ch As String, strErr As String
        strErr = ""
        For j = Len(strEncrypt) To 1 Step -1
            ch = Mid(strEncrypt, j, 1)
            strErr = strErr + Chr(Asc(ch) - 4)
        Next
        Return strErr
    End Function


    ''' <summary>
    ''' Builds a 16-character hex ID. The first eight digits come from the seconds elapsed since a
    ''' fixed epoch, and the last eight from a random value scaled to MaxLng. hBit makes sure each
    ''' half is exactly eight digits.
    ''' </summary>
    Public Shared Function GenID() As String
        Dim iTime As Integer, dblRand As Single, iRand As Integer
        iTime = DateDiff(DateInterval.Second, #1/1/1998#, Now)
        ' Randomize reseeds from the system timer before each Rnd, so every call starts a new
        ' random sequence.
        Randomize()
        dblRand = Rnd()
        iRand = dblRand * GenVals.MaxLng
        GenID = Hex(iTime Or hBit) & Hex(iRand Or hBit)
    End Function


    ''' <summary>
    ''' Shows a save dialog. A File that contains a path decides the starting folder; otherwise
    ''' Folder is used when it is not empty. File is cleared first, so it comes back empty when the
    ''' user cancels.
    ''' </summary>
    Public Shared Sub PutFileName(ByRef Folder As String, ByRef File As String, Optional ByVal Ttl As String = "Select the File to Write.", Optional ByVal Fltr As String = "Save Files (*.svv)|*.svv|All Files (*.*)|*.*")
        Dim sPath As String, sFile As String, sDlg As New SaveFileDialog
        sPath = ""
        sFile = ""
        sDlg.CheckPathExists = True
        sDlg.CheckFileExists = False
        sDlg.Title = Ttl
        sDlg.Filter = Fltr
        If Len(File) > 0 And (File.Contains("\") Or File.Contains(":")) Then
            FileParts(File, sPath, sFile)
            sDlg.InitialDirectory = sPath
        ElseIf Folder.Length > 0 Then
            sDlg.InitialDirectory = Folder
        End If
        sDlg.FileName = File
        File = ""
        If sDlg.ShowDialog = Windows.Forms.DialogResult.OK Then File = sDlg.FileName
    End Sub


    ''' <summary>
    ''' Open-file counterpart of PutFileName. Files that do not exist are allowed, and File is "" on
    ''' cancel.
    ''' </summary>
    Public Shared Sub GetFileName(ByRef Folder As String, ByRef File As String, Optional ByVal Ttl As String = "Select the File to Write.", Optional ByVal Fltr As String = "Save Files (*.svv)|*.svv|All Files (*.*)|*.*")
        Dim sPath As String, sFile As String, sDlg As New OpenFileDialog
        sPath = ""
        sFile = ""
        sDlg.CheckPathExists = True
        sDlg.CheckFileExists = False
        sDlg.Title = Ttl
        sDlg.Filter = Fltr
        If File.Length > 0 Then sDlg.FileName = File
        If Len(File) > 0 And (File.Contains("\") Or File.Contains(":")) Then
            FileParts(File, sPath, sFile)
            sDlg.InitialDirectory = sPath
        ElseIf Folder.Length > 0 Then
            sDlg.InitialDirectory = Folder
        End If
        File = ""
        If sDlg.ShowDialog = Windows.Forms.DialogResult.OK Then File = sDlg.FileName
    End Sub


    ''' <summary>
    ''' Starts the browser at Folder. Folder comes back as the chosen path, or "" if the dialog is
    ''' cancelled.
    ''' </summary>
    Public Shared Sub GetFolderName(ByRef Folder As String, ByVal bNewFolderBtn As Boolean, Optional ByVal Ttl As String = "Select the Folder to Write to.")
        Dim MyFolber As New FolderBrowserDialog
        MyFolber.SelectedPath = Folder
        MyFolber.ShowNewFolderButton = bNewFolderBtn
        MyFolber.Description = Ttl
        Folder = ""
        If MyFolber.ShowDialog = Windows.Forms.DialogResult.OK Then Folder = MyFolber.SelectedPath
    End Sub


    ''' <summary>
    ''' Dir(Spec) starts a search and each Dir() with no arguments continues it. Any other Dir call
    ''' made during the loop would reset that shared search state.
    ''' </summary>
    Public Shared Function FCount(ByVal Spec As String) As Integer
        'Returns the number of files that satisfy the spec
        Dim SS As String, Count As Integer
        SS = Dir(Spec, FileAttribute.Normal)
        Do While Len(SS) > 0
            Count = Count + 1
            SS = Dir()
        Loop
        FCount = Count
    End Function


    Public Shared Function Exist(ByVal Spec As String) As Boolean
        Dim S As String
        S = Dir(Spec, FileAttribute.Normal)
        Exist = False
        If Len(S) > 0 Then Exist = True
    End Function


    ''' <summary>
    ''' Opens the GetSelM form with the NEle items in the 1-based Ele array. Afterwards ISef is
    ''' rebuilt as 0/1 flags over every item, ISe(1..NSel) gets the chosen item numbers, and IRtn
    ''' gets the form's ICancel value. The form is closed and disposed before returning.
    ''' </summary>
    Public Shared Sub GetSelm(ByRef Ele() As String, _
    ByRef ISef() As Integer, ByRef NEle As Integer, _
    ByVal Titl As String, ByRef NSel As Integer, _
    ByRef ISe() As Integer, ByRef IRtn As Integer)
        Dim ILoop As Long
        Dim SelWin As New GetSelM
        IRtn = 0
        ' An empty list only shows the title as a message; the form is still opened.
        If NEle <= 0 Then MsgBox(Titl)
        SelWin.Setup(Titl, NEle, Ele, NSel, ISef, ISe)
        SelWin.ShowDialog()
        For ILoop = 1 To NEle
            ISef(ILoop) = 0
        Next
        For ILoop = 1 To SelWin.NSel
            ISe(ILoop) = SelWin.ISe(ILoop)
            ISef(ISe(ILoop)) = 1
        Next
        NSel = SelWin.NSel
        IRtn = SelWin.ICancel
        SelWin.Close()
        SelWin.Dispose()
    End Sub


    ''' <summary>
    ''' Removes single quotes instead of escaping them, so the stored text differs from the input.
    ''' </summary>
    Public Shared Function RQ(ByVal S As String) As String
        'REMOVES SINGLE QUOTES FROM INBOUND DATA
        If S.Contains("'") Then RQ = S.Replace("'", "") Else RQ = S
        RQ = RQ
    End Function


    ''' <summary>
    ''' A string starting with "[" loses its first and last characters: "[Name]" becomes "Name".
    ''' </summary>
    Public Shared Function RemoveBraket(ByVal S As String) As String
        'This function is used where the procese upload needs to be in square braket format
        If S.StartsWith("[") Then RemoveBraket = S.Substring(1, S.Length - 2) Else RemoveBraket = S
        RemoveBraket = RemoveBraket
    End Function


    ''' <summary>
    ''' Wraps the text in brackets unless it already starts with "[", so calling it twice does not
    ''' double them.
    ''' </summary>
    Public Shared Function AddBraket(ByVal S As String) As String
        'This function is used where the procese upload needs to be in square braket format
        Dim S2 As String
        S2 = S
        If Not S.StartsWith("[") Then S2 = "[" & S & "]"
        AddBraket = S2
        AddBraket = AddBraket
    End Function


    ''' <summary>
    ''' Runs a query through the connection and returns the result as DataTbl. It returns True on
    ''' success. If the text does not start with "select" in any case, or the fill throws, it shows
    ''' a message, returns False and leaves DataTbl as it was.
    ''' </summary>
    Public Shared Function OpenTable(ByVal Sql As String, ByRef DataTbl As DataTable, ByVal cnn As OleDb.OleDbConnection) As Boolean
        Dim myDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(Sql, cnn)
        Dim myDataSet As DataSet
        Dim dtLocalTbl As DataTable
        OpenTable = False
        If LCase(Sql.Substring(0, 6)) <> "select" Then
            MessageBox.Show("Sql statement must start with 'select'. ", "Only Select Statements", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If
        myDataSet = New DataSet("LocDSet1")
        Try
            myDataAdapter.Fill(myDataSet, "LocTabls")
            dtLocalTbl = myDataSet.Tables("LocTabls")
            DataTbl = dtLocalTbl
            OpenTable = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        myDataAdapter.Dispose()
    End Function


    ''' <summary>
    ''' Text that cannot be parsed as a number in the current culture gives 0.
    ''' </summary>
    Public Shared Function ValDbl(ByVal s As String) As Double
        Try
            ValDbl = Convert.ToDouble(s)
        Catch
            ValDbl = 0
        End Try
    End Function


    ''' <summary>
    ''' IsNumeric also accepts values Convert.ToInt32 rejects, such as "3.7". That throws, and the
    ''' Catch returns 0.
    ''' </summary>
    Public Shared Function ValInt(ByVal s As String) As Integer
        Try
            If IsNumeric(s) Then
                ValInt = Convert.ToInt32(s)
            Else
                ValInt = 0
            End If
        Catch
            ValInt = 0
        End Try
    End Function


    ''' <summary>
    ''' Only "True" or "False", in any case and with surrounding spaces, parse; anything else gives
    ''' False.
    ''' </summary>
    Public Shared Function ValBool(ByVal s As String) As Boolean
        Try
            ValBool = Convert.ToBoolean(s)
        Catch
            ValBool = False
        End Try
    End Function

    ''' <summary>
    ''' A value that fails to parse becomes 0 first, and any result outside ILow..IHi falls back to
    ''' ILow. For example, "abc" with a range of 5..9 gives 5.
    ''' </summary>
    Public Shared Function ValIntRange(ByVal s As String, _
        ByVal ILow As Integer, ByVal IHi As Integer) As Integer
        Dim Wrk As Integer
        Wrk = ValInt(s)
        If Wrk < ILow Or Wrk > IHi Then Wrk = ILow
        ValIntRange = Wrk
    End Function

    ''' <summary>
    ''' Number of visible modal forms counted on the previous idle pass. A lower count now means a
    ''' dialog has closed since then.
    ''' </summary>
    Private Shared NModalShown As Integer

    ''' <summary>
    ''' For Application.Idle: Mono leaves the windows below a modal form disabled when the form
    ''' ends by hiding or disposing itself. Once a modal form has gone, the topmost modal form left
    ''' is enabled again, or every window when none is left.
    ''' </summary>
    Public Shared Sub EnableWindowsAfterDialog(ByVal sender As Object, ByVal e As EventArgs)
        Dim Top As Form = Nothing, NModal As Integer = 0
        For Each F As Form In Application.OpenForms
            ' Top ends up as the last visible modal form in OpenForms order.
            If F.Visible AndAlso F.Modal Then NModal += 1 : Top = F
        Next
        Dim bGone As Boolean = NModal < NModalShown
        ' The count is stored on every pass, so a newly opened dialog raises the baseline and is
        ' not taken for a closed one.
        NModalShown = NModal
        If Not bGone Then Exit Sub
        ' Enabled still reads True while Mono keeps the window disabled, so it is set anew.
        For Each F As Form In Application.OpenForms
            If F.Visible AndAlso (Top Is Nothing OrElse F Is Top) Then F.Enabled = False : F.Enabled = True
        Next
    End Sub

End Class
