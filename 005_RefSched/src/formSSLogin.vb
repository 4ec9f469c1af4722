''' <summary>
''' Sql Server login: the server, the database and Windows or Sql Server authentication. Set Db
''' before showing. On OK the connection data that clsDbo.OpenDB expects the caller to set for Sql
''' Server is filled in: SSServer, DbName, SSUsername, SSPassword, SSIntegratedSecurity, strCnn
''' (OLE DB, SQLOLEDB) and strSSCnn (SqlClient, used for the photos). Cancel leaves Db unchanged.
''' </summary>
Public Class formSSLogin
    Public Db As RSCode.clsDbo

    Private Sub formSSLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strServer As String

        ' The servers named in the Program Preferences, and the last one used, are offered.
        cmbServer.Items.Clear()
        For Each strServer In New String() {Pref.DefSSServer, Pref.LocalServer, Pref.RemoteServer}
            If strServer.Trim.Length > 0 And Not cmbServer.Items.Contains(strServer.Trim) Then cmbServer.Items.Add(strServer.Trim)
        Next

        If Db.SSServer.Length > 0 Then
            cmbServer.Text = Db.SSServer
        ElseIf Pref.DefSSServer.Length > 0 Then
            cmbServer.Text = Pref.DefSSServer
        Else
            cmbServer.Text = Pref.LocalServer
        End If

        ' An Access file name in Db.DbName is no database name on a server.
        If Db.bIsDbSqlServer And Db.DbName.Length > 0 Then
            txtDatabase.Text = Db.DbName
        ElseIf Pref.DefDBType = "SS" And Pref.DefDB.Length > 0 Then
            txtDatabase.Text = Pref.DefDB
        Else
            SetDefaultDatabase()
        End If

        rbWindows.Checked = Db.SSIntegratedSecurity
        rbSqlLogin.Checked = Not Db.SSIntegratedSecurity
        txtUsername.Text = Db.SSUsername
        txtPassword.Text = Db.SSPassword
        SetLoginControls()
    End Sub

    ''' <summary>
    ''' The local and the remote server each have their own default database in the preferences.
    ''' </summary>
    Private Sub SetDefaultDatabase()
        If cmbServer.Text = Pref.RemoteServer And Pref.RemoteServer.Length > 0 Then
            txtDatabase.Text = Pref.RemoteDB
        ElseIf cmbServer.Text = Pref.LocalServer And Pref.LocalServer.Length > 0 Then
            txtDatabase.Text = Pref.LocalDB
        End If
    End Sub

    Private Sub SetLoginControls()
        txtUsername.Enabled = rbSqlLogin.Checked
        txtPassword.Enabled = rbSqlLogin.Checked
    End Sub

    Private Sub cmbServer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbServer.SelectedIndexChanged
        SetDefaultDatabase()
    End Sub

    Private Sub rbWindows_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbWindows.CheckedChanged, rbSqlLogin.CheckedChanged
        SetLoginControls()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim strServer As String = cmbServer.Text.Trim
        Dim strDatabase As String = txtDatabase.Text.Trim

        If strServer.Length = 0 Or strDatabase.Length = 0 Then
            MessageBox.Show("Please enter both the Sql Server and the Database.", "Sql Server Login", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If rbSqlLogin.Checked And txtUsername.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter the Sql Server Username.", "Sql Server Login", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Db.SSServer = strServer
        Db.DbName = strDatabase
        Db.SSIntegratedSecurity = rbWindows.Checked
        If Db.SSIntegratedSecurity Then
            Db.SSUsername = ""
            Db.SSPassword = ""
            Db.strCnn = "Provider=SQLOLEDB;Server=" & strServer & ";Integrated security=SSPI;database=" & strDatabase
            Db.strSSCnn = "Server=" & strServer & ";Initial Catalog=" & strDatabase & ";Integrated Security=SSPI;"
        Else
            Db.SSUsername = txtUsername.Text.Trim
            Db.SSPassword = txtPassword.Text
            Db.strCnn = "Provider=SQLOLEDB;Server=" & strServer & ";uid=" & Db.SSUsername & ";pwd=" & Db.SSPassword & ";database=" & strDatabase
            Db.strSSCnn = "Server=" & strServer & ";Initial Catalog=" & strDatabase & ";uid=" & Db.SSUsername & ";pwd=" & Db.SSPassword & ";"
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Cancel out
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
