' Lets the user narrow a set of elements by choosing one attribute field and one or more of its
' values. Setup copies the caller's subset into ISrchSel before the form loads. Load lists the
' fields that carry values in that subset. Choosing a field fills the value list, and choosing
' values counts the matches. OK compacts ISrchSel to the matching positions, sets NSrch and clears
' ICancel, after which Retrn hands the result back; closing any other way leaves ICancel at 1. All
' arrays are used from index 1.
Option Strict Off
Option Explicit On 

Imports EvroVan.GSubs

Friend Class frmAttrbutF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Work arrays: strAtrTit2/IAtrINX map list positions to field titles and field numbers,
    ''' strXVals/strXDesc hold the candidate values and their display text, IDescf flags defined
    ''' values seen in the subset, and IDesc holds the chosen value positions.
    ''' </summary>
    Private strAtrTit2() As String, IAtrINX() As Integer, strXDesc() As String, strXVals() As String, IDescf() As Integer, IDesc() As Integer
    ''' <summary>
    ''' Holds a field number; on load it is matched against the listed fields to preselect one.
    ''' </summary>
    Public IAtFld As Integer
    Private ICancel As Integer, NSrch As Integer, ISrchSel() As Integer
    Private AtName As String
    Public Selat As clsETEleTab

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Must run before the form loads, because Load and both list handlers read NSrch and ISrchSel;
    ''' ICancel starts at 1 so that any close without OK reports a cancel.
    ''' </summary>
    Sub Setup(ByRef SelAtI As clsETEleTab)

        ICancel = 1
        Selat = SelAtI
        NSrch = Selat.NAvl
        ReDim ISrchSel(NSrch)
        Dim I As Integer
        For I = 1 To NSrch
            ISrchSel(I) = Selat(I)
        Next
        lblSubset.Text = "Current Subset Size: " + FormatNumber(NSrch, 0) + " " + SingPlrl(Selat.Desc, NSrch)

    End Sub

    ''' <summary>
    ''' IRtn receives 1 on cancel and 0 after OK, and SelAtO is rewritten only in the second case.
    ''' </summary>
    Sub Retrn(ByRef NFndO As Integer, ByRef SelAtO As clsETEleTab, ByRef IRtn As Integer)

        IRtn = ICancel

        If (ICancel) Then Exit Sub

        NFndO = NSrch
        Dim I As Integer
        For I = 1 To NFndO
            ' ISrchSel holds kept positions in rising order, each at least I, so this forward
            ' in-place copy never overwrites a slot still to be read; kept positions 2 and 5 move
            ' entries 2 and 5 into slots 1 and 2.
            SelAtO(I) = SelAtO(ISrchSel(I))
        Next

    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click

        ICancel = 1
        Me.Close()

    End Sub

    Private Sub btnHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnHelp.Click

        HP.HelpNamespace = Selat.Helpfile
        System.Windows.Forms.Help.ShowHelp(Me, HP.HelpNamespace, Windows.Forms.HelpNavigator.KeywordIndex, "External Element Table Search")

    End Sub

    Private Sub FindValues(ByVal Index As Integer)

        Dim Ifound As Integer = 0
        Dim I As Integer, K As Integer
        ' ListBox indices start at 0, while IDesc stores 1-based positions that line up with
        ' strXVals.
        For I = 1 To Me.lbValues.Items.Count
            If Me.lbValues.GetSelected(I - 1) Then
                Ifound += 1
                Me.IDesc(Ifound) = I
            End If
        Next

        If Ifound = 0 Then
            MsgBox("Select a value or values to search for.", MsgBoxStyle.Information, "Select a value")
            Exit Sub
        End If

        Dim XAtVal As String, AFnd As String, J As Integer, NFndO As Integer = 0

        For J = 1 To NSrch
            ' Entries past NElmt are never matched, so they are dropped when OK is pressed.
            If ISrchSel(J) > Selat.NElmt Then Continue For
            XAtVal = Selat.GetAtVal(ISrchSel(J), IAtFld)
            For K = 1 To Ifound
                If XAtVal = strXVals(IDesc(K)) Then
                    NFndO += 1
                    ' Stores J, a position within the subset rather than an element index; writing
                    ' in place is sound because NFndO never exceeds J, so later reads of ISrchSel
                    ' are untouched.
                    If Index = 1 Then ISrchSel(NFndO) = J
                    Exit For
                End If
            Next
        Next

        ' With two values chosen and 7 matches, the label reads as 7 plural items found with
        ' "these" plural field titles; a single value is shown by name.
        If Index = 0 Then
            AtName = SingPlrl(Selat.AtFldTit(IAtFld), Ifound)
            If Ifound > 1 Then
                AFnd = "these " + AtName + "."
            Else
                AFnd = "this " + AtName + " value: " + strXVals(IDesc(1))
            End If
            If NSrch = Selat.NElmt Then
                Me.Label3.Text = Trimn(NFndO) + " " + SingPlrl(Selat.Desc, NFndO) + " found with " + AFnd
            Else
                Me.Label3.Text = Trimn(NFndO) + " " + SingPlrl(Selat.Desc, NFndO) + " found in current set with " + AFnd
            End If
        Else
            ' The match count becomes the new subset size, and ICancel = 0 lets Retrn apply it.
            strAtrTit2 = Nothing : IAtrINX = Nothing : strXDesc = Nothing : strXVals = Nothing : IDesc = Nothing : IDescf = Nothing
            NSrch = NFndO
            ICancel = 0
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Both buttons share this handler; Search (Index 0) only counts matches, while OK (Index 1)
    ''' applies them and closes.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSearch.Click, btnOK.Click

        Dim Index As Integer

        If eventSender Is Me.btnOK Then
            Index = 1
        ElseIf eventSender Is Me.btnSearch Then
            Index = 0
        End If

        FindValues(Index)

    End Sub

    Private Sub AttrbutF_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Form_Center(Me)
        Me.Text = Sing(Selat.Desc) & " Attribute Field and Value Selection"

        Me.btnHelp.Visible = Selat.IHelpOn <> 0

        ' Buttons are spaced by half a button width; with form width 400, button width 80 and Nbut
        ' 3, the row spans 320, so OK starts at 40, Cancel at 160 and Help at 280.
        Dim Butwid As Integer = Me.btnOK.Width \ 2

        Dim Nbut As Integer = 2 + Selat.IHelpOn

        Me.btnOK.Left = ((Me.Width - (Nbut * Me.btnOK.Width + (Nbut - 1) * Butwid)) \ 2)
        Me.btnCancel.Left = (Me.btnOK.Left + Me.btnOK.Width + Butwid)
        Me.btnHelp.Left = (Me.btnCancel.Left + Me.btnOK.Width + Butwid)

        ReDim strAtrTit2(Selat.NAtFlds)
        ReDim IAtrINX(Selat.NAtFlds)

        Dim I As Integer, IFld As Integer, XAtVal As String, NAtV As Integer

        Dim AUse() As Integer

        Dim Na As Integer = 0

        ' For a reduced subset, only fields where some element holds one of the field's defined
        ' values, or fields without a defined value list, are offered.
        If NSrch <> Selat.NElmt Then
            ReDim AUse(Selat.NAtFlds)
            For I = 1 To NSrch
                If ISrchSel(I) > Selat.NElmt Then Continue For
                For IFld = 1 To Selat.NAtFlds
                    ' Skips fields already marked, so each field is tested only until its first
                    ' hit.
                    If AUse(IFld) = 1 Then GoTo Nxt1
                    XAtVal = Selat.GetAtVal(ISrchSel(I), IFld)
                    NAtV = Selat.NAtVal(IFld)
                    For J As Integer = 1 To NAtV
                        If XAtVal = Selat.AtVal(J, IFld) Then
                            AUse(IFld) = 1
                            Exit For
                        End If
                    Next J
                    ' A field with no defined value list is always kept.
                    If Selat.NAtVal(IFld) = 0 Then AUse(IFld) = 1
