''' <summary>
''' Shows a newly created task in a property grid for editing.
''' </summary>
Public Class Form1

    Public Sub New()
        InitializeComponent()
        PropertyGrid1.SelectedObject = New Model.Development.DEV_Task
    End Sub

End Class
