''' <summary>
''' Options dialog shown before the ref schedule files already written to disk are mailed. Set
''' FileType before showing it, since Load builds the title and the description from it. The three
''' checkboxes mirror export preferences in Pref: Load reads them, OK stores them and saves the
''' preferences file, and Cancel closes with Pref untouched.
''' </summary>
Public Class formRefSchedMailOptions
    Public FileType As String

    Private Sub formRefMailOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Mail " & FileType & " Ref Schedules Options"
        Label1.Text = "This option will Email the " & FileType & " Ref Schedule Files that were written to disk to the Refs that you select."
        ' The same three Pref fields as the team and site mail dialogs.
        chkDefaultDirectory.Checked = Pref.bExportUseDefaultDir
        chkSelectRefs.Checked = Pref.bExportSelectItems
        chkNotifyConfirmSent.Checked = Pref.bExportInform
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Update Pref
        Pref.bExportUseDefaultDir = chkDefaultDirectory.Checked
        Pref.bExportSelectItems = chkSelectRefs.Checked
        Pref.bExportInform = chkNotifyConfirmSent.Checked
        ' Saving here makes these choices the defaults for the next export, print or mail dialog
        ' that reads these fields.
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
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Mailing")
    End Sub

End Class
