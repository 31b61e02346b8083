''' <summary>
''' Fills TextBox1, on a Button1 click, with every App_Language row ordered by Language_ID, each
''' written as a quoted, brace-wrapped Language_ID, Language_TH, Language_EN triple ending in a
''' line-continuation marker.
''' </summary>
Public Class FormBackOfficeLanguage

    Private DtLang As DataTable
    Private DtLangFlag As Boolean

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBox1.Text = ""
        SytaToDatabase.QuerySelectCommand.GetTable("*", "App_Language", "ORDER By Language_ID asc", DtLang, DtLangFlag)
        For Each dr As DataRow In DtLang.Rows
            TextBox1.Text &= "{""" & dr("Language_ID") & """,""" & dr("Language_TH") & """,""" & dr("Language_EN") & """}, _" & vbNewLine
        Next
    End Sub
End Class
