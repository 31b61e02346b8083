' Turns the user's checkbox choices into a row-filter expression for the attendance log view. On
' load, the captions are localized and every box is cleared. Clicking the button joins one
' equality clause per checked option with OR. It then passes the expression and the All Data flag
' to the log view and closes the form.
Imports System.Text

Public Class FormFilterDgvIO

    Private Sub FormFilterDgvIO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LangText("Filter")
        Button_Filter.Text = LangText("Filter")
        CheckBox_Fp.Text = LangText("Fingerprint")
        CheckBox_Password.Text = LangText("Password")
        CheckBox_Card.Text = LangText("RFID Card")
        CheckBox_Cin.Text = LangText("Check in")
        CheckBox_Cout.Text = LangText("Check out")
        CheckBox_UEdit.Text = LangText("User Edit")
        CheckBox_All.Text = LangText("All Data")
        ' Clearing every box on each load keeps earlier choices from carrying over.
        CheckBox_Fp.Checked = False
        CheckBox_Password.Checked = False
        CheckBox_Card.Checked = False
        CheckBox_Cin.Checked = False
        CheckBox_Cout.Checked = False
        CheckBox_UEdit.Checked = False
        CheckBox_All.Checked = False
    End Sub

    Private Sub Button_Filter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Filter.Click
        Dim strFilter As New StringBuilder

        If CheckBox_Fp.Checked = True Then
            ' Each clause compares against the localized caption text and ends in " OR " so the
            ' next clause can follow.
            strFilter.Append("IO_Verify = '" + LangText("Fingerprint") + "' OR ")
        End If
        If CheckBox_Password.Checked = True Then
            strFilter.Append("IO_Verify = '" + LangText("Password") + "' OR ")
        End If
        If CheckBox_Card.Checked = True Then
            strFilter.Append("IO_Verify = '" + LangText("RFID Card") + "' OR ")
        End If
        If CheckBox_UEdit.Checked = True Then
            strFilter.Append("IO_Verify = '" + LangText("User Edit") + "' OR ")
        End If
        If CheckBox_Cin.Checked = True Then
            strFilter.Append("IO_Type = '" + LangText("Check in") + "' OR ")
        End If
        If CheckBox_Cout.Checked = True Then
            strFilter.Append("IO_Type = '" + LangText("Check out") + "' OR ")
        End If
        ' This clause ends the trailing OR, so the expression stays valid when no box is checked.
        ' For example, Fingerprint plus Check in gives "IO_Verify = 'Fingerprint' OR IO_Type =
        ' 'Check in' OR IO_Verify = 'None'".
        strFilter.Append("IO_Verify = 'None'")

        ' The All Data state is passed separately from the expression rather than being written
        ' into it.
        FormATTLogView.RowFiltering(CheckBox_All.Checked, strFilter.ToString)
        Me.Close()
    End Sub
End Class
