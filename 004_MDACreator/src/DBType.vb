''' <summary>
''' Data source type code kept in clsDBAccessInfo.IDatabaseType: 3 is an Excel worksheet read
''' through the Access (Jet/ACE) provider. Declared here, as an imported DBType would clash with
''' System.Data.DbType.
''' </summary>
Public Enum DBType
    DBTYP_ACCESSXL = 3
End Enum
