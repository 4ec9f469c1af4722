Option Strict Off
Option Explicit On
Imports EvroVan

''' <summary>
''' The host's part of the MDA libraries, and no more. A clsMDABuilder takes a data source and a
''' query (its source dialogs, or the Access file / Excel workbook given as the argument) and
''' builds an MDA database through its builder dialog; MDA's clsMDA opens that database and shows
''' its selection menu, from which the calculation and Excel export dialogs open.
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        ' As in RefSched's start: the windows Mono leaves disabled after a modal dialog are enabled again.
        AddHandler Application.Idle, AddressOf GSubs.EnableWindowsAfterDialog

        Dim Builder As New MDA_Creator.clsMDABuilder
        Dim Pref As New MDA_Creator.PrefClass
        Pref.DefDataSourceDir = Environment.CurrentDirectory
        Pref.DefMDA_DB_Dir = Environment.CurrentDirectory
        Pref.DefMDADBI.strDbFile = "Example_MDA.mdb"
        Builder.Init(Pref)

        ' Job 1: the data source and the query give the builder its table.
        Dim bTable As Boolean
        If args.Length > 0 Then
            Dim dsDBI As New clsDBAccessInfo
            If args(0).ToLower.EndsWith(".mdb") Then
                dsDBI.IDatabaseType = 1
                dsDBI.strDbFile = args(0)
            Else
                dsDBI.IDatabaseType = 3
                dsDBI.strExcelFile = args(0)
            End If
            bTable = Builder.SetCreateTableForms(dsDBI)
        Else
            bTable = Builder.ShowCreateTableForms()
        End If
        If Not bTable Or Builder.DataTbl Is Nothing Then Exit Sub

        ' Job 2: dimensions, measures and attributes are chosen in the builder dialog.
        Dim MDADBI As New clsDBAccessInfo
        Dim InitDBI As New clsDBAccessInfo
        InitDBI.IDatabaseType = 1
        If Not Builder.CreateMDA(InitDBI, MDADBI) Then Exit Sub

        ' The MDA engine opens the new database and presents its dimensions' selection menu.
        Dim Cube As New MDA.clsMDA
        Cube.DB = New MDA.clsDatabase(MDADBI)
        Cube.FullName = MDADBI.strDbFile
        Dim IRtn As Integer
        Cube.DbOpen(MDADBI.IDatabaseType, IRtn)
        If IRtn = 0 Then
            ' The host turns on the menu's Excel export for each dimension.
            For Each et As MDA.clsMDAEleTab In Cube.EleTabs.colEleTabs
                et.ExcelOn = True
            Next
            Cube.Present(1, 1)
            Cube.DbClose()
        End If
    End Sub
End Module
