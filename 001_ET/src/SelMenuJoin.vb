Option Strict Off
Option Explicit On

''' <summary>
''' Members that the shared selection menu (MDA.frmSelMenuS, with MDA's TitSrch and JALRIVIA's
''' frmAttrbutF/frmTitOrderF) calls on an element table. An ET table has no calculated elements,
''' no MDA button and no heading override.
''' </summary>
Partial Public Class clsETEleTab
    Public CalculationsOn As Boolean = False
    Public OverRideHeading As String = ""
    Public bMDABtnVisible As Boolean = False

    ''' <summary>
    ''' The menu shows the name level (display attribute NAtFlds + 1) through FullTitle.
    ''' </summary>
    Public Function FullTitle(ByRef IPos As Integer) As String
        Return FullName(IPos)
    End Function
End Class

Partial Public Class clsETEleTabs
    Public bFlagCalcsEntered As Boolean = False

    Public ReadOnly Property colEleTabs() As Collection
        Get
            Return ets
        End Get
    End Property
End Class
