Option Strict Off
Option Explicit On

Imports OleDb
Imports System.Windows.Forms

''' <summary>
''' The data source an MDA database is built from: dsInfo says which database, Dbo holds its open
''' connection, TblofTbls lists its tables (column Table_Name) and WorkSheetName is the first sheet
''' of an Excel workbook.
''' </summary>
Public Class clsDataSource
    Public dsInfo As New clsDBAccessInfo
    Public Dbo As New clsDbo
    Public WorkSheetName As String = ""
    Public TblofTbls As DataTable

    Public Sub OpenDataSource()
        Try
            ' CheckOpen shows its own message when the open fails.
            If Not Dbo.CheckOpen(dsInfo) Then Exit Sub
            If dsInfo.IDatabaseType = 2 Then   ' Sql Server
                Dbo.GetSSDatabaseTablesViews(TblofTbls, 3)
            Else
                TblofTbls = Dbo.cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            End If
            If dsInfo.IDatabaseType = 3 Then   ' Excel
                ' GetWorkBookName hands back the first sheet's name in place of the file name.
                Dim strName As String = dsInfo.strExcelFile
                Dbo.GetWorkBookName(strName)
                If strName <> dsInfo.strExcelFile Then WorkSheetName = strName
            End If
        Catch ex As Exception
            MessageBox.Show("Problem loading the Table List of the Data Source." & vbCrLf & ex.Message, "Data Source Open.", MessageBoxButtons.OK)
        End Try
    End Sub
End Class
