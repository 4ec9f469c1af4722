''' <summary>
''' The start-up splash (clsGlobals.Splash), shown by Sub Main while the preferences and the last
''' database are loaded, then closed.
''' </summary>
Public Class formSplash

    Private Sub formSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FVI As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
        lblVersion.Text = "Version " & FVI.FileMajorPart & "." & FVI.FileMinorPart
        lblLicensePerson.Text = "Licensed to: " & LicensePerson
    End Sub

End Class
