' Defines the calculation kinds as an enum with fixed integer codes.
Namespace MDA
Public Enum CalcType
    Aggregation = 1
    Subtraction = 2
    SumAtribute = 3
    Share = 4
    PercentDifference = 5
    SumAllSelected = 6
    AccumAnElement = 7
    PercentDifferencePerviousPeriod = 8
    ''' <summary>
    ''' No member has the value 9, so the codes jump from 8 to 10.
    ''' </summary>
    SumAtributeCombos = 10
    Multilply = 11
    Division = 12
End Enum


End Namespace
