Option Strict Off
Option Explicit On
Imports EvroVan

''' <summary>
''' The host's defaults that the builder's dialogs start from (clsMDABuilder.Init hands one in):
''' the folder offered for a data source file, the SQL Server source connection, the folder and
''' connection offered for the new MDA database.
''' </summary>
Public Class PrefClass
    Public DefDataSourceDir As String = ""
    Public DefSDSDBI As New clsDBAccessInfo
    Public DefMDA_DB_Dir As String = ""
    Public DefMDADBI As New clsDBAccessInfo
End Class
