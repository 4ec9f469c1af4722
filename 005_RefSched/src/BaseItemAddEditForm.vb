''' <summary>
''' The contract of the add/edit forms (refs, school/clubs, leagues, teams, sites, games,
''' assignments, players, videos): load the list and one item, step through it, check and save
''' the item, ask before leaving unsaved changes, and delete it.
''' </summary>
Public Interface BaseItemAddEditForm
    Sub Setup()
    Sub LoadItems()
    Sub LoadItem(ByVal Name As String)
    Function ChgItem() As Boolean
    Function ChkSave(ByRef Msg As String, ByRef bNotifyAsk As Boolean) As Boolean
    Function SaveItem() As Boolean
    Function AskSave(ByVal bAskSave As Boolean) As Boolean
    Sub ChkDelete()
    Sub DeleteItem()
    Sub NextItem()
    Sub PreviousItem()
    Property ShowItem() As Integer
End Interface
