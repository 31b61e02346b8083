Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms

''' <summary>
''' The forms and their resources, the colours of General settings, the employee photo and the
''' DBF export.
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

    <Fact>
    Public Sub ChosenColourIsSavedAndReadBack()
        LogIn()
        Dim custom As Color = Color.FromArgb(10, 20, 30)
        Answering(Sub()
                      Using f As New ObnoLio.FormSoftwareConfig
                          f.Show()
                          f.Color_7.SelectedColor = Color.DarkOrchid
                          f.Color_8.SelectedColor = custom
                          Press(f, "Button_save_Click")
                      End Using
                  End Sub)
        ObnoLio.Module_ColorConFig.BackColorConFig_Late = Color.Empty
        Using f As New ObnoLio.FormSoftwareConfig
            f.Show()
            Assert.Equal(Color.DarkOrchid.ToArgb(), ObnoLio.Module_ColorConFig.BackColorConFig_Late.ToArgb())
            Assert.Equal(Color.DarkOrchid.ToArgb(), f.Color_7.SelectedColor.ToArgb())
            Assert.Equal(custom.ToArgb(), f.Color_8.SelectedColor.ToArgb())
        End Using
    End Sub

    ''' <summary>
    ''' ExportToDBF writes BACKUP111.DBF beside the chosen file: per employee of BACKUP11.DBF the
    ''' hours (Actual + OT10 + OT15 + OT20) / 60 of its first ten days.
    ''' </summary>
    <Fact>
    Public Sub DbfExportHoldsEachEmployeesHours()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "obnolio-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim list As New DataSet
        list.Tables.Add("BACKUP11").Columns.Add("emp_code", GetType(String))
        list.Tables(0).Rows.Add("E001")
        list.Tables(0).Rows.Add("E002")
        Dim dbf As TeamNet.Data.FileExport.DataFileExport = TeamNet.Data.FileExport.DataFileExport.CreateDbf(list)
        dbf.AddTextField("emp_code", 8)
        dbf.Write(Path.Combine(dir, "BACKUP11.DBF"))
        Dim days As New DataTable
        For Each c As String In {"Actual", "OT10", "OT15", "OT20"}
            days.Columns.Add(c, GetType(Integer))
        Next
        days.Columns.Add("Emp_No", GetType(String))
        days.Rows.Add(480, 60, 0, 0, "E001")
        days.Rows.Add(450, 0, 0, 0, "E001")

        ObnoLio.SytaToIO.Export.ExportToDBF(days, dir & "\export.txt")

        Dim b As Byte() = File.ReadAllBytes(Path.Combine(dir, "BACKUP111.DBF"))
        Dim zeros As String = String.Concat(Enumerable.Repeat(" 0.0", 8))
        Assert.Equal(2, BitConverter.ToInt32(b, 4))
        Assert.Equal(" E001     9.0 7.5" & zeros & "    0    0" & " E002     0.0 0.0" & zeros & "    0    0",
                     Encoding.ASCII.GetString(b, BitConverter.ToInt16(b, 8), 2 * BitConverter.ToInt16(b, 10)))
    End Sub

End Class
