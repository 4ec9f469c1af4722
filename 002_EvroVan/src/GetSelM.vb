Option Strict Off
Option Explicit On

''' <summary>
''' Multi-select list dialog opened by GSubs.GetSelm. Setup fills the list with Ele(1..NEle) and
''' checks those flagged in ISef or listed in ISe(1..NSel). After the dialog, NSel and ISe(1..NSel)
''' hold the checked element numbers (1-based) and ICancel is 0 for OK, 1 for Cancel; Cancel keeps
''' the selection that was passed in.
''' </summary>
Public Class GetSelM
    Public NSel As Integer
    Public ISe() As Integer
    Public ICancel As Integer = 1

    Public Sub Setup(ByVal Titl As String, ByVal NEle As Integer, ByVal Ele() As String, _
                     ByVal NSelI As Integer, ByVal ISef() As Integer, ByVal ISeI() As Integer)
        Dim I As Integer
        Me.Text = Titl
        ReDim ISe(NEle)
        clbEle.Items.Clear()
        For I = 1 To NEle
            clbEle.Items.Add(Ele(I))
        Next
        NSel = 0
        For I = 1 To NEle
            If ISef(I) <> 0 Then clbEle.SetItemChecked(I - 1, True)
        Next
        For I = 1 To NSelI
            If ISeI(I) >= 1 And ISeI(I) <= NEle Then clbEle.SetItemChecked(ISeI(I) - 1, True)
        Next
        ' The selection passed in is what Cancel hands back.
        For I = 1 To NEle
            If clbEle.GetItemChecked(I - 1) Then
                NSel += 1
                ISe(NSel) = I
            End If
        Next
        ICancel = 1
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim I As Integer
        NSel = 0
        For I = 1 To clbEle.Items.Count
            If clbEle.GetItemChecked(I - 1) Then
                NSel += 1
                ISe(NSel) = I
            End If
        Next
        ICancel = 0
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ICancel = 1
    End Sub
End Class
