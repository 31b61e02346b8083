''' <summary>
''' Holds shared back and fore colour pairs for six day states: holiday, day off, leave, late, early
''' and undefined. Nothing here assigns them, so each starts as an empty Color.
''' </summary>
Module Module_ColorConFig
    Public BackColorConFig_Holiday As System.Drawing.Color
    Public ForeColorConFig_Holiday As System.Drawing.Color
    Public BackColorConFig_DayOff As System.Drawing.Color
    Public ForeColorConFig_DayOff As System.Drawing.Color
    Public BackColorConFig_Leave As System.Drawing.Color
    Public ForeColorConFig_Leave As System.Drawing.Color
    Public BackColorConFig_Late As System.Drawing.Color
    Public ForeColorConFig_Late As System.Drawing.Color
    Public BackColorConFig_Early As System.Drawing.Color
    Public ForeColorConFig_Early As System.Drawing.Color
    Public BackColorConFig_UnDefine As System.Drawing.Color
    Public ForeColorConFig_UnDefine As System.Drawing.Color

End Module
