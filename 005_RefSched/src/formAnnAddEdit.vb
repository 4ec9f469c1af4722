' Lists the announcements whose Chp_ID matches the current value in a grid, shows the selected
' one's text and hide flag, and inserts, updates or deletes rows of RS_Announcements. The
' constructor fills the grid first. After that, each change of grid selection reloads the detail
' controls through LoadSelection, but only while bLoaded is True. The shared button handler writes
' its SQL, then rebuilds the grid and reloads the selection. DRead is shared between LoadSelection
' and GetData, and SortField with SortDirection controls the grid order.
Imports OleDb

Public Class formAnnAddEdit

    Public fMain As formMain
    Dim A As clsAss
    Dim curItem As clsAss
    Dim G As clsGame
    Dim bAskSave As Boolean
    ''' <summary>
    ''' LoadSelectorAndGrid sets this to False while it rebinds, so selection events raised by
    ''' binding do not query half-loaded data. It stays False if loading fails.
    ''' </summary>
    Public bLoaded As Boolean = False
    Public bAssLoaded As Boolean = False
    Dim LastCount As Integer
    Dim J As Integer
    Dim cmb As ComboBox, cmb2 As ComboBox
    Dim dtGameDateTime As Date
    Dim bMailAll As Boolean
    Dim MenuType As String = "Assignment"
    ''' <summary>
    ''' GetData reads the current row of this reader, so it may be called only after Read and before
    ''' Close in LoadSelection.
    ''' </summary>
    Public DRead As OleDbDataReader
    Public strCnn As String
    Public bMessageSent As Boolean = False
    Public tbl As DataTable = Nothing
    Public tblCCs As DataTable = Nothing
    Public tblRecs As DataTable = Nothing
    Public IAnn_ID As Integer
    Public Ann_Message As String
    ''' <summary>
    ''' Both are appended straight after "Order by", so SortDirection must carry its own leading
    ''' space, e.g. " Desc". An empty SortField falls back to newest Ann_Date first.
    ''' </summary>
    Public SortField As String = ""
    Public SortDirection As String = ""

    Public Dr As OleDbDataReader
    ''' <summary>
    ''' Filled from the first RS_Refs row with InternetDisplayPrivilege=4. If no such row exists, it
    ''' keeps its earlier value, which starts at 0.
    ''' </summary>
    Public IRefAssignerID As Integer


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadSelectorAndGrid()
    End Sub


    ''' <summary>
    ''' Takes Ann_ID from the first cell of the first selected row and fetches that announcement.
    ''' With an empty grid it clears both controls instead.
    ''' </summary>
    Public Sub LoadSelection()
        If GVAnn.RowCount > 0 Then
            IAnn_ID = CInt(GVAnn.SelectedRows(0).Cells(0).Value)
            DRead = Dbo.GenGetReader("Select * from RS_Announcements where Ann_ID=" + IAnn_ID.ToString + " ")
            If DRead.HasRows Then
                DRead.Read()
                Try
                    txtMessage.Text = GetData("Message")
                    ' A null Ann_Hide becomes "" through GetData, and any value other than "Y"
                    ' leaves the box unchecked.
                    chkHideAnn.Checked = IIf(GetData("Ann_Hide").ToString() = "Y", True, False)

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
            ' Closed whether or not a row was found, so the next GenGetReader call starts with a
            ' fresh reader.
            DRead.Close() : DRead.Dispose()
        Else
            txtMessage.Text = ""
            chkHideAnn.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Turns DBNull into "" so callers can compare and display the value without null checks.
    ''' </summary>
    Private Function GetData(ByVal Fld As String) As String
        If DRead(Fld) IsNot DBNull.Value Then
            Return DRead(Fld).ToString
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' One handler serves three buttons, and the sender decides the action. Add is the only action
    ''' allowed with an empty grid, since the others need the selected Ann_ID.
    ''' </summary>
    Protected Sub UpdateButton_Click(ByVal sender As Object, ByVal e As EventArgs) _
                   Handles btnDelete.Click, btnAdd.Click, btnUpdate.Click
        ' perform appropriate action
        Dim strDT As String = ""
        Dim strHide As String = "N"
        Dim Si As String
        Dim IDichtung As Integer

        Try
            If GVAnn.RowCount > 0 Then
                ' With an empty grid there is no Ann_ID, so Update and Delete stop below.
                IDichtung = CInt(GVAnn.SelectedRows(0).Cells(0).Value)
            ElseIf sender IsNot btnAdd Then
                MessageBox.Show("No Announcement is selected.")
                Exit Sub
            End If
            ' Apostrophes are removed because the text is placed between single quotes in the SQL,
            ' so "Don't" is stored as "Dont".
            Ann_Message = Replace(txtMessage.Text.Trim(), "'", "")
            If Ann_Message Is Nothing Then Ann_Message = ""
            If chkHideAnn.Checked Then
                strHide = "Y"
            End If


            If sender Is btnDelete Then
                Si = "Delete From RS_Announcements Where Ann_ID=" + IDichtung.ToString() + " "
                Dbo.GenNonQuerySql(Si)
                LoadSelectorAndGrid()
                If GVAnn.RowCount > 0 Then
                    LoadSelection()
                End If
                MessageBox.Show(" Announcement: " + IDichtung.ToString + " was Deleted.")

            Else
                ' Delete never reaches this branch, so an empty text box blocks only Add and
                ' Update.
                If Ann_Message.Trim.Length = 0 Then
                    MessageBox.Show("No Text is in the Announcement.", "Text is missing.", MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' The current time is converted to text in the current culture and quoted into
                ' Ann_Date.
                strDT = System.DateTime.Now

                Dr = Dbo.GenGetReader("Select Ref_ID From RS_Refs Where InternetDisplayPrivilege=4 ")
                If Dr.HasRows Then
                    Dr.Read()
                    IRefAssignerID = CInt(Dr(0))
                End If
                Dr.Close() : Dr.Dispose()

                If sender Is btnUpdate Then
                    Si = "Update RS_Announcements Set RefAuthor_ID=" + IRefAssignerID.ToString + ", Ann_Date='" + strDT + "', " + _
                         "Message='" + Ann_Message + "', Ann_Hide='" + strHide + "' Where Ann_ID=" + IDichtung.ToString() + " "

                    Dbo.GenNonQuerySql(Si)
                    ' Rebinding resets the grid, so the text box and check box are reloaded from
                    ' whichever row is selected afterwards.
                    LoadSelectorAndGrid()
                    If GVAnn.RowCount > 0 Then
                        LoadSelection()
                    End If
                    MessageBox.Show("Announcement ID: " + IDichtung.ToString + " was updated.")


                ElseIf sender Is btnAdd Then
                    Dim A As New clsAnn
                    ' This local A is a clsAnn and hides the form's A field inside this block.
                    A.DID = A.NextDID()
                    Si = "Insert into RS_Announcements (DID,RefAuthor_ID,Ann_Date,Message,Ann_Hide,Chp_ID ) values (" + A.DID.ToString + "," + IRefAssignerID.ToString + _
                              ",'" + strDT + "','" + Ann_Message + "','" + strHide + "', " + Chp_ID.ToString() + " )"

                    Dbo.GenNonQuerySql(Si)
                    LoadSelectorAndGrid()
                    If GVAnn.RowCount > 0 Then
                        LoadSelection()
                    End If
                    ' The largest Ann_ID for this Chp_ID is reported as the new row's ID, which
                    ' assumes the newest insert has the highest ID.
                    tbl = Dbo.GetTab("Select Max(Ann_ID) from RS_Announcements Where Chp_ID=" + Chp_ID.ToString(), "LastAnnID")
                    If tbl.Rows.Count() = 1 Then
                        IDichtung = CInt(tbl.Rows(0)(0).ToString)
                        MessageBox.Show("Announcement ID: " + IDichtung.ToString + " was Added.")
                    Else
                        MessageBox.Show("Problem getting last inserts Ann_ID")
                    End If

                End If

            End If


        Catch ex As Exception
            MessageBox.Show("Sorry, There was a problem with the Announcement Update.<br>" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The left join keeps announcements whose RefAuthor_ID matches no RS_Refs row; their Author is
    ''' then null. The grid binds to the table's DefaultView.
    ''' </summary>
    Private Sub LoadSelectorAndGrid()
        Try
            bLoaded = False
            Dim S, S1, S2, S3, S4 As String

            S1 = "Select Ann_ID, R.Firstname+' '+R.Lastname as Author, An.Ann_Date, An.Ann_Hide, Message "
            S2 = "from RS_Announcements An left join RS_Refs R on An.RefAuthor_ID=R.Ref_ID "
            S3 = "Where An.Chp_ID =" + Chp_ID.ToString() + " "
            If SortField.Length = 0 Then
                S4 = "Order by Ann_Date Desc "
            Else
                S4 = "Order by " + SortField + SortDirection
            End If

            S = S1 + S2 + S3 + S4

            tblRecs = Dbo.GetTab(S, "Anns")

            GVAnn.DataSource = tblRecs.DefaultView
            GVAnn.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            GVAnn.AutoResizeColumns()
            MessGrid.Text = tblRecs.Rows.Count.ToString + " Announcements are in the Annoucements Table."
            ' Centres the count label, e.g. client width 800 and label width 300 give Left = 250.
            MessGrid.Left = CInt((Me.ClientSize.Width - MessGrid.Width) / 2)
            bLoaded = True

        Catch ex As Exception
            MessageBox.Show("Sorry, There was a problem loading the Announcement.<br>" + ex.Message)
        End Try
    End Sub


    Private Sub GVAnn_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GVAnn.SelectionChanged
        ' Selection changes raised while binding are ignored, and a failed load clears the message box.
        If bLoaded Then
            Try
                LoadSelection()
            Catch ex As Exception
                txtMessage.Text = ""
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub


    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtMessage.Text = ""
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Copies the global HelpFile into HP, then opens its keyword index at "Announcements".
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Announcements")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    End Sub
End Class
