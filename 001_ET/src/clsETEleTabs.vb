' Keeps clsETEleTab items in a VB Collection keyed by string, with lookup by key or position,
' replacement in place, enumeration and clearing. Present creates a SelMenuS form and gives it
' this set. It calls ReSort on each item whose ISorted is 0, lets every item call SetMenu on the
' form, and sets the form's Selat before showing it. Every member relies on New having created the
' collection.
Option Strict Off
Option Explicit On
Public Class clsETEleTabs
    Implements System.Collections.IEnumerable
    '##ModelId=3A9AA90E014E
    Private ets As Collection
    Private SelMenuF As SelMenuS
    '##ModelId=3A9AA144036A
    Private et As clsETEleTab
    ''' <summary>
    ''' The 1-based position, in enumeration order, of the item that Present sets as Selat; it
    ''' defaults to the first item.
    ''' </summary>
    Public ISelat2Display As Integer = 1
    '##ModelId=3A9D6C3C02F9
    Public Function Add(ByRef et As clsETEleTab, ByRef Key As String) As clsETEleTab

        ets.Add(et, Key)
        Add = et

    End Function
    '##ModelId=3A9D76350327
    Public Sub Remove(ByVal Key As String)

        ets.Remove(Key)

    End Sub
    '##ModelId=3A9D7667017A
    Public Sub Replace(ByRef etout As clsETEleTab, ByRef KeyOut As String, ByRef et As clsETEleTab, ByRef Key As String)
        Dim i As Integer
        For Each etItem As clsETEleTab In ets
            i = i + 1
            If etItem.Equals(etout) = True Then
                ets.Remove(KeyOut)
                ' The replacement goes back at the old item's position. With three items,
                ' replacing the second gives i = 2 and Count = 2 after removal, so it is inserted
                ' before position 2. Replacing the third gives 3 > 2, so it is appended.
                If i > ets.Count Then
                    ets.Add(et, Key)
                Else
                    ets.Add(et, Key, i)
                End If
            End If
        Next

    End Sub
    '##ModelId=3A9D76DA03E1
    Default ReadOnly Property Item(ByVal Key As String) As clsETEleTab
        Get
            Item = ets.Item(Key)
        End Get
    End Property
    '##ModelId=3A9D76EC02AF
    Default ReadOnly Property Item(ByVal Key As Integer) As clsETEleTab
        Get
            ' Collection positions start at 1.
            Item = ets.Item(Key)
        End Get
    End Property
    '##ModelId=3A9D7700004D
    ReadOnly Property Count() As Integer
        Get
            Count = ets.Count
        End Get
    End Property
    '##ModelId=3A9D9EB100D8
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = ets.GetEnumerator
    End Function
    '##ModelId=3AA18ACB02A9
    Public Sub Present(ByRef Mode As Integer, ByRef IDim As Integer)
        SelMenuF = New SelMenuS
        SelMenuF.SelAts = Me
        Dim i As Integer
        For Each et In Me
            i = i + 1
            If et.ISorted = 0 Then
                et.ReSort()
            End If
            Call et.SetMenu(SelMenuF)
            If i = ISelat2Display Then
                SelMenuF.Selat = et
            End If
        Next
        ' Mode 0 shows the form modelessly and leaves it open. Any other value blocks until it
        ' closes, then disposes it.
        If Mode = 0 Then
            SelMenuF.Show()
        Else
            SelMenuF.ShowDialog()
            SelMenuF.Dispose()
        End If
    End Sub
    '##ModelId=3A9D1FF8015D
    Public Sub New()
        ets = New Collection
    End Sub
    '##ModelId=3A9D212C02AF
    Public Sub Clear()

        ets.Clear()

    End Sub
    '##ModelId=3A9D2DDC0032
    Private Sub Help()

    End Sub
End Class
