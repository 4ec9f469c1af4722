''' <summary>
''' Dialog that loads four export preferences from clsGlobals.Pref into checkboxes, and on OK copies
''' them back, writes them and closes with an OK result, while Cancel closes without saving.
''' </summary>
Public Class formPlayerSchedMailOptions

    ''' <summary>
    ''' Set this before the form loads, since Load builds the caption and label from it; only the
    ''' exact value "Calendar" hides the field-selection box.
    ''' </summary>
    Public FileType As String

    Private Sub formTeamMailOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Mail " & Me.FileType & " Player Schedules Options"
        Me.Label1.Text = "This option will Email the " & Me.FileType & " Team Schedule Files that were written to disk to the Players that you select."
        Me.chkDefaultDirectory.Checked = clsGlobals.Pref.bExportUseDefaultDir
        Me.chkSelectPlayers.Checked = clsGlobals.Pref.bExportSelectItems
        Me.chkNotifyConfirmSent.Checked = clsGlobals.Pref.bExportInform
        Me.chkSelectFieldsToExport.Checked = clsGlobals.Pref.bExportSelectFlds
        If Me.FileType = "Calendar" Then
            Me.chkSelectFieldsToExport.Visible = False
        Else
            Me.chkSelectFieldsToExport.Visible = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' For Calendar this box is hidden but loaded, so the preference is saved unchanged.
        clsGlobals.Pref.bExportSelectFlds = chkSelectFieldsToExport.Checked
        clsGlobals.Pref.bExportUseDefaultDir = chkDefaultDirectory.Checked
        clsGlobals.Pref.bExportSelectItems = chkSelectPlayers.Checked
        clsGlobals.Pref.bExportInform = chkNotifyConfirmSent.Checked
        ' Write runs after all four preferences are copied, so the stored values match every
        ' checkbox.
        clsGlobals.Pref.Write()
        ' blnEEAsk takes the just-saved field-selection preference, so for Calendar it keeps the
        ' earlier value.
        clsGlobals.blnEEAsk = clsGlobals.Pref.bExportSelectFlds
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel leaves clsGlobals.Pref unchanged; the caller tells the outcomes apart by
        ' DialogResult.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        ' Opens the help file's keyword index at the "Mailing" entry.
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Mailing")
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
End Class
