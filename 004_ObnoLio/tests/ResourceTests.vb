Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The forms and their resources: every form is made, and every picture of My.Resources read
''' (some forms, e.g. FormWorkTable, FormHeaderLeaveConfig, FormGetGroupTz and
''' FormBackOfficeLanguage, are reached by no other test).
''' </summary>
Public Class ResourceTests

    <Fact>
    Public Sub EveryFormIsMadeWithItsResources()
        LogIn()
        Dim failed As New List(Of String)
        For Each t As Type In GetType(ObnoLio.FormMain).Assembly.GetTypes()
            If t.IsSubclassOf(GetType(Form)) AndAlso Not t.IsAbstract AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                Try
                    CType(Activator.CreateInstance(t), Form).Dispose()
                Catch ex As Exception
                    failed.Add(t.Name & ": " & ex.GetBaseException().Message)
                End Try
            End If
        Next
        For Each p As PropertyInfo In GetType(Global.ObnoLio.My.Resources.Resources).GetProperties(BindingFlags.NonPublic Or BindingFlags.Static)
            If p.PropertyType Is GetType(Bitmap) AndAlso p.GetValue(Nothing) Is Nothing Then
                failed.Add("My.Resources." & p.Name)
            End If
        Next
        Assert.Empty(failed)
    End Sub

End Class
