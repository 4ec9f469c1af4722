''' <summary>
''' Asks for the date up to which assignments count as due for payment ("Show Refs with
''' Assignments Not Paid"). The caller reads clsGlobals.dtFeesDueDate after the dialog closes;
''' Cancel leaves it as it was.
''' </summary>
Public Class formRefFeesDueDate

    Private Sub formRefFeesDueDate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 1/1/1900 (or an unset date) means no due date has been chosen yet, so today is offered.
        If dtFeesDueDate <= #1/1/1900# Then
            dtpFeesDueDate.Value = Today
        Else
            dtpFeesDueDate.Value = dtFeesDueDate
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        dtFeesDueDate = dtpFeesDueDate.Value.Date
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Cancel out
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
