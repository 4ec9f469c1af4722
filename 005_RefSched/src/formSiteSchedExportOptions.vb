' Holds a dialog that loads the export preference flags from clsGlobals.Pref into its check boxes,
' lets the user change them, and on OK writes them back and saves them with Pref.Write. The caller
' sets FileType before showing the form, because Load builds the caption and prompt from it and
' hides the field-selection box when it is "Calendar". Cancel closes without touching the
' preferences.
Option Strict Off
Option Explicit On

Public Class formSiteSchedExportOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Read only in Load, so assigning it after the form has loaded does not change the captions.
    ''' </summary>
    Public FileType As String

    Private Sub formSiteScheduleExportOptions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = FileType & " Site Schedule Export Options"
        Me.Label1.Text = "This option will Export the '" & FileType & " Site Schedule Files' that you select to the directory you specify."
        With Me
            .chkDefaultDirectory.Checked = clsGlobals.Pref.bExportUseDefaultDir
            .chkSelectSites.Checked = clsGlobals.Pref.bExportSelectItems
            .chkAutoReplaceExistingFiles.Checked = clsGlobals.Pref.bExportAutoReplaceFiles
            .chkNotifyNumberOfGames.Checked = clsGlobals.Pref.bExportInform
            .chkSelectFieldsToExport.Checked = clsGlobals.Pref.bExportSelectFlds 'Ask for Fieldset on Exports
        End With

        If FileType = "Calendar" Then
            Me.chkSelectFieldsToExport.Visible = False
        Else
            Me.chkSelectFieldsToExport.Visible = True
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        With clsGlobals.Pref
            .bExportUseDefaultDir = Me.chkDefaultDirectory.Checked
            .bExportSelectItems = Me.chkSelectSites.Checked
            .bExportAutoReplaceFiles = Me.chkAutoReplaceExistingFiles.Checked
            .bExportInform = Me.chkNotifyNumberOfGames.Checked
            ' The field-selection box is saved even when hidden for Calendar, so its loaded value
            ' is written back unchanged.
            .bExportSelectFlds = Me.chkSelectFieldsToExport.Checked
            .Write()
        End With

        ' Copies the saved field-selection choice into the global that the export code reads.
        clsGlobals.blnEEAsk = clsGlobals.Pref.bExportSelectFlds
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Me.HP.HelpNamespace = clsGlobals.HelpFile
        Help.ShowHelp(Me, Me.HP.HelpNamespace, HelpNavigator.KeywordIndex, "Exporting")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
