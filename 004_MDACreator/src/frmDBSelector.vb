' Lets the user pick a kind of data source with radio buttons, then fills the shared clsDataSource
' in ds with a type code and either a chosen file path or the settings from a connection dialog,
' and opens it. The caller must assign ds and MDABuilder before the select button is pressed,
' since both are used without a check. The form closes with OK only once ds.Dbo.bDBOpen is true,
' so a failed or cancelled open leaves it up for another try.
Imports EvroVan

Public Class frmDBSelector

    Public I%, J%
    Public MDABuilder As clsMDABuilder
    Public ds As clsDataSource = Nothing
    Public blnDisableET As Boolean


    ''' <summary>
    ''' When the save-file option is checked no source is opened here, and the handler goes straight
    ''' to the open check below.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSelect.Click

        If rbSaveFile.Checked = False Then

            If rbAccess.Checked Then
                ' Each branch stores a type code (1 Access, 4 Oracle, 2 SQL Server, 5 MySQL, 3
                ' Excel), so ds carries the chosen kind when OpenDataSource is called.
                ds.dsInfo.IDatabaseType = 1
                ds.dsInfo.strDbFile = ""
                GetFileName(MDABuilder.Pref.DefDataSourceDir, ds.dsInfo.strDbFile, "Select the Data Source Access Database", "Mdb Files (*.mdb)|*.mdb|All Files (*.*)|*.*")
                ' Len is the condition here: an empty path left after GetFileName gives zero and
                ' skips the open.
                If Len(ds.dsInfo.strDbFile) Then ds.OpenDataSource()

            ElseIf rbOracle.Checked Then

                ds.dsInfo.IDatabaseType = 4
                Dim D = New frmOracleConnection()

                D.ds = ds
                D.txtCatalog.Visible = False
                D.lblCatalog.Visible = False

                If D.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                    ds.OpenDataSource()
                Else
                    ' Cancel clears the server name instead of opening.
                    ds.dsInfo.strServer = ""
                End If
                D.Dispose()

            ElseIf rbSqlServer.Checked Then

                ' Only the SQL Server branch starts from the stored default connection settings,
                ' which are copied in before the type code is set.
                MDABuilder.Pref.DefSDSDBI.CopyTo(ds.dsInfo)
                ds.dsInfo.IDatabaseType = 2
                Dim D = New frmSqlConnection
                D.ds = ds

                If D.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                    ds.OpenDataSource()
                Else
                    ds.dsInfo.strServer = ""
                End If
                D.Dispose()

            ElseIf rbMySql.Checked Then

                ds.dsInfo.IDatabaseType = 5
                Dim D = New frmSqlConnection
                D.ds = ds

                If D.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                    ds.OpenDataSource()
                Else
                    ds.dsInfo.strServer = ""
                End If
                D.Dispose()

            ElseIf rbExcelFile.Checked Then

                ds.dsInfo.IDatabaseType = 3
                ds.dsInfo.strExcelFile = ""
                GetFileName(MDABuilder.Pref.DefDataSourceDir, ds.dsInfo.strExcelFile, "Select the Data Source Excel File", "Excel Files (*.xls)|*.xls|Excel 2007 Files (*.xlsx)|*.xlsx|All Files (*.*)|*.*")
                If Len(ds.dsInfo.strExcelFile) Then ds.OpenDataSource()

            End If

        End If

        If ds.Dbo.bDBOpen = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub DBSelector_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub bCancel_Click(sender As System.Object, e As System.EventArgs) Handles bCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        ' Unlike the select path, which calls Close, this path disposes the form right after
        ' setting Cancel.
        Me.Dispose()

    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        MDABuilder.HP.HelpNamespace = MDABuilder.Helpfile
        Help.ShowHelp(Me, MDABuilder.HP.HelpNamespace, HelpNavigator.KeywordIndex, "MDA Database Create without Element Selector")
    End Sub
    Public Property DisableET As Boolean

        Get
            ' Reports disabled whenever the save-file button is hidden.
            Return Not rbSaveFile.Visible

        End Get
        Set

            rbSaveFile.Visible = Not Value
            ' Setting the property either way also selects Access as the starting choice.
            rbAccess.Checked = True
        End Set
    End Property

    Private Sub btnDirections_Click(sender As Object, e As System.EventArgs) Handles btnDirections.Click
        MessageBox.Show("1. Select the Data Source." & vbCrLf & vbCrLf & _
                "2. Select the Rows to Create the Datatable." & vbCrLf & vbCrLf & _
                "3. Select the Columns to be Dimensions, Columns to be Data Values, and " & _
                "(Columns to be Attributes if any) in the MDA Database.", "MDA Database Build from External Data", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub


End Class
