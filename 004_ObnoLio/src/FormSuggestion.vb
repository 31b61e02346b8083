''' <summary>
''' Shows a suggestion, with the first string of Var_Grobal.Var_SuggestString as a heading and the
''' rest as lines below it.
''' </summary>
Public Class FormSuggestion

    Private Sub FormSuggestion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = Var_Grobal.Var_SuggestString(0)
        LabelText.Text = vbNewLine
        ' Starts at 1 because element 0 is already the heading.
        For i As Integer = 1 To Var_Grobal.Var_SuggestString.Length - 1
            LabelText.Text &= Var_Grobal.Var_SuggestString(i) & vbNewLine
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
