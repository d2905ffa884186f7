''' <summary>
''' Runs the application entry point, closes the first open form once the message loop goes idle so
''' Main returns, then checks that settings were saved on exit.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartOpensMainWindowAndSavesSettingsOnExit()
        Dim saved As Boolean = False
        AddHandler My.MySettings.Default.SettingsSaving, Sub(sender, e) saved = True
        AddHandler Application.Idle, Sub(sender, e)
                                         If Application.OpenForms.Count > 0 Then Application.OpenForms(0).Close()
                                     End Sub
        My.MyApplication.Main({})
        Assert.True(saved)
    End Sub
End Class
