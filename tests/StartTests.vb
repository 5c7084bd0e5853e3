''' <summary>
''' Runs the application's real entry point, and a timer tick inside its message loop takes the one
''' open form and closes it so Main returns; that form's type and caption are then checked.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartOpensTheMainWindow()
        Dim mainForm As Form = Nothing
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    timer.Stop()
                    mainForm = Application.OpenForms.Cast(Of Form)().Single()
                    mainForm.Close()
                End Sub
            timer.Start()
            Global.AntiPatternsVB.My.MyApplication.Main(New String() {})
        End Using
        Assert.IsType(Of frmAntiPatterns)(mainForm)
        Assert.Equal("Anti Patterns and the Solutions", mainForm.Text)
    End Sub
End Class
