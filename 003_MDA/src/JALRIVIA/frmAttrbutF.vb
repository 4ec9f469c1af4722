' Lets the user narrow a subset of elements to those whose value in one chosen attribute field
' matches any of the values picked in a list. Setup must run before the form loads, because it
' copies the subset's element numbers from Selat into ISrchSel, and the load handler then lists
' only fields that have values in that subset. Choosing a field builds the value list, and
' choosing values previews the match count. OK overwrites ISrchSel with the matching subset
' positions and closes the form. Retrn then reports cancellation or compacts the caller's array to
' those positions.
Option Strict Off
Option Explicit On

Imports EvroVan

Namespace JALRIVIA
Friend Class frmAttrbutF
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Titles of the fields offered in lbAtrb, 1-based and parallel to IAtrINX.
	''' </summary>
	Dim strAtrTit2() As String
	''' <summary>
	''' Maps a 1-based lbAtrb row to its attribute field number in Selat.
	''' </summary>
	Dim IAtrINX() As Integer
	''' <summary>
	''' Text shown in lbValues for each value; for a field without a defined value list this is the
	''' raw value itself.
	''' </summary>
	Dim strXDesc() As String
	''' <summary>
	''' Values compared against each element's attribute value, parallel to strXDesc.
	''' </summary>
	Dim strXVals() As String
	''' <summary>
	''' One flag per defined value of the current field, set to 1 when some subset element carries
	''' that value.
	''' </summary>
	Dim IDescf() As Integer
	''' <summary>
	''' 1-based rows of lbValues currently selected, filled by FindValues; it is sized to the row
	''' count, so every row fits.
	''' </summary>
	Dim IDesc() As Integer
    ''' <summary>
    ''' Holds a field number to preselect when the form loads; the load handler turns it into a list
    ''' row, and choosing a field makes it a field number again.
    ''' </summary>
    Public IAtFld As Integer
    ''' <summary>
    ''' Stays 1 until OK runs a search with at least one value selected, so closing the form any
    ''' other way reports cancellation to Retrn.
    ''' </summary>
    Dim ICancel As Integer
	Dim NSrch As Integer
	''' <summary>
	''' Holds element numbers after Setup, but after OK it holds positions within that original
	''' subset, which is what Retrn expects.
	''' </summary>
	Dim ISrchSel() As Integer
    Dim AtName As String
    Public Selat As Object

    Public Sub Setup(ByRef SelAtI As Object)
        ' Resetting to cancelled here means a reused default instance does not report an earlier
        ' OK.
        ICancel = 1
        Selat = SelAtI
        NSrch = Selat.NAvl

        ReDim ISrchSel(NSrch)
        For I = 1 To NSrch
            ISrchSel(I) = Selat(I)
        Next
        lblSubset.Text = "Current Subset Size: " & FormatNumber(NSrch, 0) & " " & Selat.Desc

    End Sub
    ''' <summary>
    ''' IRtn becomes 0 only after a completed OK. Each ISrchSel(I) is then at least I, so copying in
    ''' ascending order reads every source slot before it can be overwritten. For example, matches
    ''' at positions 2 and 5 give SelAtO(1) = SelAtO(2) and then SelAtO(2) = SelAtO(5).
    ''' </summary>
    Public Sub Retrn(ByRef NFndO As Integer, ByRef SelAtO As Object, ByRef IRtn As Integer)
        IRtn = ICancel
        If ICancel <> 0 Then Exit Sub
        NFndO = NSrch
        For I = 1 To NFndO
            SelAtO(I) = SelAtO(ISrchSel(I))
        Next
    End Sub
    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click

        ICancel = 1
        Me.Close()

    End Sub
    Private Sub btnHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = Selat.Helpfile
        System.Windows.Forms.Help.ShowHelp(Me, HP.HelpNamespace, System.Windows.Forms.HelpNavigator.KeywordIndex, "Element Table Search")
    End Sub
    ''' <summary>
    ''' With Index 0 it only counts the matching subset elements and shows the count in Label3; with
    ''' Index 1 it also records each matching position, shrinks NSrch to the count and closes with
    ''' ICancel = 0.
    ''' </summary>
    Private Sub FindValues(ByVal Index As Integer)
        Dim J As Integer = 0
        For I = 1 To Me.lbValues.Items.Count
            If Me.lbValues.GetSelected(I - 1) Then
                J = J + 1
                IDesc(J) = I
            End If
        Next

        Dim IElx, Nex As Integer
        Dim strP1, atVal As String
        If J = 0 Then
            MsgBox("Select a value or values to search for.", MsgBoxStyle.Information, "Select a value")
            Exit Sub
        End If
        Nex = 0
        ' Element numbers above Selat.NElmt are skipped and never match, and the Exit For below
        ' counts each element at most once.
        For Mex = 1 To NSrch
            If ISrchSel(Mex) <= Selat.NElmt Then
                atVal = Selat.GetAtVal(ISrchSel(Mex), IAtFld)
                For IElx = 1 To J
                    If atVal = strXVals(IDesc(IElx)) Then
                        Nex = Nex + 1
                        If Index = 1 Then
                            ' Nex never exceeds Mex, so this in-place write only reaches slots the
                            ' scan has already read.
                            ISrchSel(Nex) = Mex
                        End If
                        Exit For
                    End If
                Next
            End If
        Next

        If Index = 0 Then
            ' The singular or plural form of the title is chosen by the number of selected values.
            AtName = EvroVan.GSubs.SingPlrl(Selat.AtFldTit(IAtFld), J)
            If J > 1 Then
                strP1 = "these " & AtName & "."
            Else
                strP1 = "this " & AtName & " value: " & strXVals(IDesc(1))
            End If
            If NSrch = Selat.NElmt Then
                Me.Label3.Text = GSubs.Trimn(Nex) & " " & GSubs.SingPlrl(Selat.Desc, Nex) & " found with " & strP1
            Else
                Me.Label3.Text = GSubs.Trimn(Nex) & " " & GSubs.SingPlrl(Selat.Desc, Nex) & " found in current set with " & strP1
            End If
            Exit Sub

        End If

        ' These arrays are rebuilt by the load handler and by the field list handler, so they are
        ' dropped before closing.
        strAtrTit2 = Nothing
        IAtrINX = Nothing
        strXDesc = Nothing
        strXVals = Nothing
        IDesc = Nothing
        IDescf = Nothing
        NSrch = Nex
        ICancel = 0
        Me.Close()
    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSearch.Click, btnOK.Click
        Dim Index As Integer

        ' OK commits the search (1), while Search only previews it (0).
        If eventSender Is btnOK Then
            Index = 1
        ElseIf eventSender Is btnSearch Then
            Index = 0
        End If

        FindValues(Index)
    End Sub

    Private Sub AttrbutF_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        clsSelMenuMod1.Form_Center(Me)
        Me.Text = GSubs.Sing(Selat.Desc) + " Attribute Field and Value Selection"
        btnHelp.Visible = Selat.IHelpOn

        Dim JmpX As Integer
        Dim IFirst As Integer
        ' The gap is half a button width. For example, three buttons 80 wide with 40-wide gaps
        ' span 320, so btnOK starts at (Width - 320) \ 2.
        JmpX = btnOK.Width \ 2
        IFirst = 2 + Selat.IHelpOn
        btnOK.Left = (Me.Width - (IFirst * btnOK.Width + (IFirst - 1) * JmpX)) \ 2
        btnCancel.Left = btnOK.Left + btnOK.Width + JmpX
        btnHelp.Left = btnCancel.Left + btnOK.Width + JmpX
        Dim NAtrx As Integer

        ReDim strAtrTit2(Selat.NAtFlds)
        ReDim IAtrINX(Selat.NAtFlds)
        NAtrx = 0
        Dim I, K As Integer
        Dim Str1 As String
        Dim J As Integer
        Dim IAtrFnd() As Integer
        ' For a partial subset, a field is offered only if some subset element has one of that
        ' field's defined values; a field with no defined values is offered once any subset
        ' element is in range. The full set offers every field.
        If NSrch <> Selat.NElmt Then
            ReDim IAtrFnd(Selat.NAtFlds)
            For I = 1 To NSrch
                If ISrchSel(I) <= Selat.NElmt Then
                    For J = 1 To Selat.NAtFlds
                        ' A field already marked is not checked again for later elements.
                        If IAtrFnd(J) <> 1 Then
                            Str1 = Selat.GetAtVal(ISrchSel(I), J)
                            For K = 1 To Selat.NAtVal(J)
                                If Str1 = Selat.AtVal(K, J) Then
                                    IAtrFnd(J) = 1
                                    Exit For
                                End If
                            Next K
                            If Selat.NAtVal(J) = 0 Then
                                IAtrFnd(J) = 1
                            End If
                        End If
                    Next J
                End If
            Next I
            For I = 1 To Selat.NAtFlds
                If IAtrFnd(I) = 1 Then
                    NAtrx = NAtrx + 1
                    strAtrTit2(NAtrx) = Selat.AtFldTit(I)
                    IAtrINX(NAtrx) = I
                End If
            Next
            System.Array.Clear(IAtrFnd, 0, IAtrFnd.Length)
        Else
            For I = 1 To Selat.NAtFlds
                NAtrx = NAtrx + 1
                strAtrTit2(NAtrx) = Selat.AtFldTit(I)
                IAtrINX(NAtrx) = I
            Next I
        End If

        lbAtrb.Items.Clear()
        Me.Label1.Text = GSubs.Trimn(NAtrx) & " Fields have values"
        For I = 1 To NAtrx
            lbAtrb.Items.Add((strAtrTit2(I)))
        Next I
        ' Turns the preselected field number into its row; if that field is not listed or the
        ' result is out of range, the first row is used.
        For I = 1 To NAtrx
            If IAtFld = IAtrINX(I) Then IAtFld = I
        Next I
        If IAtFld < 1 Or IAtFld > NAtrx Then IAtFld = 1
        ' Setting the row raises lbAtrb_SelectedIndexChanged, which fills lbValues.
        lbAtrb.SelectedIndex = IAtFld - 1
        lbAtrb.SetSelected(lbAtrb.SelectedIndex, True)
    End Sub

    ''' <summary>
    ''' Creates the default instance on first use and again after it has been disposed.
    ''' </summary>
    Public Shared Property DefInstance() As frmAttrbutF
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' This flag tells the constructor to register the instance now being built as the
                ' default.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmAttrbutF
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmAttrbutF)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmAttrbutF
    Private Shared m_InitializingDefInstance As Boolean
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Any exception raised by this check is ignored, and the default instance stays
                ' unset.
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
    Private Sub lbAtrb_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lbAtrb.SelectedIndexChanged

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The previous count text is cleared only when a different row is chosen.
        If IAtFld <> lbAtrb.SelectedIndex + 1 Then Label3.Text = ""
        IAtFld = lbAtrb.SelectedIndex + 1
        ' From here on IAtFld is a field number, not a list row.
        IAtFld = IAtrINX(IAtFld)
        ReDim strXDesc(Selat.NAtVal(IAtFld))
        ReDim strXVals(Selat.NAtVal(IAtFld))
        ReDim IDescf(Selat.NAtVal(IAtFld))
        Dim NX As Integer = 0
        Dim AtValLst As String = ""
        Dim J, ICh, ICnt As Integer
        Dim STR5 As String
        For J = 1 To NSrch
            If ISrchSel(J) <= Selat.NElmt Then
                STR5 = Selat.GetAtVal(ISrchSel(J), IAtFld)
                ' A value equal to the previous element's value is skipped, so only consecutive
                ' repeats are saved; the first element is always examined.
                If STR5 <> AtValLst Or J = 1 Then
                    ' A field with a defined value list only marks which values occur. Without
                    ' such a list, both arrays grow by one slot and InsertC is called for each
                    ' whenever SrchCL returns ICh = 0.
                    If Selat.NAtVal(IAtFld) > 0 Then
                        For K = 1 To Selat.NAtVal(IAtFld)
                            If STR5 = Selat.AtVal(K, IAtFld) Then
                                IDescf(K) = 1
                                Exit For
                            End If
                        Next K
                    Else
                        EvroVan.GSubs.SrchCL(STR5, strXVals, NX, ICh, ICnt, -1)
                        If ICh = 0 Then
                            ReDim Preserve strXVals(NX + 1)
                            ReDim Preserve strXDesc(NX + 1)

                            EvroVan.GSubs.InsertC(STR5, strXVals, NX, ICnt, NX + 2)
                            EvroVan.GSubs.InsertC(STR5, strXDesc, NX - 1, ICnt, NX + 2)

                        End If
                    End If
                    AtValLst = STR5
                End If
            End If
        Next J

        If Selat.NAtVal(IAtFld) > 0 Then
            ' Marked values are gathered in value-list order together with their descriptions,
            ' which leaves out any value no subset element uses.
            For J = 1 To Selat.NAtVal(IAtFld)
                If IDescf(J) = 1 Then
                    NX = NX + 1
                    strXVals(NX) = Selat.AtVal(J, IAtFld)
                    strXDesc(NX) = Selat.AtDesc(J, IAtFld, 0)
                End If
            Next J
        End If
        ' The row count now sets the size of IDesc for FindValues.
        ReDim IDesc(NX)
        ReDim IDescf(NX)
        lbValues.BeginUpdate()
        Me.lbValues.Items.Clear()

        If NX > 0 Then
            If NX = 1 Then
                AtName = GSubs.Sing(Selat.AtFldTit(IAtFld))
            Else
                AtName = GSubs.Plrl(Selat.AtFldTit(IAtFld))
            End If
            If NSrch = Selat.NElmt Then
                Label2.Text = GSubs.Trimn(NX) & " " & AtName & " available"
            Else
                Label2.Text = GSubs.Trimn(NX) & " " & AtName & " in current " & GSubs.Sing(Selat.Desc) & " set"
            End If
            For J = 1 To NX
                lbValues.Items.Add((strXDesc(J)))
            Next J
            ' Selecting the first row raises lbValues_SelectedIndexChanged, so a count preview
            ' appears at once.
            lbValues.SetSelected(0, True)
        Else
            ' This is reached when the subset holds no values for the chosen field.
            MsgBox("No " & GSubs.Plrl(Selat.Desc) & " were found with the selected values.", MsgBoxStyle.Information, "None Found")
        End If
        lbValues.EndUpdate()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Any change in the value selection recomputes the preview without altering the subset.
    ''' </summary>
    Private Sub lbValues_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lbValues.SelectedIndexChanged
        Me.Label3.Text = ""
        FindValues(0)
    End Sub
#End Region
End Class
End Namespace
