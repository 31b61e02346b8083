''' <summary>
''' Modal dialog that takes a search string, stores it in the shared Var_TextTreeviewSearch and
''' returns OK, or returns Cancel leaving that value unchanged.
''' </summary>
Public Class DialogTreeViewSearch

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With an empty box the dialog stays open, so OK is only returned with non-empty text.
        If Len(txtSearch.Text) > 0 Then
            Var_TextTreeviewSearch = txtSearch.Text

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogTreeViewSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = LangText("Name") + " / " + LangText("User SN")


        ' Cleared on each load, so earlier input isn't shown again.
        txtSearch.Text = ""

    End Sub


End Class
