' Declares the state fields and the control fields for one part of a partial Windows Forms class.
' No procedures appear in this part. Option Explicit On requires every variable used in this part
' to be declared first. Every control field is declared WithEvents, so handler procedures in the
' class can bind to its events through Handles clauses. The text boxes come in numbered rows from
' 1 to 10, for first name, last name and e-mail and separately for org name, and no array or
' collection of them is declared, so each box is a separate field.
Option Explicit On

Imports GenSubs
Imports RSLibrary.Ref
Imports System.Math
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Imports GS = GenSubs.modGeneral
Imports SS = GenSubs.modSpreadsheet
Imports SC = GenSubs.modStringCollection

Partial Public Class formQuickAdd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This field is Public, unlike the other state fields, so code outside the form can read or
    ''' set it, and as an Integer it starts at zero until assigned.
    ''' </summary>
    Public IError As Integer
    ''' <summary>
    ''' In VB.NET the trailing As String applies to every name in the list, so all eight fields are
    ''' String and each starts as Nothing until assigned.
    ''' </summary>
    Dim Sql, Sel, Fld, Whr, Frm, Ord, Grp, Lnk As String
    ''' <summary>
    ''' Both fields are Integer and start at zero until assigned.
    ''' </summary>
    Dim IWidth, IHeight As Integer
    Dim ILoaded As Integer
    ''' <summary>
    ''' Both names are typed Date, so each holds the Date type's default value until code assigns
    ''' it.
    ''' </summary>
    Dim dy, d2 As Date
    ''' <summary>
    ''' Because the field is WithEvents, assigning a new instance to it moves any Handles-bound
    ''' handlers to the new object.
    ''' </summary>
    Friend WithEvents ilAllView As System.Windows.Forms.ImageList
    Friend WithEvents btnRefsClear As System.Windows.Forms.Button
    Friend WithEvents AsssTab As System.Windows.Forms.TabPage
    Friend WithEvents SF1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SitesTab As System.Windows.Forms.TabPage
    Friend WithEvents PlayersTab As TabPage
    Friend WithEvents gbAddRefs As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The rows are declared from 10 down to 1, and each row groups a number label with first-name,
    ''' last-name and e-mail boxes that share the row's suffix.
    ''' </summary>
    Friend WithEvents lblNumber10 As System.Windows.Forms.Label
    Friend WithEvents txtEmail10 As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName10 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName10 As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber9 As System.Windows.Forms.Label
    Friend WithEvents txtEmail9 As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName9 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName9 As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber8 As System.Windows.Forms.Label
    Friend WithEvents txtEmail8 As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName8 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName8 As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber7 As System.Windows.Forms.Label
    Friend WithEvents txtEmail7 As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName7 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName7 As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber6 As System.Windows.Forms.Label
    Friend WithEvents txtEmail6 As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName6 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName6 As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber5 As System.Windows.Forms.Label
    Friend WithEvents txtEmail5 As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName5 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName5 As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber4 As System.Windows.Forms.Label
    Friend WithEvents txtEmail4 As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName4 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName4 As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber3 As System.Windows.Forms.Label
    Friend WithEvents txtEmail3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName3 As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber2 As System.Windows.Forms.Label
    Friend WithEvents txtEmail2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName2 As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber1 As System.Windows.Forms.Label
    Friend WithEvents txtEmail1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName1 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    ''' <summary>
    ''' Each of the ten org-name boxes is declared after a label field, but the labels are numbered
    ''' Label9 to Label18 independently of the box suffixes, so Label9 precedes txtOrgName10.
    ''' </summary>
    Friend WithEvents gbAddOrgs As GroupBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtOrgName10 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtOrgName9 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtOrgName8 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtOrgName7 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtOrgName6 As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtOrgName5 As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txtOrgName4 As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtOrgName3 As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtOrgName2 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtOrgName1 As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    ''' <summary>
    ''' Along with btnRefsClear, this is one of the two buttons declared in this part.
    ''' </summary>
    Friend WithEvents Button1 As Button

End Class
