Option Strict Off
Option Explicit On

''' <summary>
''' Describes one database that clsDbo, clsDataSource and MDA open: its type, where it is and how to
''' log in.
''' </summary>
Public Class clsDBAccessInfo
    ' IDatabaseType: 1 Access, 2 SQL Server, 3 Excel, 4 Oracle, 5 MySql
    Public IDatabaseType As Integer
    ' IAuthType: 1 Windows authentication, 2 SQL Server login
    Public IAuthType As Integer
    Public strDbFile As String = ""
    Public strServer As String = ""
    Public strDatabase As String = ""
    Public strUsername As String = ""
    Public strPassword As String = ""
    Public strExcelFile As String = ""
    Public IsMDA As Boolean
    Public strDefQuery As String = ""

    ''' <summary>
    ''' Copies every field into Dest; a Dest that is Nothing gets a new object.
    ''' </summary>
    Public Sub CopyTo(ByRef Dest As clsDBAccessInfo)
        If Dest Is Nothing Then Dest = New clsDBAccessInfo
        Dest.IDatabaseType = IDatabaseType
        Dest.IAuthType = IAuthType
        Dest.strDbFile = strDbFile
        Dest.strServer = strServer
        Dest.strDatabase = strDatabase
        Dest.strUsername = strUsername
        Dest.strPassword = strPassword
        Dest.strExcelFile = strExcelFile
        Dest.IsMDA = IsMDA
        Dest.strDefQuery = strDefQuery
    End Sub
End Class
