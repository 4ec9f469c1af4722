Option Strict Off
Imports OleDb

Namespace MDA
''' <summary>
''' One calculated element of a dimension: a row of MDA_Calculations (Calc_Type, Val1..Val4) plus the
''' element lists that Aggregation, Subtraction and SumAtributeCombos keep in MDA_Calculations_Agg
''' under the GUID keys held in Value1 and Value2. List/List2 hold element IDs (Aggregation,
''' Subtraction) or attribute names/values (SumAtributeCombos); List3 caches the elements found for
''' an attribute combination.
''' </summary>
Public Class clsCalculation
    Public Title As String = ""
    Public IType As CalcType
    Public Value1 As String = ""
    Public Value2 As String = ""
    Public Value3 As String = ""
    Public Value4 As String = ""
    Public List As New ArrayList
    Public List2 As New ArrayList
    Public List3 As New ArrayList
    Public bAdded As Boolean = False
    Public bEdited As Boolean = False

    ''' <summary>
    ''' Loads the element IDs stored under Key into List.
    ''' </summary>
    Public Sub GetAggElements(ByVal EleTab As clsMDAEleTab, ByVal Key As String, ByRef List As ArrayList)
        Dim Vals As New ArrayList
        ReadList(EleTab.cnn, Key, Vals)
        If List Is Nothing Then List = New ArrayList
        List.Clear()
        For Each V As Object In Vals
            List.Add(CInt(V))
        Next
    End Sub

    ''' <summary>
    ''' Stores the element IDs of List under Key, replacing what was stored there.
    ''' </summary>
    Public Sub PutAggElements(ByVal EleTab As clsMDAEleTab, ByVal Key As String, ByVal List As ArrayList)
        WriteList(EleTab.cnn, Key, List)
    End Sub

    ''' <summary>
    ''' Loads the attribute names or values stored under Key into List.
    ''' </summary>
    Public Sub GetAtrComboValues(ByVal cnn As OleDbConnection, ByVal Key As String, ByRef List As ArrayList)
        If List Is Nothing Then List = New ArrayList
        List.Clear()
        ReadList(cnn, Key, List)
    End Sub

    Public Sub PutAtrComboValues(ByVal cnn As OleDbConnection, ByVal Key As String, ByVal List As ArrayList)
        WriteList(cnn, Key, List)
    End Sub

    ''' <summary>
    ''' Deletes the lists stored under Value1 and Value2.
    ''' </summary>
    Public Sub ClearOut(ByVal cnn As OleDbConnection)
        Dim cmd As New OleDbCommand("Delete From MDA_Calculations_Agg Where ID = ? Or ID = ?", cnn)
        cmd.Parameters.AddWithValue("ID1", Value1.Trim)
        cmd.Parameters.AddWithValue("ID2", Value2.Trim)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error deleting MDA_Calculations_Agg Recs.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Copies this calculation into Dest, which is allocated when it is Nothing. The lists are
    ''' copied, not shared.
    ''' </summary>
    Public Sub CopyTo(ByRef Dest As clsCalculation)
        If Dest Is Nothing Then Dest = New clsCalculation
        Dest.Title = Title
        Dest.IType = IType
        Dest.Value1 = Value1
        Dest.Value2 = Value2
        Dest.Value3 = Value3
        Dest.Value4 = Value4
        Dest.List = New ArrayList(List)
        Dest.List2 = New ArrayList(List2)
        If List3 Is Nothing Then Dest.List3 = Nothing Else Dest.List3 = New ArrayList(List3)
        Dest.bAdded = bAdded
        Dest.bEdited = bEdited
    End Sub

    Private Sub ReadList(ByVal cnn As OleDbConnection, ByVal Key As String, ByVal List As ArrayList)
        Dim cmd As New OleDbCommand("Select Val1 From MDA_Calculations_Agg Where ID = ?", cnn)
        Dim Dr As OleDbDataReader = Nothing
        cmd.Parameters.AddWithValue("ID", Key.Trim)
        Try
            Dr = cmd.ExecuteReader()
            Do While Dr.Read
                List.Add(Dr(0).ToString)
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error reading MDA_Calculations_Agg Recs.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
        If Not Dr Is Nothing Then Dr.Close()
        cmd.Dispose()
    End Sub

    Private Sub WriteList(ByVal cnn As OleDbConnection, ByVal Key As String, ByVal List As ArrayList)
        Dim cmd As New OleDbCommand("Delete From MDA_Calculations_Agg Where ID = ?", cnn)
        cmd.Parameters.AddWithValue("ID", Key.Trim)
        Try
            cmd.ExecuteNonQuery()
            For Each V As Object In List
                cmd = New OleDbCommand("Insert into MDA_Calculations_Agg (ID, Val1) Values (?, ?)", cnn)
                cmd.Parameters.AddWithValue("ID", Key.Trim)
                cmd.Parameters.AddWithValue("Val1", V.ToString)
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error adding MDA_Calculations_Agg rec.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
        cmd.Dispose()
    End Sub
End Class
End Namespace
