''' <summary>
''' Options dialog shown before the ref schedule files written to disk are sent to the default
''' printer. FileType, set before showing, fills the title and the description and decides whether
''' the landscape choice appears. Load copies four Pref fields into the checkboxes; OK writes all
''' four back and saves the preferences file, while Cancel leaves Pref as it was.
''' </summary>
Public Class formRefSchedPrintOptions
    Public FileType As String

    Private Sub formRefPrintOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Print " & FileType & " Ref Schedules Options"
        Label1.Text = "This option will Print the " & FileType & " Ref Schedule Files that were written to disk to the default Printer."
        chkDefaultDirectory.Checked = Pref.bExportUseDefaultDir
        chkSelectRefs.Checked = Pref.bExportSelectItems
        chkNotifyConfirmSent.Checked = Pref.bExportInform
        chkLandscape.Checked = Pref.bPrintLandscape

        ' A hidden landscape box still holds the value loaded from Pref, so OK writes that value
        ' back unchanged for Calendar files.
        If FileType = "Calendar" Then
            chkLandscape.Visible = False
        Else
            chkLandscape.Visible = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Update Pref
        Pref.bExportUseDefaultDir = chkDefaultDirectory.Checked
        Pref.bExportSelectItems = chkSelectRefs.Checked
        Pref.bExportInform = chkNotifyConfirmSent.Checked
        Pref.bPrintLandscape = chkLandscape.Checked
        Pref.Write()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Cancel out
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Printing")
    End Sub

End Class
