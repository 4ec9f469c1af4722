''' <summary>
''' Lets the user pick, from the builder's available fields IAvailAttrFld(1..NAvailAttrFld), the
''' attribute fields of one dimension. OK writes NAttrSel(I) and AttrSel(1..NAttrSel(I), I); Cancel
''' leaves them and returns Cancel.
''' </summary>
Public Class frmMDA_AttributesForDims
    Public MDABuilder As clsMDABuilder
    Public IDim As Integer

    Sub New(ByVal MDABuilderI As clsMDABuilder, ByVal I As Integer, ByVal Tit As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MDABuilder = MDABuilderI
        IDim = I
        Me.Text = "Attributes for the " & Tit & " Dimension"
        lblDim.Text = "Select the Attribute Fields for the '" & Tit & "' Dimension:"
        Dim J, K As Integer
        For J = 1 To MDABuilder.NAvailAttrFld
            Dim bChecked As Boolean = False
            For K = 1 To MDABuilder.NAttrSel(I)
                If MDABuilder.AttrSel(K, I) = MDABuilder.IAvailAttrFld(J) Then bChecked = True
            Next
            clbAttr.Items.Add(MDABuilder.AtFldTit(MDABuilder.IAvailAttrFld(J)), bChecked)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim J As Integer
        MDABuilder.NAttrSel(IDim) = 0
        For J = 1 To clbAttr.Items.Count
            If clbAttr.GetItemChecked(J - 1) Then
                MDABuilder.NAttrSel(IDim) += 1
                MDABuilder.AttrSel(MDABuilder.NAttrSel(IDim), IDim) = MDABuilder.IAvailAttrFld(J)
            End If
        Next
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
