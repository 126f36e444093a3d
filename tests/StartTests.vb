Imports System.IO

''' <summary>The program as it starts: frmMain_Load with the settings and database it finds.</summary>
Public Class StartTests
    <Fact>
    Public Sub FirstStartWithNoSettingsOpensEmptyWindow()
        FreshSettings()
        Dim f As BookDB3.frmMain = StartMain()
        Try
            Assert.True(f.Visible)
            Assert.False(f.fraFilters.Enabled)
        Finally
            DisposeForm(f)
        End Try
    End Sub
End Class
