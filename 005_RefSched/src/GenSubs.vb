Namespace Global.GenSubs

    ''' <summary>
    ''' The shared helpers RefSched imports as GenSubs.GSubs are EvroVan's GSubs (Sing, SingPlrl,
    ''' Plrl, FixSQLConst, FileParts, RmvExt, AddExt, GetFileName, PutFileName, GetFolderName,
    ''' GetSelm, SortCWB, SrchCL). clsGlobals.GS makes an instance.
    ''' </summary>
    Public Class GSubs
        Inherits EvroVan.GSubs
    End Class

End Namespace
