''' <summary>
''' The export-field picker that formAllList.GetData shows before a list goes to Excel or to a text
''' file. Set Text, call Setup, then ShowDialog (or OkClose to apply the current choice without
''' showing). The result goes back through clsGlobals: blnEECancel, NEESel, IEESel() (1-based
''' column numbers), IEESelF() (1 for a chosen column), and for text output ITextOutputType and
''' EEDel. The chosen fields are kept per category (the dialog's title) in RS_Preferences through
''' Dbo.GetCatFlds/PutCatFlds, so the next export of that list offers them again.
''' </summary>
Public Class ExcelExport2
    Private Dest As String

    Public Sub Setup(ByVal NColsList As Integer, ByVal ColNames() As String, ByVal DestIn As String)
        Dim Flds() As String = Nothing
        Dim I As Integer

        Dest = DestIn
        blnEECancel = False
        EECat = Me.Text
        NEECols = NColsList
        ReDim EECols(NEECols)
        clbColumns.Items.Clear()
        For I = 1 To NEECols
            EECols(I) = ColNames(I - 1)
            clbColumns.Items.Add(EECols(I), False)
        Next

        ' The fields stored for this category are checked. With none stored nothing is checked, so
        ' OkClose hands back NEESel 0 and the caller applies its own default.
        If Dbo.bDBOpen Then
            If Dbo.GetCatFlds(EECat, Flds, Chp_ID) Then
                For Each strFld As String In Flds
                    If strFld Is Nothing Then Continue For
                    I = clbColumns.Items.IndexOf(strFld)
                    If I >= 0 Then clbColumns.SetItemChecked(I, True)
                Next
            End If
        End If

        ' The text output choices only matter for a text file.
        grpTextOutput.Visible = (Dest = "Text")
        Select Case ITextOutputType
            Case 2 : rbComma.Checked = True
            Case 3 : rbTab.Checked = True
            Case 4 : rbHtml.Checked = True
            Case Else : rbFixed.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Hands the checked columns back through clsGlobals, in column order.
    ''' </summary>
    Public Sub OkClose()
        Dim I As Integer

        ReDim IEESel(NEECols)
        ReDim IEESelF(NEECols)
        NEESel = 0
        For I = 1 To NEECols
            If clbColumns.GetItemChecked(I - 1) Then
                NEESel += 1
                IEESel(NEESel) = I
                IEESelF(I) = 1
            End If
        Next

        If Dest = "Text" Then
            ' 1 fixed width columns, 2 comma delimited (commas are taken out of the values),
            ' 3 tab delimited, 4 an html table (FormAllList.4 OutputText, WriteTextField).
            If rbComma.Checked Then
                ITextOutputType = 2
                EEDel = ","c
            ElseIf rbTab.Checked Then
                ITextOutputType = 3
                EEDel = ControlChars.Tab
            ElseIf rbHtml.Checked Then
                ITextOutputType = 4
            Else
                ITextOutputType = 1
            End If
        End If
        blnEECancel = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim Flds() As String
        Dim I As Integer

        If clbColumns.CheckedItems.Count = 0 Then
            If MessageBox.Show("No Fields are selected." & vbCrLf & "Do you want to select all Fields?", "No Fields Selected.", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.Yes Then
                btnSelectAll.PerformClick()
            Else
                ' The dialog stays open.
                Exit Sub
            End If
        End If

        OkClose()

        ' Keep the choice for the next export of this list.
        If Dbo.bDBOpen Then
            ReDim Flds(NEESel - 1)
            For I = 1 To NEESel
                Flds(I - 1) = EECols(IEESel(I))
            Next
            Dbo.PutCatFlds(EECat, Flds, Chp_ID)
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ExcelExport2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the window any other way than with OK cancels the export.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then blnEECancel = True
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim I As Integer
        For I = 1 To clbColumns.Items.Count
            clbColumns.SetItemChecked(I - 1, True)
        Next
    End Sub

    Private Sub btnUnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnSelectAll.Click
        Dim I As Integer
        For I = 1 To clbColumns.Items.Count
            clbColumns.SetItemChecked(I - 1, False)
        Next
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Exporting")
    End Sub

End Class
