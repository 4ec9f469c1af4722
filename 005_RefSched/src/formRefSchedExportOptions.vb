''' <summary>
''' Dialog that copies five export preference flags from the shared clsGlobals.Pref object into
''' checkboxes on load, and on OK writes them back, persists them and mirrors the field-selection
''' flag into clsGlobals.blnEEAsk. FileType must be set before the form loads, since it shapes the
''' caption, the label and the field-selection box.
''' </summary>
Public Class formRefSchedExportOptions
    Public FileType As String

    Private Sub formRefScheduleExportOptions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Put user code to initialize the page here
        Text = FileType + " Ref Schedule Export Options"
        Me.Label1.Text = "This option will Export the '" + FileType + " Ref Schedule Files' that you select to the directory you specify."
        chkDefaultDirectory.Checked = clsGlobals.Pref.bExportUseDefaultDir
        chkSelectRefs.Checked = clsGlobals.Pref.bExportSelectItems
        chkAutoReplaceExistingFiles.Checked = clsGlobals.Pref.bExportAutoReplaceFiles
        chkNotifyNumberOfGames.Checked = clsGlobals.Pref.bExportInform
        chkSelectFieldsToExport.Checked = clsGlobals.Pref.bExportSelectFlds
        ' A hidden checkbox keeps the state loaded above, so a Calendar export saves
        ' bExportSelectFlds unchanged on OK.
        If FileType = "Calendar" Then
            chkSelectFieldsToExport.Visible = False
        Else
            chkSelectFieldsToExport.Visible = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        clsGlobals.Pref.bExportUseDefaultDir = chkDefaultDirectory.Checked
        clsGlobals.Pref.bExportSelectItems = chkSelectRefs.Checked
        clsGlobals.Pref.bExportAutoReplaceFiles = chkAutoReplaceExistingFiles.Checked
        clsGlobals.Pref.bExportInform = chkNotifyNumberOfGames.Checked
        clsGlobals.Pref.bExportSelectFlds = chkSelectFieldsToExport.Checked
        clsGlobals.Pref.Write()
        ' Copied after saving, so blnEEAsk matches the persisted field-selection choice.
        clsGlobals.blnEEAsk = clsGlobals.Pref.bExportSelectFlds
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        ' Opens the help file's keyword index at the "Exporting" entry.
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Exporting")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Cancel returns without touching Pref, so nothing changed on the dialog is saved.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

End Class
