' Turns a data table into a delimited or fixed-width text file. Its layout comes from a second
' table of column definitions, one definition row per output field. ExportToFile, ExportToFile_SUM
' and AutoExportToFile2 share one per-field pipeline: read the definition, fetch and format the
' value, pad or cut it with FixLengthData, apply replacement pairs, wrap it in separators, and
' build a caption line during the first data row only. The finished text goes to disk through
' WriteToFile or AutoWriteToFile2, which choose the encoding. AutoExportToFile writes a single
' punch record to its own small file, and ExportToDBF builds a dBASE file of daily hour totals in
' an ITD table made by GetItdDataSet.
Imports System.Text
Imports System.IO
Imports System.Globalization
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports ObnoLio.SytaToDatabase
Imports TeamNet.Data.FileExport
Imports System.Data.OleDb



Namespace SytaToIO
''' <summary>
''' Holds only shared members and keeps no state of its own. Each export takes its settings from its
''' arguments and from program-wide values such as Var_AttTransactionExportPath and Var_Grobal.
''' </summary>
Public Class Export
    ''' <summary>
    ''' Writes one line per row of DT_Export. Each line is built from every DT_Column row whose
    ''' Export_CaptionOrder is above zero, in the order DT_Column holds them; the order value
    ''' filters but does not sort. With ShowCaption set, a caption line comes before the first data
    ''' line. The whole text is built in memory and then written in one call, appended or
    ''' overwritten according to ExportAppend.
    ''' </summary>
    Public Shared Sub ExportToFile(ByVal DT_Export As DataTable, ByVal DT_Column As DataTable, ByVal FileType As String, _
        ByVal FilePath As String, ByVal FileCulture As String, ByVal OpenFileAfter As Boolean, ByVal ShowCaption As Boolean, _
        ByVal DosType As Boolean, ByVal EncodeString As String, ByVal ExportAppend As Boolean)
        Dim ExportData As String = String.Empty


        If DT_Export IsNot Nothing Then
            Dim CaptionText As String
            Dim FieldValue As String
            Dim NumberValue As Double
            Dim CaptionBuffer As String = Nothing
            Dim CaptionFirst As Boolean = False

            ' Separator and text wrapper settings are stored with one extra character at each end,
            ' which the output code strips with Mid. The two separator settings also accept the
            ' literal word TAB.
            Dim SepF_Prefix As String
            Dim SepF_Suffix As String
            Dim Text_Prefix As String
            Dim TextF_Suffix As String
            Dim TextReplace As String
            ' An Export_Length of zero or less, or DBNull, turns fixed width off for both the
            ' field and its caption.
            Dim LengthF As Integer
            Dim Alignment As String
            Dim BlankFill As String
            Dim TextStyle As String
            Dim TextFormat As String
            Dim DateValue As DateTime

            ' ExportLine and ExportCaptionLine hold one field, ExportBuffer and
            ' ExportCaptionBuffer gather one data row and the caption row, and
            ' ExportCaptionAllBuffer gathers the text of the whole file.
            Dim ExportLine As String = String.Empty
            Dim ExportBuffer As String = String.Empty
            Dim ExportCaptionBuffer As String = String.Empty
            Dim ExportCaptionLine As String = String.Empty
            Dim ExportCaptionAllBuffer As String = String.Empty

            ' Read Data
            For Each row1 As DataRow In DT_Export.Rows
                ' Reset for every data row. The caption buffer needs no reset because it is filled
                ' only while ShowCaption is still True, which is during the first row.
                ExportBuffer = String.Empty

                ' Read Culum
                For Each row2 As DataRow In DT_Column.Rows
                    ' Definitions with an order of zero or less are skipped completely, so neither
                    ' their value nor their caption is written. CInt throws on a DBNull order.
                    If CInt(row2("Export_CaptionOrder")) > 0 Then
                        ' IIf evaluates both branches before choosing. That is harmless here
                        ' because reading a DBNull item does not throw, and the assignment
                        ' converts the chosen object to the variable's type.
                        SepF_Prefix = IIf(IsDBNull(row2("Export_SepPrefix")), "", row2("Export_SepPrefix"))
                        SepF_Suffix = IIf(IsDBNull(row2("Export_SepSuffix")), "", row2("Export_SepSuffix"))
                        Text_Prefix = IIf(IsDBNull(row2("Export_TextPrefix")), "", row2("Export_TextPrefix"))
                        TextF_Suffix = IIf(IsDBNull(row2("Export_TextSuffix")), "", row2("Export_TextSuffix"))
                        LengthF = IIf(IsDBNull(row2("Export_Length")), 0, row2("Export_Length"))
                        Alignment = IIf(IsDBNull(row2("Export_Alignment")), "", row2("Export_Alignment"))
                        BlankFill = IIf(IsDBNull(row2("Export_BlankFill")), "", row2("Export_BlankFill"))
                        ' A missing style falls back to a day-month-year time pattern, and a
                        ' missing format falls back to Text, which leaves the value as read.
                        TextStyle = IIf(IsDBNull(row2("Export_TextStyle")), "dd/MM/yyyy HH:mm:ss", row2("Export_TextStyle"))
                        TextFormat = IIf(IsDBNull(row2("Export_TextFormat")), "Text", row2("Export_TextFormat"))
                        TextReplace = IIf(IsDBNull(row2("Export_Replace")), "", row2("Export_Replace"))
                        ' Export_FieldName must name a column of DT_Export, or Item throws. DBNull
                        ' becomes an empty string, and any other value is turned into text under
                        ' the current culture.
                        FieldValue = IIf(IsDBNull(row1.Item(row2("Export_FieldName"))), "", row1.Item(row2("Export_FieldName")))

                        '----- Caption
                        If ShowCaption Then
                            ' The stored caption text goes through LangText before any padding,
                            ' and the result is what the caption line shows.
                            CaptionText = LangText(IIf(IsDBNull(row2("Export_CaptionText")), "", row2("Export_CaptionText")))
                        End If

                        '----- Text With Number
                        Select Case TextFormat
                            ' Text, and any format other than Number or Date, passes the value
                            ' through unchanged.
                            Case "Text"

                            Case "Number"
                                ' The string converts to Double under the current culture. An
                                ' empty field (from DBNull) or non-numeric text throws here and
                                ' ends the export before anything is written.
                                NumberValue = FieldValue
                                If TextStyle = "HH:mm" Then
                                    FieldValue = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(NumberValue)
                                Else
                                    ' A style that starts with HH but is not exactly HH:mm treats
                                    ' the value as minutes and prints hours, using the rest of the
                                    ' style as a numeric format. For example, 90 with style HH0.00
                                    ' becomes 1.5, printed as 1.50 with the current culture's
                                    ' decimal mark.
                                    If Mid(TextStyle, 1, 2) = "HH" Then
                                        FieldValue = (NumberValue / 60).ToString(Mid(TextStyle, 3))
                                    Else
                                        ' Any other style is an ordinary .NET numeric format
                                        ' string; for example, 0.00 prints 7 as 7.00.
                                        FieldValue = NumberValue.ToString(TextStyle)
                                    End If
                                End If

                            Case "Date"
                                ' The value is parsed, printed to whole seconds and parsed again,
                                ' both times with the current culture, so fractions of a second
                                ' are dropped. It is then printed with TextStyle under
                                ' FileCulture, which must be a valid culture name or the
                                ' CultureInfo constructor throws.
                                DateValue = CDate(CDate(FieldValue).ToString("dd/MM/yyyy HH:mm:ss"))
                                FieldValue = DateValue.ToString(TextStyle, New CultureInfo(FileCulture))

                        End Select


                        '----- Fix character length
                        If LengthF > 0 Then
                            ' BlankFill also carries one wrapper character at each end, and
                            ' FixLengthData uses only the first character between them as the pad.
                            ' With Export_Length 5, Right alignment and a middle of 0, the value
                            ' 42 becomes 00042, and a 7-character value is cut to its first 5.
                            FieldValue = FixLengthData(FieldValue, LengthF, Alignment, Mid(BlankFill, 2, Math.Max(BlankFill.Length - 2, 0)))

                            ' For Caption
                            If ShowCaption Then CaptionText = FixLengthData(CaptionText, LengthF, Alignment, " ")
                        End If

                        '----- Replace text
                        If (Mid(TextReplace, 2, Math.Max(TextReplace.Length - 2, 0)) <> "") Then
                            ' The rules are split on '<'. Each non-empty piece loses its first
                            ' character, and the rest is split on commas into old=new pairs. A
                            ' piece [A=B,C=D gives the pairs A=B and C=D, so every A becomes B and
                            ' then every C becomes D. Pairs without exactly one '=' are ignored.
                            ' Rules run after padding, so a replacement of a different length
                            ' changes the field width.
                            Dim Replace1 As String() = TextReplace.Split("<")
                            Dim Replace1_KeyValue As String
                            Dim Replace2 As String()
                            Dim ReplaceP As String

                            If (Replace1.Length > 0) Then
                                For n As Integer = 0 To Replace1.Length - 1
                                    Replace1_KeyValue = Nothing
                                    ReplaceP = Nothing

                                    If Replace1(n) <> "" Then
                                        ReplaceP = Mid(Replace1(n), 2, Replace1(n).Length - 1)
                                        Replace2 = ReplaceP.Split(",")
                                        For m As Integer = 0 To Replace2.Length - 1
                                            Replace1_KeyValue = Replace2(m)

                                            ' Find Replace Pattern
                                            Dim RK() As String = Replace1_KeyValue.Split("=")
                                            If RK.Length = 2 Then
                                                ' String.Replace matches ordinally and is
                                                ' case-sensitive. A pair with nothing before the '='
                                                ' passes an empty old value, which throws.
                                                FieldValue = FieldValue.Replace(RK(0), RK(1))
                                            End If
                                        Next

                                    End If
                                Next
                            End If
                        End If

                        ' Export normal
                        Dim SW As New StringBuilder

                        ' All three file types wrap the value the same way: separator prefix, text
                        ' prefix, value, text suffix, separator suffix. Excel adds a tab and CSV a
                        ' comma after every field, including the last, so those lines end with a
                        ' delimiter. Text adds nothing, and an unknown FileType leaves the field
                        ' empty.
                        If FileType = "Text" Then
                            ' Only settings longer than two characters take effect, so an empty
                            ' setting or a bare pair of wrapper characters adds nothing. TAB has
                            ' three characters and is caught before the strip.
                            If SepF_Prefix.Length > 2 Then
                                If SepF_Prefix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    ' Mid drops the first and last characters, so a stored value
                                    ' of [;] yields ;.
                                    SW.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                End If
                            End If

                            ' The text prefix and suffix follow the same strip rule but have no
                            ' TAB keyword, so a stored TAB here is written as A.
                            If Text_Prefix.Length > 2 Then SW.Append(Mid(Text_Prefix, 2, Text_Prefix.Length - 2))

                            SW.Append(FieldValue)  ' Field Value

                            If TextF_Suffix.Length > 2 Then SW.Append(Mid(TextF_Suffix, 2, TextF_Suffix.Length - 2))

                            If SepF_Suffix.Length > 2 Then
                                If SepF_Suffix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                End If
                            End If
                        ElseIf FileType = "Excel" Then
                            If SepF_Prefix.Length > 2 Then
                                If SepF_Prefix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                End If
                            End If

                            If Text_Prefix.Length > 2 Then SW.Append(Mid(Text_Prefix, 2, Text_Prefix.Length - 2))

                            SW.Append(FieldValue)  ' Field Value

                            If TextF_Suffix.Length > 2 Then SW.Append(Mid(TextF_Suffix, 2, TextF_Suffix.Length - 2))

                            If SepF_Suffix.Length > 2 Then
                                If SepF_Suffix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                End If
                            End If
                            ' Excel output is tab-separated text, not a workbook. This tab closes
                            ' each field whatever the separator settings are.
                            SW.Append(vbTab)
                        ElseIf FileType = "CSV" Then
                            If SepF_Prefix.Length > 2 Then
                                If SepF_Prefix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                End If
                            End If

                            If Text_Prefix.Length > 2 Then SW.Append(Mid(Text_Prefix, 2, Text_Prefix.Length - 2))

                            SW.Append(FieldValue)  ' Field Value

                            If TextF_Suffix.Length > 2 Then SW.Append(Mid(TextF_Suffix, 2, TextF_Suffix.Length - 2))

                            If SepF_Suffix.Length > 2 Then
                                If SepF_Suffix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                End If
                            End If
                            ' Values are neither quoted nor escaped, so a comma inside a value,
                            ' prefix or suffix adds a column in the CSV output.
                            SW.Append(",")
                        End If

                        ExportLine = SW.ToString

                        ' Caption Export
                        If ShowCaption Then

                            ' The caption field uses the same separators and closing delimiter as
                            ' the value, but not the text prefix or suffix. Captions and values
                            ' therefore line up column by column only when those wrappers are
                            ' empty.
                            Dim SWC As New StringBuilder

                            If FileType = "Text" Then
                                If SepF_Prefix.Length > 2 Then
                                    If SepF_Prefix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                    End If
                                End If

                                ' Caption
                                SWC.Append(CaptionText)

                                If SepF_Suffix.Length > 2 Then
                                    If SepF_Suffix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                    End If
                                End If
                            ElseIf FileType = "Excel" Then
                                If SepF_Prefix.Length > 2 Then
                                    If SepF_Prefix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                    End If
                                End If

                                ' Caption
                                SWC.Append(CaptionText)

                                If SepF_Suffix.Length > 2 Then
                                    If SepF_Suffix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                    End If
                                End If

                                SWC.Append(vbTab)
                            ElseIf FileType = "CSV" Then
                                If SepF_Prefix.Length > 2 Then
                                    If SepF_Prefix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                    End If
                                End If

                                ' Caption
                                SWC.Append(CaptionText)

                                If SepF_Suffix.Length > 2 Then
                                    If SepF_Suffix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                    End If
                                End If

                                SWC.Append(",")
                            End If

                            ExportCaptionLine = SWC.ToString
                        End If


                        ' Fields are joined in definition order with nothing added between them.
                        ' Every delimiter comes from the settings or from the per-type closing
                        ' character.
                        ExportBuffer += ExportLine
                        If ShowCaption Then ExportCaptionBuffer += ExportCaptionLine
                    End If

                Next

                ' Add caption
                If ShowCaption Then
                    ' The caption line is added only once. ShowCaption is cleared after the first
                    ' data row, so later rows skip every caption step.
                    ExportCaptionAllBuffer += ExportCaptionBuffer
                    ' With DosType set, no line breaks are written, so the caption and all rows
                    ' run together on one line unless the separators supply breaks.
                    If DosType = False Then ExportCaptionAllBuffer += Environment.NewLine
                End If

                ExportCaptionAllBuffer += ExportBuffer
                If DosType = False Then ExportCaptionAllBuffer += Environment.NewLine
                ' ShowCaption is a ByVal copy, so clearing it here does not change the caller's
                ' value.
                ShowCaption = False
            Next

            ExportData += ExportCaptionAllBuffer

            ' With ExportAppend set, the text is added to the end of an existing file, including a
            ' fresh caption line when ShowCaption was set.
            WriteToFile(FilePath, ExportData, EncodeString, ExportAppend)

            ' Process.Start with a file path opens the file in whatever program the shell
            ' associates with its extension.
            If OpenFileAfter Then
                'Open after export
                Process.Start(FilePath)
            End If
        Else
            ' Only a null DT_Export is refused here. A null DT_Column or a missing field column
            ' throws from inside the loops instead.
            Throw New Exception("Please set data table")
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Maps EncodeFile to a text encoding and writes value to FileName, appending when AppendFlag
    ''' is set. Exceptions such as a missing folder or a locked file reach the caller.
    ''' </summary>
    Private Shared Sub WriteToFile(ByVal FileName As String, ByVal value As String, ByVal EncodeFile As String, ByVal AppendFlag As Boolean)
        Dim Econding As Encoding = System.Text.Encoding.Unicode


        ' Only the part after the slash decides the encoding: ASCII/Unicode writes UTF-16 and
        ' Unicode/ASCII writes ASCII. Any unknown string keeps the UTF-16 default. ASCII writes
        ' each non-ASCII character as a question mark.
        Select Case EncodeFile
            Case "ASCII/ASCII"
                Econding = Encoding.ASCII
            Case "ASCII/Unicode"
                Econding = Encoding.Unicode
            Case "Unicode/Unicode"
                Econding = Encoding.Unicode
            Case "Unicode/ASCII"
                Econding = Encoding.ASCII
            Case "UTF8/UTF8"
                Econding = Encoding.UTF8
        End Select

        ' The trimmed length is used as a Boolean, so a blank or all-space name writes nothing and
        ' returns without error.
        If FileName.Trim.Length Then
            ' StreamWriter creates the file if it is absent. For UTF-16 and UTF-8 it writes a byte
            ' order mark only when the file starts out empty, so appending to an existing file
            ' adds no second mark.
            Dim fs As System.IO.StreamWriter = New IO.StreamWriter(FileName, AppendFlag, Econding)

            fs.Write(value)
            fs.Flush()
            fs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same layout rules as ExportToFile but always overwrites the file, and adds two
    ''' special field names. Loop_Day writes Day01, Day02 and so on for as long as DT_Export has
    ''' such columns, with day/month captions from Var_Grobal.Var_ExportDate. Loop_Leave writes
    ''' Leave01 to Leave20 and skips every leave slot that has no name. Leave names come from
    ''' ATT_Header_LeaveLimit, read once before any row.
    ''' </summary>
    Public Shared Sub ExportToFile_SUM(ByVal DT_Export As DataTable, ByVal DT_Column As DataTable, ByVal FileType As String, _
        ByVal FilePath As String, ByVal FileCulture As String, ByVal OpenFileAfter As Boolean, ByVal ShowCaption As Boolean, _
        ByVal DosType As Boolean, ByVal EncodeString As String)
        Dim ExportData As String = String.Empty

        If DT_Export IsNot Nothing Then
            Dim CaptionText As String
            Dim FieldValue As String
            Dim NumberValue As Double
            Dim DT_HeaderLeaveLimit As DataTable
            Dim ReadOnlyStatus As Boolean

            Dim CaptionBuffer As String = Nothing
            Dim CaptionFirst As Boolean = False

            Dim SepF_Prefix As String
            Dim SepF_Suffix As String
            Dim Text_Prefix As String
            Dim TextF_Suffix As String
            Dim TextReplace As String
            Dim LengthF As Integer
            Dim Alignment As String
            Dim BlankFill As String
            Dim TextStyle As String
            Dim TextFormat As String
            Dim DateValue As DateTime
            ' Twenty slots, indexes 0 to 19, one for each of Leave01 to Leave20. A slot left as
            ' Nothing marks that leave column as hidden.
            Dim ListLeaveName(19) As String

            Dim ExportLine As String = String.Empty
            Dim ExportBuffer As String = String.Empty
            Dim ExportCaptionBuffer As String = String.Empty
            Dim ExportCaptionLine As String = String.Empty
            Dim ExportCaptionAllBuffer As String = String.Empty

            ' Read leave name
            DT_HeaderLeaveLimit = Nothing
            ' The loop below reads whatever table this call leaves in DT_HeaderLeaveLimit, ordered
            ' by HeaderShift_Order. If it stays Nothing, the For Each throws.
            QuerySelectCommand.GetTable("*", "ATT_Header_LeaveLimit", " ORDER BY HeaderShift_Order ASC", DT_HeaderLeaveLimit, ReadOnlyStatus)

            For Each Rowt As DataRow In DT_HeaderLeaveLimit.Rows
                ' Only headers with an ID above 2 and a status of -1 name a leave column. ID n
                ' goes to slot n-3, so ID 3 names Leave01 and ID 22 names Leave20, while an ID
                ' above 22 falls outside the array and throws. A later header with the same ID
                ' overwrites the earlier name.
                If CInt(Rowt("HeaderShift_ID")) > 2 And CInt(Rowt("HeaderShift_Status")) = -1 Then
                    ListLeaveName(Rowt("HeaderShift_ID") - 3) = LangText(Rowt("HeaderShift_Name"))
                End If
            Next

            ' Read Data
            For Each row1 As DataRow In DT_Export.Rows
                ExportBuffer = String.Empty

                ' Read Culum
                For Each row2 As DataRow In DT_Column.Rows
                    If CInt(row2("Export_CaptionOrder")) > 0 Then
                        SepF_Prefix = IIf(IsDBNull(row2("Export_SepPrefix")), "", row2("Export_SepPrefix"))
                        SepF_Suffix = IIf(IsDBNull(row2("Export_SepSuffix")), "", row2("Export_SepSuffix"))
                        Text_Prefix = IIf(IsDBNull(row2("Export_TextPrefix")), "", row2("Export_TextPrefix"))
                        TextF_Suffix = IIf(IsDBNull(row2("Export_TextSuffix")), "", row2("Export_TextSuffix"))
                        LengthF = IIf(IsDBNull(row2("Export_Length")), 0, row2("Export_Length"))
                        Alignment = IIf(IsDBNull(row2("Export_Alignment")), "", row2("Export_Alignment"))
                        BlankFill = IIf(IsDBNull(row2("Export_BlankFill")), "", row2("Export_BlankFill"))
                        TextStyle = IIf(IsDBNull(row2("Export_TextStyle")), "dd/MM/yyyy HH:mm:ss", row2("Export_TextStyle"))
                        TextFormat = IIf(IsDBNull(row2("Export_TextFormat")), "Text", row2("Export_TextFormat"))
                        TextReplace = IIf(IsDBNull(row2("Export_Replace")), "", row2("Export_Replace"))

                        '----- Read field

                        Dim LoopCol As Integer = 0
