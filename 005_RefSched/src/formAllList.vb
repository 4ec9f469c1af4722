Option Explicit On
Option Strict On
Imports System.IO

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form
#Region " Static/Global declarations "

    ''' <summary>
    ''' Public and set to 0 by default, so other code reads 0 until this form stores a value.
    ''' </summary>
    Public IError As Integer
    ''' <summary>
    ''' In VB.NET every name in this Dim is a String, not only the last one. A field still holding
    ''' Nothing joins with &amp; as an empty string, so a clause that was never set adds no text.
    ''' </summary>
    Dim Sql, Sel, Fld, Whr, Frm, Ord, Grp, Lnk As String 'For showing table info in DG
    ''' <summary>
    ''' Two-dimensional array that stays Nothing until it is ReDim'd or assigned, so its bounds
    ''' cannot be read before then.
    ''' </summary>
    Dim CVals(,) As String 'for the STC checkbox lists
    ''' <summary>
    ''' All three names are Integer and start at 0.
    ''' </summary>
    Dim IWidth, IHeight, ILoaded As Integer
    ''' <summary>
    ''' Both start at Date.MinValue until assigned, so a comparison made before assignment sees the
    ''' earliest possible date.
    ''' </summary>
    Dim dy, d2 As Date
    ''' <summary>
    ''' Public, so code outside this form can read it or replace it.
    ''' </summary>
    Public FileDirectory As String

    'For list table
    Dim IDNoList, ILoadedList As Integer
    ''' <summary>
    ''' Each Tbl field starts as Nothing. Any caller must check for Nothing before it reads Rows or
    ''' Columns.
    ''' </summary>
    Public TblList As DataTable
    ''' <summary>
    ''' All three are declared As Object. With Option Strict On, a member cannot be called on them
    ''' directly. A call needs a cast to a concrete type or CallByName.
    ''' </summary>
    Dim OExcelList, OBookList, OSheetList As Object
    Dim IProcList, NColsList, NRowsList, IRecList As Integer

    'For Refs table
    Dim IDNoRefs, ILoadedRefs As Integer
    Public TblRefs As DataTable

    'For SchClubs table
    Dim IDNoSchClub, ILoadedSchClub As Integer
    Public TblSchClub As DataTable

    'For League table
    Dim IDNoLeagues, ILoadedLeagues As Integer
    Public TblLeagues As DataTable

    'For Teams table
    Dim IDNoTeams, ILoadedTeams As Integer
    Public TblTeams As DataTable

    'For Players table
    Dim IDNoPlayers, ILoadedPlayers As Integer
    Public TblPlayers As DataTable

    'For Sites table
    Dim IDNoSites, ILoadedSites As Integer
    Public TblSites As DataTable
    ''' <summary>
    ''' Both are Public Integers that start at 0.
    ''' </summary>
    Public MaxNumberRefs As Integer
    Public NRefs As Integer

    'For Games table
    Dim IDNoGames, ILoadedGames As Integer
    Public TblGames As DataTable
    ''' <summary>
    ''' Nothing until it is assigned, like strColumnsAsss below.
    ''' </summary>
    Dim strColumnsGames() As String

    'For Videos table
    Dim IDNoVideos, ILoadedVideos As Integer
    Public TblVideos As DataTable

    'For Asss table
    Dim IDNoAsss, ILoadedAsss As Integer
    ''' <summary>
    ''' Unlike the other Tbl fields this one is private, so only code in this class can reach it.
    ''' </summary>
    Dim TblAsss As DataTable
    ''' <summary>
    ''' Shared: one copy serves every formAllList instance. If two forms are open, each sees the
    ''' other's font, reader and file name.
    ''' </summary>
    Public Shared PrintFont As System.Drawing.Font
    ''' <summary>
    ''' A StreamReader keeps its file open until it is closed or disposed. Because the field is
    ''' Shared, the reader outlives any single form instance unless it is closed.
    ''' </summary>
    Public Shared FiletoPrint As StreamReader
    Public Shared PrintFilename As String
#End Region

#Region " Filter info "

    ''' <summary>
    ''' Starts at 0, and the arrays below start as Nothing.
    ''' </summary>
    Dim NumCombos As Integer 'number of combo boxes total
    Dim ActualFldNames() As String

#End Region

#Region " Module Variables & start of program (Form Load) "

#End Region

    Private components As System.ComponentModel.IContainer

End Class
