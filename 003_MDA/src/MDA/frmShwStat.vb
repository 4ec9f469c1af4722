' Clicking Cancel sets the public INTERUPT flag to True.
Namespace MDA
Public Class frmShwStat
    ''' <summary>
    ''' Starts False; nothing here resets it after a click.
    ''' </summary>
    Public INTERUPT As Boolean
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        INTERUPT = True
    End Sub
End Class
End Namespace
