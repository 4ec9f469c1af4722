''' <summary>
''' Dialog that fills five checkboxes from the export flags in clsGlobals.Pref when it loads. OK
''' copies them back, saves them and returns OK. Cancel returns without changing any preference. The
''' caller sets FileType first; it labels the dialog and decides whether the field-selection option
''' shows.
''' </summary>
Public Class formTeamSchedExportOptions
    ''' <summary>
    ''' Must be assigned before the form is shown, because Load builds the caption and label text
    ''' from it.
    ''' </summary>
    Public FileType As String

    Private Sub formTeamScheduleExportOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = FileType & " Team Schedule Export Options"
        Label1.Text = "This option will Export the '" & FileType & " Team Schedule Files' that you select to the directory you specify."
        chkDefaultDirectory.Checked = clsGlobals.Pref.bExportUseDefaultDir
        chkSelectTeams.Checked = clsGlobals.Pref.bExportSelectItems
        chkAutoReplaceExistingFiles.Checked = clsGlobals.Pref.bExportAutoReplaceFiles
        chkNotifyNumberOfGames.Checked = clsGlobals.Pref.bExportInform
        chkSelectFieldsToExport.Checked = clsGlobals.Pref.bExportSelectFlds
        ' Hiding the box keeps its Checked value, so for "Calendar" the stored bExportSelectFlds
        ' is written back unchanged on OK.
        If FileType = "Calendar" Then
            chkSelectFieldsToExport.Visible = False
        Else
            chkSelectFieldsToExport.Visible = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        clsGlobals.Pref.bExportUseDefaultDir = chkDefaultDirectory.Checked
        clsGlobals.Pref.bExportSelectItems = chkSelectTeams.Checked
        clsGlobals.Pref.bExportAutoReplaceFiles = chkAutoReplaceExistingFiles.Checked
        clsGlobals.Pref.bExportInform = chkNotifyNumberOfGames.Checked
        clsGlobals.Pref.bExportSelectFlds = chkSelectFieldsToExport.Checked
        ' Write is called only after all five flags are assigned, so it sees the new values.
        clsGlobals.Pref.Write()
        clsGlobals.blnEEAsk = clsGlobals.Pref.bExportSelectFlds
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        ' Opens the help file's keyword index at "Exporting".
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Exporting")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