' Re-entry point for the loop columns. LoopCol is declared before this label, so it starts at 0
' for each definition and keeps counting across jumps. Each jump back reruns formatting, padding,
' replacement and output for the next numbered column under the same definition settings.
Another_Step:
                        ' Cleared on every pass, so the value read by the probe at the end of the
                        ' previous pass is thrown away and read again below.
                        FieldValue = ""
                        If row2("Export_FieldName") = "Loop_Day" Then
                            LoopCol = LoopCol + 1
                            ' The #00 format gives two digits, so pass 1 reads Day01 and pass 12
                            ' reads Day12. Day01 must exist or this line throws; later columns are
                            ' checked by the probe before any jump.
                            FieldValue = IIf(IsDBNull(row1.Item("Day" & LoopCol.ToString("#00"))), "", row1.Item("Day" & LoopCol.ToString("#00")))
                        ElseIf row2("Export_FieldName") = "Loop_Leave" Then
                            LoopCol = LoopCol + 1
                            ' Past Leave20 this definition is finished, and the loop moves on to
                            ' the next definition.
                            If LoopCol > 20 Then Continue For
                            ' A slot with no name skips that leave: the jump raises LoopCol
                            ' without writing anything, so hidden leave columns leave no gap in
                            ' the output.
                            If ListLeaveName(LoopCol - 1) = Nothing And LoopCol <= 20 Then
                                GoTo Another_Step
                            ElseIf LoopCol <= 20 Then
                                FieldValue = IIf(IsDBNull(row1.Item("Leave" & LoopCol.ToString("#00"))), "", row1.Item("Leave" & LoopCol.ToString("#00")))
                            End If
                        Else
                            ' Ordinary fields are read as in ExportToFile and keep LoopCol at 0.
                            FieldValue = IIf(IsDBNull(row1.Item(row2("Export_FieldName"))), "", row1.Item(row2("Export_FieldName")))

                        End If

                        '----- Caption
                        If ShowCaption Then
                            If row2("Export_FieldName") = "Loop_Day" Then
                                ' The caption for day n is the n-th entry of
                                ' Var_Grobal.Var_ExportDate printed as day/month, so that list
                                ' needs at least as many dates as there are Day columns.
                                CaptionText = Var_Grobal.Var_ExportDate(LoopCol - 1).ToString("dd/MM")
                            ElseIf row2("Export_FieldName") = "Loop_Leave" Then
                                If LoopCol <= 20 Then
                                    If ListLeaveName(LoopCol - 1) = Nothing And LoopCol <= 20 Then
                                        GoTo Another_Step
                                    ElseIf LoopCol <= 20 Then
                                        ' The stored name already went through LangText when it
                                        ' was read, and it passes through LangText again here.
                                        CaptionText = LangText(ListLeaveName(LoopCol - 1))
                                    End If
                                End If
                            Else
                                CaptionText = LangText(IIf(IsDBNull(row2("Export_CaptionText")), "", row2("Export_CaptionText")))
                            End If
                        End If

                        '----- Text With Number
                        Select Case TextFormat
                            Case "Text"

                            Case "Number"
                                ' Numbers convert as in ExportToFile, so an empty Day or Leave
                                ' value throws here.
                                NumberValue = FieldValue
                                If TextStyle = "HH:mm" Then
                                    FieldValue = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(NumberValue)
                                Else
                                    If Mid(TextStyle, 1, 2) = "HH" Then
                                        FieldValue = (NumberValue / 60).ToString(Mid(TextStyle, 3))
                                    Else
                                        FieldValue = NumberValue.ToString(TextStyle)
                                    End If
                                End If

                            Case "Date"
                                DateValue = CDate(CDate(FieldValue).ToString("dd/MM/yyyy HH:mm:ss"))
                                FieldValue = DateValue.ToString(TextStyle, New CultureInfo(FileCulture))

                        End Select


                        '----- Fix character length
                        If LengthF > 0 Then
                            FieldValue = FixLengthData(FieldValue, LengthF, Alignment, Mid(BlankFill, 2, Math.Max(BlankFill.Length - 2, 0)))

                            ' For Caption
                            If ShowCaption Then CaptionText = FixLengthData(CaptionText, LengthF, Alignment, " ")
                        End If

                        '----- Replace text
                        If (Mid(TextReplace, 2, Math.Max(TextReplace.Length - 2, 0)) <> "") Then
                            ' Replacement rules apply to every numbered column that a loop
                            ' definition produces, each with the same pairs.
                            Dim Replace1 As String() = TextReplace.Split("<")
                            Dim Replace1_KeyValue As String
                            Dim Replace2 As String()
                            Dim ReplaceP As String

                            If (Replace1.Length > 0) Then
                                For n As Integer = 0 To Replace1.Length - 1
                                    Replace1_KeyValue = Nothing

                                    ReplaceP = Nothing

                                    If Replace1(n) <> "" Then
                                        ReplaceP = Mid(Replace1(n), 2, Replace1(n).Length - 1)
                                        Replace2 = ReplaceP.Split(",")
                                        For m As Integer = 0 To Replace2.Length - 1
                                            Replace1_KeyValue = Replace2(m)

                                            ' Find Replace Pattern
                                            Dim RK() As String = Replace1_KeyValue.Split("=")
                                            If RK.Length = 2 Then
                                                FieldValue = FieldValue.Replace(RK(0), RK(1))
                                            End If
                                        Next

                                    End If
                                Next
                            End If
                        End If

                        ' Export normal
                        Dim SW As New StringBuilder


                        ' Wrapping is the same as in ExportToFile; for a loop definition it
                        ' repeats once per numbered column.
                        If FileType = "Text" Then
                            If SepF_Prefix.Length > 2 Then
                                If SepF_Prefix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                End If
                            End If

                            If Text_Prefix.Length > 2 Then SW.Append(Mid(Text_Prefix, 2, Text_Prefix.Length - 2))

                            SW.Append(FieldValue)  ' Field Value

                            If TextF_Suffix.Length > 2 Then SW.Append(Mid(TextF_Suffix, 2, TextF_Suffix.Length - 2))

                            If SepF_Suffix.Length > 2 Then
                                If SepF_Suffix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                End If
                            End If
                        ElseIf FileType = "Excel" Then
                            If SepF_Prefix.Length > 2 Then
                                If SepF_Prefix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                End If
                            End If

                            If Text_Prefix.Length > 2 Then SW.Append(Mid(Text_Prefix, 2, Text_Prefix.Length - 2))

                            SW.Append(FieldValue)  ' Field Value

                            If TextF_Suffix.Length > 2 Then SW.Append(Mid(TextF_Suffix, 2, TextF_Suffix.Length - 2))

                            If SepF_Suffix.Length > 2 Then
                                If SepF_Suffix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                End If
                            End If
                            ' As in ExportToFile, the Excel tab closes every field, including each
                            ' expanded Day and Leave column.
                            SW.Append(vbTab)
                        ElseIf FileType = "CSV" Then
                            If SepF_Prefix.Length > 2 Then
                                If SepF_Prefix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                End If
                            End If

                            If Text_Prefix.Length > 2 Then SW.Append(Mid(Text_Prefix, 2, Text_Prefix.Length - 2))

                            SW.Append(FieldValue)  ' Field Value

                            If TextF_Suffix.Length > 2 Then SW.Append(Mid(TextF_Suffix, 2, TextF_Suffix.Length - 2))

                            If SepF_Suffix.Length > 2 Then
                                If SepF_Suffix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                End If
                            End If
                            SW.Append(",")
                        End If

                        ExportLine = SW.ToString

                        ' Caption Export
                        If ShowCaption Then

                            ' Each expanded column gets its own caption field, using the
                            ' separators of the loop definition.
                            Dim SWC As New StringBuilder

                            If FileType = "Text" Then
                                If SepF_Prefix.Length > 2 Then
                                    If SepF_Prefix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                    End If
                                End If

                                ' Caption
                                SWC.Append(CaptionText)

                                If SepF_Suffix.Length > 2 Then
                                    If SepF_Suffix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                    End If
                                End If
                            ElseIf FileType = "Excel" Then
                                If SepF_Prefix.Length > 2 Then
                                    If SepF_Prefix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                    End If
                                End If

                                ' Caption
                                SWC.Append(CaptionText)

                                If SepF_Suffix.Length > 2 Then
                                    If SepF_Suffix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                    End If
                                End If

                                SWC.Append(vbTab)
                            ElseIf FileType = "CSV" Then
                                If SepF_Prefix.Length > 2 Then
                                    If SepF_Prefix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                    End If
                                End If

                                ' Caption
                                SWC.Append(CaptionText)

                                If SepF_Suffix.Length > 2 Then
                                    If SepF_Suffix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                    End If
                                End If

                                SWC.Append(",")
                            End If

                            ExportCaptionLine = SWC.ToString
                        End If


                        ExportBuffer += ExportLine
                        If ShowCaption Then ExportCaptionBuffer += ExportCaptionLine

                        '---- Loop other colum
                        If LoopCol > 0 Then
                            ' After each loop column the next one is probed by name. If it exists,
                            ' control jumps back to write it. If reading it throws because the
                            ' column is absent, Continue For ends this definition. For Loop_Leave,
                            ' the probe past Leave20 either fails or the jump reaches the LoopCol
                            ' > 20 exit.
                            Try
                                If row2("Export_FieldName") = "Loop_Day" Then
                                    FieldValue = row1.Item("Day" & (LoopCol + 1).ToString("#00"))
                                    GoTo Another_Step
                                ElseIf row2("Export_FieldName") = "Loop_Leave" Then
                                    FieldValue = row1.Item("Leave" & (LoopCol + 1).ToString("#00"))
                                    GoTo Another_Step
                                End If
                            Catch ex As Exception
                                ' Continue For resumes the definition loop, not the row loop, so
                                ' the remaining definitions are still written for this row.
                                Continue For
                            End Try
                        End If
                    End If
                Next

                ' Add caption
                If ShowCaption Then
                    ExportCaptionAllBuffer += ExportCaptionBuffer
                    If DosType = False Then ExportCaptionAllBuffer += Environment.NewLine
                End If

                ExportCaptionAllBuffer += ExportBuffer
                If DosType = False Then ExportCaptionAllBuffer += Environment.NewLine
                ' As in ExportToFile, captions are built only during the first data row.
                ShowCaption = False
            Next

            ExportData += ExportCaptionAllBuffer

            ' The append flag is fixed to False, so each call replaces any existing file.
            WriteToFile(FilePath, ExportData, EncodeString, False)

            If OpenFileAfter Then
                'Open after export
                Process.Start(FilePath)
            End If
        Else
            Throw New Exception("Please set data table")
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Pads or cuts DataIN to exactly DataLength characters. Shorter text is padded with the first
    ''' character of BlankValue: Left alignment pads on the right and Right alignment on the left,
    ''' so 42 with length 5, Right and fill 0 gives 00042. Longer text keeps its first DataLength
    ''' characters. When padding is needed, FixSide must be exactly Left or Right, because any other
    ''' value returns an empty string.
    ''' </summary>
    Public Shared Function FixLengthData(ByVal DataIN As String, ByVal DataLength As Integer, ByVal FixSide As String, ByVal BlankValue As String) As String
        Dim DataOUT As String = ""
        Dim DataLenIn As Integer

        ' Check Blank Value
        If IsDBNull(BlankValue) Then
            BlankValue = " "
        ElseIf BlankValue = "" Then
            ' An empty fill becomes a space, so the conversion to Char below always has a
            ' character to take.
            BlankValue = " "
        End If

        DataLenIn = DataIN.Length
        If DataLenIn < DataLength Then
            If FixSide = "Left" Then
                ' CType from String to Char takes the first character, so only the first character
                ' of a longer BlankValue is used.
                DataOUT = DataIN.PadRight(DataLength, CType(BlankValue, Char))
            End If
            If FixSide = "Right" Then
                ' DataOUT is still empty here, so += has the same effect as assignment. Only one
                ' of the two alignment checks can match.
                DataOUT += DataIN.PadLeft(DataLength, CType(BlankValue, Char))
            End If
        ElseIf DataLenIn = DataLength Then
            DataOUT = DataIN
        ElseIf DataLenIn > DataLength Then
            ' Mid from position 1 keeps the leftmost characters, so cutting always drops the end
            ' of the text whatever the alignment.
            DataOUT = Mid(DataIN, 1, DataLength)
        End If

        ' Fix Data Length
        Return DataOUT
    End Function

    '----------   Auto Export   --------------------
    Public Shared Sub AutoExportToFile(ByVal EnrollNo As Integer, ByVal DateValue As DateTime, ByVal TypeIO As Integer)
        ' Writes one punch record to its own file. The file name is built from the enrollment
        ' number, the punch time to the minute and the in/out type, in the form
        ' 15_<ddMMyyyyHHmm>_1.txt. Any failure, including a bad export path, is swallowed, so the
        ' caller never learns whether the file was written.
        Try
            Dim FilePath As String
            Dim LineData As String
            LineData = ""


            ' The path is joined by plain concatenation, so Var_AttTransactionExportPath must end
            ' with a folder separator.
            FilePath = Var_AttTransactionExportPath
            ' Two punches with the same number, minute and type produce the same name, and the
            ' later one overwrites the earlier file.
            FilePath = FilePath & EnrollNo & "_" & DateValue.ToString("ddMMyyyyHHmm") & "_" & TypeIO & ".txt"

            ' The line holds the number, the date and time, and the type, separated by spaces. The
            ' / in the pattern is replaced by the current culture's date separator.
            LineData = EnrollNo & " " & DateValue.ToString("dd/MM/yyyy HH:mm") & " " & TypeIO


            AutoWriteToFile(FilePath, LineData)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Overwrites FileName with value as UTF-16 text and ignores every error. A blank name writes
    ''' nothing.
    ''' </summary>
    Private Shared Sub AutoWriteToFile(ByVal FileName As String, ByVal value As String)

        Try
            Dim Econding As Encoding = System.Text.Encoding.Unicode
            If FileName.Trim.Length Then
                Dim fs As System.IO.StreamWriter = New IO.StreamWriter(FileName, False, Econding)
                fs.Write(value)
                fs.Flush()
                fs.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reads ATT_INOUT punches from the start of date1 to the end of date2 and gathers them in
    ''' FirstLetter. Each punch becomes one line with employee ID, date and time to the minute, and
    ''' in/out mode, in the same layout AutoExportToFile uses. Errors are swallowed.
    ''' </summary>
    Public Shared Sub AutoExportToFileExample(ByVal date1 As DateTime, ByVal date2 As DateTime)
        Try
            Dim SB As New StringBuilder
            Dim cmdstr As String
            Dim DT As DataTable = Nothing
            Dim FirstLetter As String
            FirstLetter = ""


            ' Both bounds are written as year/month/day text inside Cdate, using
            ' Var_ComCultureInfo, so the range runs inclusively from 00:00:00 on date1 to 23:59:59
            ' on date2. Rows come back in time order.
            SB.Append("WHERE Emp_InOut BETWEEN Cdate('")
            SB.Append(date1.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo))
            SB.Append(" 00:00:00') AND Cdate('" & date2.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo))
            SB.Append(" 23:59:59') ORDER BY Emp_InOut ASC")
            ' The loop below reads whatever table ReadTable leaves in DT. If DT stays Nothing, the
            ' loop throws into the empty Catch.
            QuerySelectCommand.ReadTable("*", "ATT_INOUT", SB.ToString, DT)

            Dim datenow As DateTime
            cmdstr = "C:\Documents and Settings\Administrator\Desktop\testExport\"

            cmdstr = cmdstr & "02JAN11.tan"
            For Each dr As DataRow In DT.Rows
                ' A DBNull Emp_InOut fails this DateTime assignment and ends the method through
                ' the Catch.
                datenow = dr("Emp_InOut")
                FirstLetter = FirstLetter & dr("Emp_ID") & " " & datenow.ToString("dd/MM/yyyy HH:mm") & " " & dr("Emp_dwInOutMode") & Environment.NewLine
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same layout and caption rules as ExportToFile, with the append choice passed in,
    ''' but writes the file through AutoWriteToFile2, which swallows write errors. A failed write
    ''' therefore goes unnoticed, and with OpenFileAfter set the shell still tries to open the path.
    ''' Errors while building the text, such as a bad number or date, still reach the caller.
    ''' </summary>
    Public Shared Sub AutoExportToFile2(ByVal DT_Export As DataTable, ByVal DT_Column As DataTable, ByVal FileType As String, _
        ByVal FilePath As String, ByVal FileCulture As String, ByVal OpenFileAfter As Boolean, ByVal ShowCaption As Boolean, _
        ByVal DosType As Boolean, ByVal EncodeString As String, ByVal BoolAppend As Boolean)
        Dim ExportData As String = String.Empty

        If DT_Export IsNot Nothing Then
            Dim CaptionText As String
            Dim FieldValue As String
            Dim NumberValue As Double
            Dim CaptionBuffer As String = Nothing
            Dim CaptionFirst As Boolean = False

            Dim SepF_Prefix As String
            Dim SepF_Suffix As String
            Dim Text_Prefix As String
            Dim TextF_Suffix As String
            Dim TextReplace As String
            Dim LengthF As Integer
            Dim Alignment As String
            Dim BlankFill As String
            Dim TextStyle As String
            Dim TextFormat As String
            Dim DateValue As DateTime

            Dim ExportLine As String = String.Empty
            Dim ExportBuffer As String = String.Empty
            Dim ExportCaptionBuffer As String = String.Empty
            Dim ExportCaptionLine As String = String.Empty
            Dim ExportCaptionAllBuffer As String = String.Empty

            ' Read Data
            For Each row1 As DataRow In DT_Export.Rows
                ExportBuffer = String.Empty

                ' Read Culum
                For Each row2 As DataRow In DT_Column.Rows
                    ' Definitions are filtered and read exactly as in ExportToFile, including the
                    ' DBNull defaults.
                    If CInt(row2("Export_CaptionOrder")) > 0 Then
                        SepF_Prefix = IIf(IsDBNull(row2("Export_SepPrefix")), "", row2("Export_SepPrefix"))
                        SepF_Suffix = IIf(IsDBNull(row2("Export_SepSuffix")), "", row2("Export_SepSuffix"))
                        Text_Prefix = IIf(IsDBNull(row2("Export_TextPrefix")), "", row2("Export_TextPrefix"))
                        TextF_Suffix = IIf(IsDBNull(row2("Export_TextSuffix")), "", row2("Export_TextSuffix"))
                        LengthF = IIf(IsDBNull(row2("Export_Length")), 0, row2("Export_Length"))
                        Alignment = IIf(IsDBNull(row2("Export_Alignment")), "", row2("Export_Alignment"))
                        BlankFill = IIf(IsDBNull(row2("Export_BlankFill")), "", row2("Export_BlankFill"))
                        TextStyle = IIf(IsDBNull(row2("Export_TextStyle")), "dd/MM/yyyy HH:mm:ss", row2("Export_TextStyle"))
                        TextFormat = IIf(IsDBNull(row2("Export_TextFormat")), "Text", row2("Export_TextFormat"))
                        TextReplace = IIf(IsDBNull(row2("Export_Replace")), "", row2("Export_Replace"))
                        FieldValue = IIf(IsDBNull(row1.Item(row2("Export_FieldName"))), "", row1.Item(row2("Export_FieldName")))

                        '----- Caption
                        If ShowCaption Then
                            CaptionText = LangText(IIf(IsDBNull(row2("Export_CaptionText")), "", row2("Export_CaptionText")))
                        End If

                        '----- Text With Number
                        Select Case TextFormat
                            Case "Text"

                            Case "Number"
                                ' Number and Date handling match ExportToFile, so an empty numeric
                                ' field throws here, before anything is written.
                                NumberValue = FieldValue
                                If TextStyle = "HH:mm" Then
                                    FieldValue = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(NumberValue)
                                Else
                                    If Mid(TextStyle, 1, 2) = "HH" Then
                                        FieldValue = (NumberValue / 60).ToString(Mid(TextStyle, 3))
                                    Else
                                        FieldValue = NumberValue.ToString(TextStyle)
                                    End If
                                End If

                            Case "Date"
                                ' FileCulture must be a valid culture name, or this line throws.
                                DateValue = CDate(CDate(FieldValue).ToString("dd/MM/yyyy HH:mm:ss"))
                                FieldValue = DateValue.ToString(TextStyle, New CultureInfo(FileCulture))

                        End Select


                        '----- Fix character length
                        If LengthF > 0 Then
                            FieldValue = FixLengthData(FieldValue, LengthF, Alignment, Mid(BlankFill, 2, Math.Max(BlankFill.Length - 2, 0)))

                            ' For Caption
                            If ShowCaption Then CaptionText = FixLengthData(CaptionText, LengthF, Alignment, " ")
                        End If

                        '----- Replace text
                        If (Mid(TextReplace, 2, Math.Max(TextReplace.Length - 2, 0)) <> "") Then
                            Dim Replace1 As String() = TextReplace.Split("<")
                            Dim Replace1_KeyValue As String
                            Dim Replace2 As String()
                            Dim ReplaceP As String

                            If (Replace1.Length > 0) Then
                                For n As Integer = 0 To Replace1.Length - 1
                                    Replace1_KeyValue = Nothing
                                    ReplaceP = Nothing

                                    If Replace1(n) <> "" Then
                                        ReplaceP = Mid(Replace1(n), 2, Replace1(n).Length - 1)
                                        Replace2 = ReplaceP.Split(",")
                                        For m As Integer = 0 To Replace2.Length - 1
                                            Replace1_KeyValue = Replace2(m)

                                            ' Find Replace Pattern
                                            Dim RK() As String = Replace1_KeyValue.Split("=")
                                            If RK.Length = 2 Then
                                                FieldValue = FieldValue.Replace(RK(0), RK(1))
                                            End If
                                        Next

                                    End If
                                Next
                            End If
                        End If

                        ' Export normal
                        Dim SW As New StringBuilder


                        If FileType = "Text" Then
                            If SepF_Prefix.Length > 2 Then
                                If SepF_Prefix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                End If
                            End If

                            If Text_Prefix.Length > 2 Then SW.Append(Mid(Text_Prefix, 2, Text_Prefix.Length - 2))

                            SW.Append(FieldValue)  ' Field Value

                            If TextF_Suffix.Length > 2 Then SW.Append(Mid(TextF_Suffix, 2, TextF_Suffix.Length - 2))

                            If SepF_Suffix.Length > 2 Then
                                If SepF_Suffix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                End If
                            End If
                        ElseIf FileType = "Excel" Then
                            If SepF_Prefix.Length > 2 Then
                                If SepF_Prefix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                End If
                            End If

                            If Text_Prefix.Length > 2 Then SW.Append(Mid(Text_Prefix, 2, Text_Prefix.Length - 2))

                            SW.Append(FieldValue)  ' Field Value

                            If TextF_Suffix.Length > 2 Then SW.Append(Mid(TextF_Suffix, 2, TextF_Suffix.Length - 2))

                            If SepF_Suffix.Length > 2 Then
                                If SepF_Suffix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                End If
                            End If
                            ' Excel and CSV fields end with a tab or a comma, as in ExportToFile.
                            SW.Append(vbTab)
                        ElseIf FileType = "CSV" Then
                            If SepF_Prefix.Length > 2 Then
                                If SepF_Prefix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                End If
                            End If

                            If Text_Prefix.Length > 2 Then SW.Append(Mid(Text_Prefix, 2, Text_Prefix.Length - 2))

                            SW.Append(FieldValue)  ' Field Value

                            If TextF_Suffix.Length > 2 Then SW.Append(Mid(TextF_Suffix, 2, TextF_Suffix.Length - 2))

                            If SepF_Suffix.Length > 2 Then
                                If SepF_Suffix = "TAB" Then
                                    SW.Append(vbTab)
                                Else
                                    SW.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                End If
                            End If
                            SW.Append(",")
                        End If

                        ExportLine = SW.ToString

                        ' Caption Export
                        If ShowCaption Then

                            Dim SWC As New StringBuilder

                            If FileType = "Text" Then
                                If SepF_Prefix.Length > 2 Then
                                    If SepF_Prefix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                    End If
                                End If

                                ' Caption
                                SWC.Append(CaptionText)

                                If SepF_Suffix.Length > 2 Then
                                    If SepF_Suffix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                    End If
                                End If
                            ElseIf FileType = "Excel" Then
                                If SepF_Prefix.Length > 2 Then
                                    If SepF_Prefix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                    End If
                                End If

                                ' Caption
                                SWC.Append(CaptionText)

                                If SepF_Suffix.Length > 2 Then
                                    If SepF_Suffix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                    End If
                                End If

                                SWC.Append(vbTab)
                            ElseIf FileType = "CSV" Then
                                If SepF_Prefix.Length > 2 Then
                                    If SepF_Prefix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Prefix, 2, SepF_Prefix.Length - 2))
                                    End If
                                End If

                                ' Caption
                                SWC.Append(CaptionText)

                                If SepF_Suffix.Length > 2 Then
                                    If SepF_Suffix = "TAB" Then
                                        SWC.Append(vbTab)
                                    Else
                                        SWC.Append(Mid(SepF_Suffix, 2, SepF_Suffix.Length - 2))
                                    End If
                                End If

                                SWC.Append(",")
                            End If

                            ExportCaptionLine = SWC.ToString
                        End If


                        ' Each data line is built from the fields in definition order.
                        ExportBuffer += ExportLine
                        If ShowCaption Then ExportCaptionBuffer += ExportCaptionLine
                    End If
                Next

                ' Add caption
                If ShowCaption Then
                    ExportCaptionAllBuffer += ExportCaptionBuffer
                    If DosType = False Then ExportCaptionAllBuffer += Environment.NewLine
                End If

                ExportCaptionAllBuffer += ExportBuffer
                If DosType = False Then ExportCaptionAllBuffer += Environment.NewLine
                ' Clearing ShowCaption keeps the caption line to the first row only.
                ShowCaption = False
            Next

            ExportData += ExportCaptionAllBuffer

            ' Any write failure stops inside AutoWriteToFile2, so execution continues to the open
            ' step either way.
            AutoWriteToFile2(FilePath, ExportData, EncodeString, BoolAppend)

            If OpenFileAfter Then
                'Open after export
                Process.Start(FilePath)
            End If
        Else
            Throw New Exception("Please set data table")
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Uses the same encoding choice and append rule as WriteToFile, but runs inside a Try with an
    ''' empty Catch. A bad path, a locked file or any other write error is therefore dropped.
    ''' </summary>
    Private Shared Sub AutoWriteToFile2(ByVal FileName As String, ByVal value As String, ByVal EncodeFile As String, ByVal appendData As Boolean)

        Try
            Dim Econding As Encoding = System.Text.Encoding.Unicode

            ' As in WriteToFile, the part after the slash picks the encoding, and unknown strings
            ' keep UTF-16.
            Select Case EncodeFile
                Case "ASCII/ASCII"
                    Econding = Encoding.ASCII
                Case "ASCII/Unicode"
                    Econding = Encoding.Unicode
                Case "Unicode/Unicode"
                    Econding = Encoding.Unicode
                Case "Unicode/ASCII"
                    Econding = Encoding.ASCII
                Case "UTF8/UTF8"
                    Econding = Encoding.UTF8
            End Select


            ' A blank or all-space name skips the write without error.
            If FileName.Trim.Length Then
                Dim fs As System.IO.StreamWriter = New IO.StreamWriter(FileName, appendData, Econding)
                fs.Write(value)
                fs.Flush()
                fs.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds a dBASE table of up to ten daily hour totals for each employee listed in BACKUP11, in
    ''' the folder that holds FilePath, and writes it to BACKUP111.DBF in that folder. Only the
    ''' folder part of FilePath matters. Errors are passed on to the caller.
    ''' </summary>
    Public Shared Sub ExportToDBF(ByVal DT_Export As DataTable, ByVal FilePath As String)
        Try


            Dim contents As DataTable
            ' GetItdDataSet supplies the empty ITD table, which gets one row for each BACKUP11
            ' employee.
            Dim mDataSet As DataSet = GetItdDataSet()
            Dim ItdTable As DataTable = mDataSet.Tables("ITD")
            Dim dt As DataTable = Nothing
            Dim ReadOnlyStatus As Boolean = True
            Dim fillup As Boolean = True
            Dim FirstLetter As String, cmdstr As String
            FirstLetter = ""
            cmdstr = ""
            Dim counting As Integer = 0
            Dim Filename As String
            Filename = ""
            ' Ten hour totals for the current employee, reset for every BACKUP11 row. Slots with
            ' no matching row stay 0.
            Dim hold(9) As Double


            Dim file As FileInfo
            file = New FileInfo(FilePath)
            Dim Folder As String
            ' FilePath must contain a backslash. Without one, LastIndexOf gives -1, Substring
            ' throws, and the error reaches the caller.
            Folder = FilePath.Substring(0, FilePath.LastIndexOf("\"))

            ' Jet's dBASE IV driver treats the folder as the database and each DBF file in it as a
            ' table, so BACKUP11 below reads BACKUP11.DBF from that folder. The Jet 4.0 provider
            ' runs only in a 32-bit process.
            Dim connString As String = _
                            "Provider=Microsoft.Jet.OLEDB.4.0;" _
                            & "Data Source=" & Folder & ";" _
                            & "Extended Properties=dBASE IV;"
            Dim conn As New System.Data.OleDb.OleDbConnection(connString)
            conn.Open()
            Dim strSQL As String = "select * from BACKUP11"
            Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, conn)
            Dim ds As New DataSet
            ' The connection closes in Finally even when Fill fails, and the exception then leaves
            ' through the rethrow.
            Try
                da.Fill(ds)
                contents = ds.Tables(0)
            Finally
                conn.Close()
            End Try
            ' For each BACKUP11 employee, DT_Export is scanned from the top. Rows with a matching
            ' Emp_No fill hold in order, and the scan stops at the first non-matching row after a
            ' match. Each employee's rows must therefore be contiguous in DT_Export, because
            ' matches after a gap are missed.
            For Each dr2 As DataRow In contents.Rows
                For i As Integer = 0 To 9
                    hold(i) = 0
                Next
                Filename = dr2("emp_code")
                For Each dr1 As DataRow In DT_Export.Rows


                    ' Emp_No is turned into text before it is compared with emp_code.
                    If (dr2("emp_code") = dr1("Emp_No").ToString) Then
                        ' fillup marks the first match for this employee. Its reset of counting
                        ' repeats the zeroing the outer loop already did.
                        If fillup Then
                            Filename = dr1("Emp_No").ToString
                            fillup = False
                            counting = 0
                        End If
                        counting = counting + 1
                        ' Only the first ten matches are kept. An eleventh or later match is
                        ' counted but dropped.
                        If (counting > 0) And (counting <= 10) Then
                            ' Each slot is the row's Actual plus OT10, OT15 and OT20, divided by
                            ' 60; for example, 480 + 60 + 0 + 0 gives 9 hours. A DBNull in any of
                            ' these four throws.
                            hold(counting - 1) = (dr1("Actual") + dr1("OT10") + dr1("OT15") + dr1("OT20")) / 60
                        End If
                    ElseIf counting > 0 Then
                        ' Exit For leaves only the DT_Export scan for this employee.
                        Exit For
                    End If
                Next
                ' Reset so that the next employee starts a fresh run of matches.
                counting = 0
                fillup = True
                ' Values go in by position, so their order must match the columns built in
                ' GetItdDataSet. The in and ot fields are written as 0. Every BACKUP11 employee
                ' gets a row, even with no matching data.
                ItdTable.Rows.Add(dr2("emp_code"), hold(0), hold(1), hold(2), hold(3), hold(4), hold(5), hold(6), hold(7), hold(8), hold(9), 0, 0)


            Next

            Dim dataFileExport As DataFileExport
            ' The DBF is built from mDataSet, and the field list below gives each ITD column its
            ' dBASE text or numeric size.
            dataFileExport = DataFileExport.CreateDbf(mDataSet)
            With dataFileExport
                .AddTextField("emp_code", 8)
                .AddNumericField("hrs1", 4, 1)
                .AddNumericField("hrs2", 4, 1)
                .AddNumericField("hrs3", 4, 1)
                .AddNumericField("hrs4", 4, 1)
                .AddNumericField("hrs5", 4, 1)
                .AddNumericField("hrs6", 4, 1)
                .AddNumericField("hrs7", 4, 1)
                .AddNumericField("hrs8", 4, 1)
                .AddNumericField("hrs9", 4, 1)
                .AddNumericField("hrs10", 4, 1)
                .AddNumericField("in", 5, 0)
                .AddNumericField("ot", 5, 0)

                .Write(Folder & "\BACKUP111.DBF")
            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub
    ' ITD DataSet
    Private Shared Function GetItdDataSet() As DataSet
        ' Builds the empty ITD table that ExportToDBF fills. The table name must stay "ITD" for
        ' the lookup there, and the column order must match the Rows.Add call and the DBF field
        ' list. On failure this returns Nothing, and ExportToDBF then fails.
        Try

            Dim ItdTable As DataTable
            Dim mDataSet As New DataSet("ITD")
            ItdTable = mDataSet.Tables.Add("ITD")

            With ItdTable
                .Columns.Add("emp_code", GetType(String))
                ' The ten hour columns take the totals in the order of matched rows, so the first
                ' match goes in hrs1.
                .Columns.Add("hrs1", GetType(Double))
                .Columns.Add("hrs2", GetType(Double))
                .Columns.Add("hrs3", GetType(Double))
                .Columns.Add("hrs4", GetType(Double))
                .Columns.Add("hrs5", GetType(Double))
                .Columns.Add("hrs6", GetType(Double))
                .Columns.Add("hrs7", GetType(Double))
                .Columns.Add("hrs8", GetType(Double))
                .Columns.Add("hrs9", GetType(Double))
                .Columns.Add("hrs10", GetType(Double))
                .Columns.Add("in", GetType(Double))
                .Columns.Add("ot", GetType(Double))
            End With
            Return mDataSet
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

End Class
End Namespace
