Option Strict Off
Option Explicit On
Imports EvroVan

Partial Public Class clsMDABuilder

    ''' <summary>
    ''' Fills IAvailAttrFld(1..NAvailAttrFld) with the fields that hold exactly one value for each
    ''' element of dimension I across all records (the dimension's own field excluded).
    ''' </summary>
    Public Sub FindPossibleAttributeFields(ByVal I As Integer)
        Dim IFld As Integer
        Dim IDimF As Integer = IDimFld(I)
        Dim DVa As New DataView(DataTbl, Nothing, GSubs.AddBraket(AtFldTit(IDimF)), DataViewRowState.CurrentRows)
        Dim strEle As String = Nothing
        Dim strFirst(NDTFlds) As String

        ReDim bPossibleAttr(NDTFlds)
        For IFld = 1 To NDTFlds
            bPossibleAttr(IFld) = (IFld <> IDimF)
        Next

        For Each rw As DataRowView In DVa
            Dim strTit As String = StrV2(rw, AtFldTit(IDimF), AtFldTyp(IDimF))
            Dim bNewEle As Boolean = (strEle Is Nothing OrElse strTit <> strEle)
            strEle = strTit
            For IFld = 1 To NDTFlds
                If bPossibleAttr(IFld) Then
                    If bNewEle Then
                        strFirst(IFld) = StrV2(rw, AtFldTit(IFld), AtFldTyp(IFld))
                    ElseIf StrV2(rw, AtFldTit(IFld), AtFldTyp(IFld)) <> strFirst(IFld) Then
                        bPossibleAttr(IFld) = False
                    End If
                End If
            Next
        Next

        ReDim IAvailAttrFld(NDTFlds)
        NAvailAttrFld = 0
        For IFld = 1 To NDTFlds
            If bPossibleAttr(IFld) Then
                NAvailAttrFld += 1
                IAvailAttrFld(NAvailAttrFld) = IFld
            End If
        Next
    End Sub

    ''' <summary>
    ''' AtVal(J, K) gets element J's value of attribute AttrSel(K, I), J being the element's ID as
    ''' written to the dimension table (its position in EleTit before SortCWB). Where an element has
    ''' several values (option 3) its first record in the dimension's sort order gives the value.
    ''' </summary>
    Public Sub SetAttributeValues(ByVal I As Integer, ByRef AtVal(,) As String)
        Dim IEle As Integer
        Dim K As Integer
        Dim IDimF As Integer = IDimFld(I)
        Dim EleID As New Dictionary(Of String, Integer)
        Dim bDone(NElmt(I)) As Boolean

        For IEle = 1 To NElmt(I)
            If Not EleID.ContainsKey(EleTit(IEle, I)) Then EleID.Add(EleTit(IEle, I), IEle)
        Next

        Dim DVa As New DataView(DataTbl, Nothing, GSubs.AddBraket(AtFldTit(IDimF)), DataViewRowState.CurrentRows)
        For Each rw As DataRowView In DVa
            If EleID.TryGetValue(StrV2(rw, AtFldTit(IDimF), AtFldTyp(IDimF)), IEle) Then
                If Not bDone(IEle) Then
                    For K = 1 To NAttrSel(I)
                        AtVal(IEle, K) = StrV2(rw, AtFldTit(AttrSel(K, I)), AtFldTyp(AttrSel(K, I)))
                    Next
                    bDone(IEle) = True
                End If
            End If
        Next
    End Sub
End Class
