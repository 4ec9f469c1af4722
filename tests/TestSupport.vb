Option Strict Off
Imports System.IO
Imports System.Reflection

' The test classes show and close WinForms message boxes and forms; under Mono several UI threads at
' once crash the test host at random, so the whole assembly runs one test at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A new empty folder under the system temp folder for one test, removed again on Dispose.
''' </summary>
Public Class TempFolder
    Implements IDisposable

    Public ReadOnly Folder As String

    Public Sub New()
        Folder = Path.Combine(Path.GetTempPath(), "rstest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
    End Sub

    Public Function File(name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class

''' <summary>
''' The program's message boxes are modal and would block a test. While one of these is alive,
''' every message box shown on the test's own thread is closed (as its OK or close button would)
''' and kept in Shown as "caption|text", in order. Boxes of other threads are left alone.
''' </summary>
Public Class MsgBoxCatcher
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    ''' <summary>When set (e.g. Yes), each box is answered with this button instead of being closed.</summary>
    Public Answer As DialogResult = DialogResult.None
    Private ReadOnly Tmr As New Windows.Forms.Timer With {.Interval = 50}

    Public Sub New()
        AddHandler Tmr.Tick, AddressOf CloseBoxes
        Tmr.Start()
    End Sub

    Private Sub CloseBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso Not f.InvokeRequired Then
                Dim fld = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(f.Text & "|" & If(fld Is Nothing, "", CStr(fld.GetValue(f))))
                If Answer = DialogResult.None Then f.Close() Else f.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tmr.Stop()
        Tmr.Dispose()
    End Sub
End Class

''' <summary>The shared state the program's jobs rest on, as a program start has it: no database
''' open, a new list window (an earlier test's filters stay in the old one) and default chapter
''' preferences.</summary>
Public Module ProgramState
    Public Sub AsAtStart()
        RefSched.clsGlobals.Dbo.CloseDB()
        RefSched.clsGlobals.frmAll2.Hide()
        RefSched.clsGlobals.frmAll2 = New RefSched.formAllList
        RefSched.clsGlobals.DBPrefs = New RefSched.clsDBPrefs
    End Sub
End Module
