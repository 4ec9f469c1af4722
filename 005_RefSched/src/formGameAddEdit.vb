Partial Public Class formGameAddEdit
    Inherits System.Windows.Forms.Form
    Implements BaseItemAddEditForm
    Public fMain As formMain
    ''' <summary>
    ''' The As clause applies to both names, so G and curItem are both clsGame and both start as
    ''' Nothing.
    ''' </summary>
    Private G, curItem As clsGame 'Current Game object.
    Private bAskSave As Boolean 'to ask the user if he wants to save the record.
    ''' <summary>
    ''' Stays False until set, so code can tell whether the form has finished loading.
    ''' </summary>
    Public bLoaded As Boolean = False 'Form loading.
    ''' <summary>
    ''' Public so code outside the form can set it before the Load event runs.
    ''' </summary>
    Public bGameLoaded As Boolean = False 'A Game record has been loaded - set to true in the code which loads a Game before the _Load event.
    Private LastCount As Integer
    Private J As Integer
    ''' <summary>
    ''' Both cmb and cmb2 are ComboBox references and start as Nothing.
    ''' </summary>
    Private cmb, cmb2 As ComboBox

    Private dtGameDateTime As Date
    Private bMailAll As Boolean
    Private bTextChanged As Boolean

    ''' <summary>
    ''' Both IDs are Integer and stay 0 until a value is assigned.
    ''' </summary>
    Private Home_ID, Visitor_ID As Integer

    Private NumberRefs As Integer
    ''' <summary>
    ''' With an upper bound of 6, each array has seven slots (0 to 6), enough for six referees
    ''' counted from either 0 or 1. AssRefs, NotfRefs, ConfRefs, RemdRefs, PaidRefs and Pay all
    ''' share this bound, so one slot index reaches the same referee in each; resize them together.
    ''' </summary>
    Private AssRefs(6) As Integer ' Ref ID's.
    Private NotfRefs(6) As Boolean ' have they been notified.
    Private ConfRefs(6) As Boolean ' have they confirmed.
    Private RemdRefs(6) As Boolean
    Private PaidRefs(6) As Boolean
    ''' <summary>
    ''' Pay is held as Double, one amount per referee slot.
    ''' </summary>
    Private Pay(6) As Double
    Private MenuType As String = "Games"
    Private bRefsLoaded As Boolean = False
    ''' <summary>
    ''' Starts False, so a newly opened game has no pending change for the referees.
    ''' </summary>
    Private bEssentialChange As Boolean = False ' change which must alert the refs and clear the confirmation checkboxes.

    ''' <summary>
    ''' Created with the form, so it is never Nothing. A Visual Basic Collection is indexed from 1,
    ''' not 0.
    ''' </summary>
    Public RefsToMail As New Collection
    Private bREChecked As Boolean = False
    Friend WithEvents cmbRefClass As Windows.Forms.ComboBox
    Friend WithEvents Label20 As Windows.Forms.Label
    Public bUnAvailRefAssignedInformed As Boolean = False
    ''' <summary>
    ''' Defaults to "All" until another class is chosen.
    ''' </summary>
    Public SelClass As String = "All"
    Public bDefHRFeeChg As Boolean = False
    Friend WithEvents txtPay4 As Windows.Forms.TextBox
    Friend WithEvents txtPay3 As Windows.Forms.TextBox
    Friend WithEvents txtPay2 As Windows.Forms.TextBox
    Friend WithEvents txtPay1 As Windows.Forms.TextBox
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents txtPay6 As Windows.Forms.TextBox
    Friend WithEvents txtPay5 As Windows.Forms.TextBox

    Friend WithEvents ddlGameType As Windows.Forms.ComboBox
    Friend WithEvents Label12 As Windows.Forms.Label
    Public bDefRefFeeChg As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Kept after InitializeComponent, because before it every WithEvents control field on this
        ' form is still Nothing.
        Position()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The components container is released only on an explicit Dispose. It is Nothing when the
        ' designer created no components, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on both paths, whatever the disposing flag.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpGameTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnEMR1 As System.Windows.Forms.Button
End Class