Nxt1:
                Next IFld
            Next
            For I = 1 To Selat.NAtFlds
                If AUse(I) = 1 Then
                    Na += 1
                    strAtrTit2(Na) = Selat.AtFldTit(I)
                    IAtrINX(Na) = I
                End If
            Next I
            Array.Clear(AUse, 0, AUse.Length)
        Else
            For I = 1 To Selat.NAtFlds
                Na += 1
                strAtrTit2(Na) = Selat.AtFldTit(I)
                IAtrINX(Na) = I
            Next I
        End If

        Me.lbAtrb.Items.Clear()

        Label1.Text = Trimn(Na) + " Fields have values"

        For I = 1 To Na
            lbAtrb.Items.Add(strAtrTit2(I))
        Next I

        ' Turns the incoming field number into its list position, falling back to the first entry.
        Dim IPos As Integer = 1
        For I = 1 To Na
            If IAtFld = IAtrINX(I) Then IPos = I
        Next
        IAtFld = IPos
        If IAtFld < 1 Or IAtFld > Na Then IAtFld = 1
        ' Setting SelectedIndex raises lbAtrb_SelectedIndexChanged, which fills the value list and
        ' turns IAtFld back into a field number.
        lbAtrb.SelectedIndex = IAtFld - 1
        lbAtrb.SetSelected(lbAtrb.SelectedIndex, True)

    End Sub


    Private Sub lbAtrb_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lbAtrb.SelectedIndexChanged

        Dim i As Integer, K As Integer

        Cursor.Current = Cursors.WaitCursor

        Dim JA As Integer = IAtFld
        Dim XAtVal As String, IFnd As Integer

        If JA <> Me.lbAtrb.SelectedIndex + 1 Then
            Me.Label3.Text = "" : End If
        IAtFld = Me.lbAtrb.SelectedIndex + 1

        ' Converts the list position into the real field number through IAtrINX.
        IAtFld = IAtrINX(IAtFld)

        ReDim strXDesc(Selat.NAtVal(IAtFld))
        ReDim strXVals(Selat.NAtVal(IAtFld))
        ReDim IDescf(Selat.NAtVal(IAtFld))

        Dim NVal As Integer = 0, ICInsp As Integer = 0, XValZP As String = ""

        For I = 1 To NSrch ' NElmt
            If ISrchSel(I) > Selat.NElmt Then GoTo nxti
            XAtVal = Selat.GetAtVal(ISrchSel(I), IAtFld)
            ' A value is looked up only when it differs from the previous element's value, so runs
            ' of equal values are checked once.
            If XAtVal <> XValZP Or I = 1 Then
                If Selat.NAtVal(IAtFld) > 0 Then
                    For K = 1 To Selat.NAtVal(IAtFld)
                        If XAtVal = Selat.AtVal(K, IAtFld) Then
                            IDescf(K) = 1 : Exit For
                        End If
                    Next
                Else
                    ' For fields without a defined value list, each new value is inserted through
                    ' SrchCL and InsertC at ICInsp and also serves as its own description.
                    SrchCL(XAtVal, strXVals, NVal, IFnd, ICInsp, -1)
                    If IFnd = 0 Then
                        ReDim Preserve strXVals(NVal + 1)
                        ReDim Preserve strXDesc(NVal + 1)
                        InsertC(XAtVal, strXVals, NVal, ICInsp, NVal + 2)
                        InsertC(XAtVal, strXDesc, NVal - 1, ICInsp, NVal + 2)
                    End If
                End If
                XValZP = XAtVal
            End If
