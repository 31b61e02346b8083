''' <summary>
''' Shared export settings used by any form. Nothing here sets defaults, so the tables stay Nothing
''' until assigned.
''' </summary>
Module Module_ExportOption
    Public Export_Datatable As DataTable
    Public Export_FieldTable As DataTable 'keep tag of field used on export file
    Public Export_FieldTableNum As Integer ' count only field used for export data
    Public Export_LineGap As String
    Public Export_LineQoute As String
    Public Export_LineGapCnt As Integer

    Public Export_UseHeader As Boolean
    Public Export_FixLength As Boolean
    Public Export_CutPointValue As Boolean
    Public Export_Version As Integer
    Public FFHeaderShiftSentValue As String

End Module
