Public Class DescCode
    Private myCode As String
    Private myDesc As String

    ''' <summary>
    ''' Takes the description before the code, the reverse of the order ToString shows them in; both
    ''' are stored as given.
    ''' </summary>
    Public Sub New(ByVal strDesc As String, ByVal strCode As String)
        myCode = strCode
        myDesc = strDesc
    End Sub

    Public ReadOnly Property Code() As String
        Get
            Code = myCode
        End Get
    End Property

    Public ReadOnly Property Desc() As String
        Get
            Desc = myDesc
        End Get
    End Property

    Public Overrides Function ToString() As String
        ' Code comes first, so New("Alpha", "A1") displays as "A1 - Alpha".
        Return myCode & " - " & myDesc
    End Function
End Class
