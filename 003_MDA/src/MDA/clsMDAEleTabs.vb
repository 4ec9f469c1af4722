' Keeps an ordered, string-keyed collection of clsMDAEleTab objects and opens the forms that work
' on them. Present hands every tab to a new selection menu and marks one as current; EditCalcs
' opens a calculation dialog on a single tab. Both forms receive this collection as SelAts.
Namespace MDA
Public Class clsMDAEleTabs
    Public colEleTabs As New Collection
    Private fSelMenu As frmSelMenuS
    Private Et As clsMDAEleTab
    ''' <summary>
    ''' 1-based position of the tab Present makes current in the menu; with 2, the second tab
    ''' iterated is chosen.
    ''' </summary>
    Public ISelat2Display As Integer = 1
    Public bFlagChangeHistoryMessage As Boolean = False
    Public bFlagCalcsEntered As Boolean = False
    Public IAreaDim, IBrnDim, IMeasDim, ITimeDim As Integer

    Public Function Add(ByRef Et As clsMDAEleTab, ByRef Key As String) As clsMDAEleTab
        ' Collection.Add throws if Key is already present.
        colEleTabs.Add(Et, Key)
        Add = Et
    End Function

    Public Sub Remove(ByVal Key As String)
        colEleTabs.Remove(Key)
    End Sub

    Default Public ReadOnly Property Itm(ByVal Key As String) As clsMDAEleTab
        Get
            Itm = colEleTabs.Item(Key)
        End Get
    End Property

    ''' <summary>
    ''' An Integer argument is a 1-based position, as Collection.Item treats it, not a key.
    ''' </summary>
    Default Public ReadOnly Property Itm(ByVal Key As Integer) As clsMDAEleTab
        Get
            Itm = colEleTabs.Item(Key)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = colEleTabs.Count()
        End Get
    End Property


    Public Sub Present(ByRef Mode As Integer, ByRef IDim As Integer)
        Dim i As Integer
        Try
            fSelMenu = New frmSelMenuS
            fSelMenu.SelAts = Me
            i = 0

            ' The loop variable is the class field Et, so it refers to the last tab after the
            ' loop; tabs with ISorted = 0 are re-sorted before being added to the menu.
            For Each Et In Me.colEleTabs
                i = i + 1
                If Et.ISorted = 0 Then Et.ReSort()
                Et.SetMenu(fSelMenu)
                If i = ISelat2Display Then fSelMenu.Selat = Et
            Next

            ' Mode 0 shows the menu modelessly and keeps it alive; any other value blocks until it
            ' closes and then disposes it.
            If Mode = 0 Then
                fSelMenu.Show()
            Else
                fSelMenu.ShowDialog()
                fSelMenu.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub EditCalcs(ByVal IDim As Integer)
        Dim fCalc As New frmCalc
        fCalc.SelAts = Me
        ' IDim goes through the Integer indexer, so it is a 1-based position.
        fCalc.Selat = Itm(IDim)
        Call fCalc.ShowDialog()
    End Sub

    Private Sub Help()

    End Sub
End Class

End Namespace
