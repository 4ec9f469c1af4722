Option Strict Off
Option Explicit On

' The enums that callers compare clsDBAccessInfo's codes with. eDatabaseType and
' eSqlServerAuthorization sit in GSubs, where files importing EvroVan.GSubs find them.
Partial Public Class GSubs
    Public Enum eDatabaseType
        Access = 1
    End Enum

    Public Enum eSqlServerAuthorization
        WindowsAuth = 1
    End Enum
End Class

' ITablesViews of clsDbo.GetSSDatabaseTablesViews: 1 = user (base) tables.
Public Enum eUserTypes
    User = 1
End Enum

' MDA property (column) types: 1 = string.
Public Enum ePropertyTypes
    eString = 1
End Enum
