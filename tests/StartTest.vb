''' <summary>
''' Runs the application with no arguments, closes its first open form when the message loop goes
''' idle, then asserts settings saving was raised exactly once.
''' </summary>
Public Class StartTest

    <Global.Xunit.Fact>
    Public Sub SavesSettingsWhenMainWindowCloses()
        Dim saves = 0
        AddHandler Global.My.Settings.SettingsSaving, Sub() saves += 1
        AddHandler Global.System.Windows.Forms.Application.Idle, Sub() Global.My.Application.OpenForms(0).Close()
        Global.My.Application.Run(New String() {})
        Global.Xunit.Assert.Equal(1, saves)
    End Sub
End Class
