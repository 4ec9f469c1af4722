Namespace MDAccess
''' <summary>
''' The non-MDA ("pool") database that the program hosting clsMDA hands in as clsMDA.DBG. clsMDA
''' calls it only while IsMDA is False. Nothing in these libraries creates one; this is the contract
''' the host's class fulfils, with the members clsMDA calls. Dimensions and element positions are
''' 1-based as in clsMDA.
''' </summary>
Public Interface clsCIDB
    ReadOnly Property NDim() As Integer
    Function NElmt(ByVal IDim As Integer) As Integer
    Function Nse(ByVal IDim As Integer) As Integer
    Sub NseSet(ByVal IDim As Integer, ByVal IVal As Integer)
    Function Ise(ByVal IEle As Integer, ByVal IDim As Integer) As Integer
    Sub IseSet(ByVal IElePos As Integer, ByVal IDim As Integer, ByVal IEleSet As Integer)
    Sub IsefSet(ByVal IEle As Integer, ByVal IDim As Integer, ByVal ISet As Integer)
    Function IseDBP(ByVal IEle As Integer, ByVal IDim As Integer) As Integer
    Function Etit(ByVal IEle As Integer, ByVal IDim As Integer) As String
    Function EtitDBP(ByVal IEle As Integer, ByVal IDim As Integer) As String
    Function Display(ByVal IEle As Integer, ByVal IDim As Integer) As String
    Sub DbReadByPos(ByRef IEP() As Integer, ByRef Valu As Double)
End Interface
End Namespace
