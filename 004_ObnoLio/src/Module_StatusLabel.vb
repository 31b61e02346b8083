' Sets a status-strip label pair: the topic label gets a localized caption and an icon, and the
' message label gets its text.
Imports System.Windows.Forms
Module Module_StatusLabel
    Public Sub ShowStatus(ByRef lblStatusTopic As ToolStripLabel, ByRef lblStatus As ToolStripLabel, ByVal Type As Integer, ByVal TextMessage As String)
        ' Only Type 1 shows TextMessage; Type 0 ignores it and shows localized "Ready", and any
        ' other Type leaves both labels unchanged.
        Select Case Type
            Case 0
                lblStatusTopic.Text = LangText("Status :")
                lblStatusTopic.Image = My.Resources.Refresh32
                lblStatus.Text = LangText("Ready")
            Case 1
                lblStatusTopic.Text = LangText("Suggestion :")
                lblStatusTopic.Image = My.Resources.Information32
                lblStatus.Text = TextMessage

        End Select
    End Sub

End Module
