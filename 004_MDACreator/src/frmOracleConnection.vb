''' <summary>
''' Oracle sibling of frmSqlConnection: the Data Source (TNS name), user name and password of an
''' Oracle data source. OK writes them to ds.dsInfo (strServer, strUsername, strPassword; and
''' strDatabase when the catalog box is shown); Cancel leaves ds untouched.
''' </summary>
Public Class frmOracleConnection
    Public ds As EvroVan.clsDataSource

    Private Sub OracleConnection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDSN.Text = ds.dsInfo.strServer
        txtCatalog.Text = ds.dsInfo.strDatabase
        txtUsername.Text = ds.dsInfo.strUsername
        txtPassword.Text = ds.dsInfo.strPassword
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ds.dsInfo.strServer = txtDSN.Text
        If txtCatalog.Visible Then ds.dsInfo.strDatabase = txtCatalog.Text
        ds.dsInfo.strUsername = txtUsername.Text
        ds.dsInfo.strPassword = txtPassword.Text
        Me.DialogResult = DialogResult.OK
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()
    End Sub
End Class