nxti:
        Next

        ' Defined values are emitted in their defined order, but only those flagged as present in
        ' the subset, each paired with its description.
        If Selat.NAtVal(IAtFld) > 0 Then
            For I = 1 To Selat.NAtVal(IAtFld)
                If IDescf(I) = 1 Then
                    NVal += 1
                    strXVals(NVal) = Selat.AtVal(I, IAtFld)
                    strXDesc(NVal) = Selat.AtDesc(I, IAtFld, 0)
                End If
            Next I
        End If
        ' IDesc gets one slot per listed value, enough for FindValues to record every selection.
        ReDim IDesc(NVal)
        ReDim IDescf(NVal)
        lbValues.BeginUpdate()
        Me.lbValues.Items.Clear()
        If NVal > 0 Then
            If NVal = 1 Then
                AtName = Sing(Selat.AtFldTit(IAtFld))
            Else
                AtName = Plrl(Selat.AtFldTit(IAtFld))
            End If
            If NSrch = Selat.NElmt Then
                Me.Label2.Text = Trimn(NVal) + " " + AtName + " available"
            Else
                Me.Label2.Text = Trimn(NVal) + " " + AtName + " in current " + Sing(Selat.Desc) + " set"
            End If
            For I = 1 To NVal
                Me.lbValues.Items.Add(strXDesc(I))
            Next I
            ' Selecting the first value raises lbValues_SelectedIndexChanged, so a match count is
            ' shown at once.
            Me.lbValues.SetSelected(0, True)
        Else
            MsgBox("No " + Plrl(Selat.Desc) + " were found with the selected values.", MsgBoxStyle.Information, "None Found")

        End If

        lbValues.EndUpdate()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Any change in the value selection clears the old result and recounts without changing the
    ''' subset.
    ''' </summary>
    Private Sub lbValues_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lbValues.SelectedIndexChanged
        Me.Label3.Text = ""
        FindValues(0)
    End Sub

End Class
