''' <summary>
''' A dialog for editing the SQL Server connection settings held in ds.dsInfo. On load it copies
''' those settings into the controls and fills the database list by querying the server.
''' LoadSSDatabases queries through a separate DBI object that GetAuth refreshes from the controls.
''' OK writes the controls back into ds.dsInfo, while Cancel leaves ds unchanged. ds must be
''' assigned before the form loads.
''' </summary>
Public Class frmSqlConnection
    Public DBI As New EvroVan.clsDBAccessInfo
    Public ds As EvroVan.clsDataSource

    Private Sub DBConnection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDSN.Text = ds.dsInfo.strServer
        ' Auth type 2 selects SQL Server authentication, and any other stored value shows as
        ' Windows authentication.
        If ds.dsInfo.IAuthType = 2 Then
            rbSqlServerAuth.Checked = True
        Else
            rbWindowsAuth.Checked = True
        End If
        txtUsername.Text = ds.dsInfo.strUsername
        txtPassword.Text = ds.dsInfo.strPassword
        ' At this point cmbSSDatabase.Text is still empty, so GetAuth sends an empty database name
        ' and nothing matches. The list then falls back to its first entry, and the steps below
        ' pick the stored database.
        LoadSSDatabases(True)
        Dim strDatabase As String = ds.dsInfo.strDatabase
        ' With no stored server, the form proposes Northwind, but only if the server's list
        ' contains it.
        If Len(ds.dsInfo.strServer) = 0 Then
            strDatabase = "Northwind"
        End If
        If cmbSSDatabase.Items.Contains(strDatabase) = True Then
            cmbSSDatabase.Text = strDatabase
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ds.dsInfo.strServer = txtDSN.Text
        ds.dsInfo.strDatabase = cmbSSDatabase.Text
        ds.dsInfo.strUsername = txtUsername.Text
        ds.dsInfo.strPassword = txtPassword.Text
        ' Any state other than SQL Server authentication is saved as 1, matching the Windows
        ' branch in Load.
        If rbSqlServerAuth.Checked = True Then
            ds.dsInfo.IAuthType = 2
        Else
            ds.dsInfo.IAuthType = 1
        End If
        Me.DialogResult = DialogResult.OK
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()
    End Sub


    Private Sub rbSqlServerAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSqlServerAuth.CheckedChanged
        If rbSqlServerAuth.Checked = True Then
            gbSqlServerAuth.Enabled = True
        Else
            gbSqlServerAuth.Enabled = False
        End If
    End Sub

    Private Sub btnLoadDatabases_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadDatabases.Click
        LoadSSDatabases(True)
    End Sub
    ''' <summary>
    ''' bNotify decides whether a failed query shows a message box, and every current caller passes
    ''' True.
    ''' </summary>
    Private Sub LoadSSDatabases(ByVal bNotify As Boolean)
        Dim strTemp As String
        Dim dtDBs As System.Data.DataTable = Nothing
        Dim row As System.Data.DataRow

        Cursor.Current = Cursors.WaitCursor
        ' DBI is refreshed first, so the query uses the server and credentials currently typed
        ' rather than the stored ones.
        GetAuth()

        If (New MDA.clsDatabase(DBI).GetSSDatabasesTable(dtDBs)) Then
            ' Items are cleared only after a successful query, so a failure keeps the previous
            ' list.
            cmbSSDatabase.Items.Clear()
            For Each row In dtDBs.Rows
                strTemp = row.Item("name").ToString
                cmbSSDatabase.Items.Add(strTemp)
                ' The match is case-insensitive. If several names match, the selection lands on
                ' the last one.
                If strTemp.ToLower = DBI.strDatabase.ToLower Then
                    cmbSSDatabase.SelectedIndex = cmbSSDatabase.Items.Count - 1
                End If
            Next
            cmbSSDatabase.Enabled = True

            ' If nothing matched, the first database is selected, for example index 0 of a
            ' three-item list.
            If (cmbSSDatabase.Items.Count > 0 And cmbSSDatabase.SelectedIndex = -1) Then
                cmbSSDatabase.SelectedIndex = 0
            End If
        Else
            Cursor.Current = Cursors.Default()
            If bNotify Then MessageBox.Show("Unable to access the Server: " + _
                DBI.strServer + " with current Name and Authentication.", _
                "Unable to Load Sql Server List of Databases")
        End If

        Cursor.Current = Cursors.Default()
    End Sub

    ''' <summary>
    ''' Fills DBI from the controls, not ds.dsInfo, so a test connection never changes the saved
    ''' settings.
    ''' </summary>
    Public Sub GetAuth()
        DBI.IsMDA = False
        DBI.strDatabase = cmbSSDatabase.Text
        DBI.strServer = txtDSN.Text
        DBI.strUsername = txtUsername.Text
        DBI.strPassword = txtPassword.Text
        If rbSqlServerAuth.Checked = True Then
            DBI.IAuthType = 2
        Else
            DBI.IAuthType = 1
        End If
    End Sub
End Class
