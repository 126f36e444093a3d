Imports System.IO

''' <summary>The program as it starts: frmMain_Load with the settings and database it finds.</summary>
Public Class StartTests
    <Fact>
    Public Sub FirstStartWithNoSettingsOpensEmptyWindow()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", NewTempDir())
        Dim f As New BookDB3.frmMain
        f.Show()
        Pump(100)
        Try
            Assert.True(f.Visible)
            Assert.False(f.fraFilters.Enabled)
            Assert.Equal("BookDB3 (Unregistered Version)", f.Text)
        Finally
            DisposeForm(f)
        End Try
    End Sub
End Class
