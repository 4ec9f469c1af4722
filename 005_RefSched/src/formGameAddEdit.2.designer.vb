Partial Class formGameAddEdit
    Inherits System.Windows.Forms.Form
    Implements BaseItemAddEditForm

    Friend WithEvents cmbWinner As ComboBox
    Friend WithEvents cmbStatus As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtScore As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txtComments As TextBox
    Friend WithEvents cmbRef2 As ComboBox
    Friend WithEvents cmbRef3 As ComboBox
    Friend WithEvents lblRef3 As Label
    Friend WithEvents lblRef2 As Label
    Friend WithEvents lblRef1 As Label
    Friend WithEvents lblRef4 As Label
    Friend WithEvents cmbRef4 As ComboBox
    Friend WithEvents lblRef5 As Label
    Friend WithEvents cmbRef5 As ComboBox
    Friend WithEvents lblRef6 As Label
    Friend WithEvents cmbRef6 As ComboBox
    Friend WithEvents cmbRef1 As ComboBox
    Friend WithEvents grpBtn As GroupBox
    Friend WithEvents cmdNext As Button
    Friend WithEvents cmdPrevious As Button
    Friend WithEvents cmdDelete As Button
    Friend WithEvents cmdSave As Button
    Friend WithEvents HP As HelpProvider
    Friend WithEvents cmdClose As Button
End Class
