''' <summary>
''' Dialog that shows the shared export preferences as three check boxes and builds its title and
''' description from FileType, which Load reads, so the caller sets it before showing the form. OK
''' copies the boxes back into Pref, saves them with Pref.Write and closes with DialogResult.OK.
''' Cancel closes with DialogResult.Cancel and leaves Pref as it was. Help opens the help file's
''' keyword index at "Mailing".
''' </summary>
Public Class formTeamSchedMailOptions
    Public FileType As String

    Private Sub formTeamMailOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Mail " & FileType & " Team Schedules Options"
        Label1.Text = "This option will Email the " & FileType & " Team Schedule Files that were written to disk to the Coaches for the Teams that you select."
        ' These are the same Pref fields the print options dialog edits, so a choice saved here is
        ' also what that dialog shows.
        chkDefaultDirectory.Checked = Pref.bExportUseDefaultDir
        chkSelectTeams.Checked = Pref.bExportSelectItems
        chkNotifyConfirmSent.Checked = Pref.bExportInform
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Update Pref
        Pref.bExportUseDefaultDir = chkDefaultDirectory.Checked
        Pref.bExportSelectItems = chkSelectTeams.Checked
        Pref.bExportInform = chkNotifyConfirmSent.Checked
        ' Write comes after all three fields are assigned, so the saved settings match the boxes
        ' as the user left them.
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
        ' HelpNamespace is set from HelpFile on each click, and ShowHelp then reads that value
        ' back.
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Mailing")
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

End Class
