''' <summary>
''' Shows one text box docked to the top and bound both ways to the API setting, which updates on
''' every text change.
''' </summary>
Public Class Form1
    Inherits Form

    Friend TextBox1 As New TextBox With {.Dock = DockStyle.Top}

    Public Sub New()
        Controls.Add(TextBox1)
        TextBox1.DataBindings.Add("Text", My.Settings, "API", False, DataSourceUpdateMode.OnPropertyChanged)
    End Sub
End Class
