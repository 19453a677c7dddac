''' <summary>
''' Runs the real application and removes its idle handler on first use, so that it acts once. The
''' handler reads the main window's text box, types a random value and closes the form. The test
''' then checks that the box first showed the stored API setting, and that reloading settings
''' returns the typed value.
''' </summary>
Public Class AppTests
    <Fact>
    Public Sub KeepsWhatIsTypedInTheMainWindow()
        Dim saved = Global.My.Settings.API, shown As String = Nothing
        Dim typed = Guid.NewGuid().ToString()
        Dim onIdle As EventHandler = Sub()
                                         RemoveHandler Application.Idle, onIdle
                                         Dim box = CType(Global.My.Application.OpenForms(0), Form1).TextBox1
                                         shown = box.Text
                                         box.Text = typed
                                         box.FindForm().Close()
                                     End Sub
        AddHandler Application.Idle, onIdle
        Global.My.Application.Run(New String() {})
        Assert.Equal(saved, shown)
        Global.My.Settings.Reload()
        Assert.Equal(typed, Global.My.Settings.API)
    End Sub
End Class
