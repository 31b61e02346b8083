''' <summary>
''' Holds four edition flags: attendance is on, and all three payroll levels are off.
''' </summary>
Module Var_SoftwareConFig

    Public ConFig_Attendance As Boolean = True
    Public ConFig_PayRollLite As Boolean = False
    Public ConFig_PayRollStandard As Boolean = False
    Public ConFig_PayRollFull As Boolean = False

End Module
