''' <summary>
''' Help > About: the program's name, its file version and the person it is licensed to.
''' </summary>
Public Class formAbout

    Private Sub formAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FVI As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
        Me.Text = "About Ref Scheduler"
        lblVersion.Text = "Version " & FVI.FileMajorPart & "." & FVI.FileMinorPart
        lblLicensePerson.Text = "Licensed to: " & LicensePerson
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
