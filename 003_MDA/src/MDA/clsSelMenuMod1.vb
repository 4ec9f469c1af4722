''' <summary>
''' MDA's copy of ET's SelMenuSubs (ET cannot be referenced from MDA). A module in the global
''' namespace, so MDA and JALRIVIA files call its routines qualified or unqualified.
''' </summary>
Public Module clsSelMenuMod1

    Public Sub Form_Center(ByRef F As System.Windows.Forms.Form)
        ' Center this form.
        F.Left = CInt((Screen.PrimaryScreen.Bounds.Width - F.Width) / 2)
        F.Top = CInt((Screen.PrimaryScreen.Bounds.Height - F.Height) / 2)
    End Sub

    ''' <summary>
    ''' NRowsSizeInOut is an upper bound, not a count; e.g. 10 plus NRowExp 5 gives bound 15, so 16
    ''' rows.
    ''' </summary>
    Public Sub RedimPreserve(ByRef NRowsSizeInOut As Integer, ByVal NRowExp As Integer, ByVal NCols As Integer, ByRef CVals(,) As String, ByRef ITotFlg() As Boolean)
        Dim I As Integer, J As Integer
        Dim NRows As Integer
        NRows = NRowsSizeInOut + NRowExp
        ' ReDim Preserve can only grow the last dimension, so rows go through a temporary array.
        Dim CValsTmp(NRows, NCols) As String
        For I = 0 To NRowsSizeInOut
            For J = 0 To NCols
                CValsTmp(I, J) = CVals(I, J)
            Next
        Next
        NRowsSizeInOut = NRows
        ReDim CVals(NRowsSizeInOut, NCols)
        For I = 0 To NRowsSizeInOut
            For J = 0 To NCols
                CVals(I, J) = CValsTmp(I, J)
            Next
        Next
        ' New flags start False and new cells Nothing.
        ReDim Preserve ITotFlg(NRowsSizeInOut)
        Erase CValsTmp
    End Sub

    ' Returns: 0 = string, 2 = date, 3 = integer, 1 = anything else
    Public Function ISetFldTyp(ByRef strFldType As String) As Integer
        ' LCase makes matching case-insensitive.
        Select Case LCase(strFldType)

            Case "string"
                ISetFldTyp = 0
            Case "date", "datetime"
                ISetFldTyp = 2
            Case "int32", "integer", "int16"
                ISetFldTyp = 3

            Case Else
                ISetFldTyp = 1
        End Select
    End Function

End Module
