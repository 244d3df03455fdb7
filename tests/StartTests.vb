''' <summary>
''' Checks that Form1 holds exactly one control, a form-filling property grid showing a new task.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Form1ShowsANewTaskInItsPropertyGrid()
        Using form As New Form1
            Dim grid = Assert.IsType(Of System.Windows.Forms.PropertyGrid)(Assert.Single(form.Controls))
            Assert.Equal(System.Windows.Forms.DockStyle.Fill, grid.Dock)
            Assert.IsType(Of DEV_Task)(grid.SelectedObject)
        End Using
    End Sub

End Class
