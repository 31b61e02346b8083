''' <summary>
''' Holds three shared number settings as strings, each Nothing until assigned.
''' </summary>
Module Module_NumberConfig
    Public Config_TimeNumber As String
    Public Config_ZeroIsNull As String
    Public Config_NormalReal As String
End Module
