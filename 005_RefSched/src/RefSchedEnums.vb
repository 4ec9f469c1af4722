''' <summary>
''' The lists of the All List form. The name (ToString) is the sheet name, file name and title of
''' an export, so the names matter. Declared in the order of the All List tabs.
''' </summary>
Public Enum Subject
    Refs
    SchoolClubs
    Leagues
    Teams
    Sites
    Games
    Assignments
    Players
End Enum

''' <summary>
''' Source of an import: another Ref Scheduler database (Access or SQL Server, opened as Dbo2),
''' an Excel workbook or a text file.
''' </summary>
Public Enum DSrc
    AccessSS
    Excel
    Text
End Enum

''' <summary>
''' What a block (RS_Blocks.Block_Subject) is about. The values are the formBlocks subject list
''' index + 1.
''' </summary>
Public Enum enumBlockSubject
    RefSubject = 1
    SchClubSubject = 2
    TeamSubject = 3
    GameSiteSubject = 4
End Enum

''' <summary>
''' Kind of a block (RS_Blocks.Block_Type). The values are the formBlocks type list index + 1.
''' </summary>
Public Enum enumBlockType
    Blocked = 1
    Preferred = 2
    NotPref = 3
End Enum
