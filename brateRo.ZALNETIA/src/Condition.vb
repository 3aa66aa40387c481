''' <summary>
''' Numeric codes for the kinds of condition operand and the logical, comparison, set, pattern and
''' null operators a condition can use.
''' </summary>
Public Enum enumConditionType As Integer
    tConst = 0
    tString = 1
    tSQLstring = 2
    tField = 3
    tDate = 4
    tArray = 5
    tConditionItem = 6
End Enum

Public Enum enumOperation As Integer
    opAND = 0
    opOR = 1
    opNOT = 2
    opLT = 3
    opLTE = 4
    opEQU = 5
    opNOTEQU = 6
    opGT = 7
    opGTE = 8
    opIN = 9
    opNOTIN = 10
    opLIKE = 11
    opNOTLIKE = 12
    opNULL = 13
    opNOTNULL = 14
End Enum
