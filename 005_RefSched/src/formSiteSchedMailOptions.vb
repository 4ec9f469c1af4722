' Holds a dialog for mail options that edits three of the same preference flags the export dialog
' uses. Load fills the check boxes from clsGlobals.Pref and builds the caption and prompt from
' FileType and clsGlobals.DBPrefs.strOrgTypes. OK writes the three values back and saves them, and
' Cancel only closes. The confirm-sent box maps to bExportInform, the same flag the export dialog
' shows as its game-count notice, so changing either one changes both.
Option Strict Off
Option Explicit On

Public Class formSiteSchedMailOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Assign before the form is shown, since Load reads it to build the text.
    ''' </summary>
    Public FileType As String

    Private Sub formSiteMailOptions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = "Mail " & FileType & " Site Schedules Options"
        Me.Label1.Text = "This option will Email the " & FileType & " Site Schedule Files that were written to disk to the '" & clsGlobals.DBPrefs.strOrgTypes & "' ADs for the GameSites that you select."
        With Me
            .chkDefaultDirectory.Checked = clsGlobals.Pref.bExportUseDefaultDir
            .chkSelectSites.Checked = clsGlobals.Pref.bExportSelectItems
            .chkNotifyConfirmSent.Checked = clsGlobals.Pref.bExportInform
        End With
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        With clsGlobals.Pref
            .bExportUseDefaultDir = Me.chkDefaultDirectory.Checked
            .bExportSelectItems = Me.chkSelectSites.Checked
            .bExportInform = Me.chkNotifyConfirmSent.Checked
            .Write()
        End With

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Me.HP.HelpNamespace = clsGlobals.HelpFile
        Help.ShowHelp(Me, Me.HP.HelpNamespace, HelpNavigator.KeywordIndex, "Mailing")
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
