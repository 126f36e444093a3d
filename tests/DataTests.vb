Imports System.IO

''' <summary>The data layer as the program uses it: written by WriteXML, read back by LoadFromXML.</summary>
Public Class DataTests
    <Fact>
    Public Sub EmptyFolderLoads()
        Dim dir As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString)
        Directory.CreateDirectory(dir)
        Dim locs As New clsLocations
        Assert.True(locs.LoadFromXML(Path.Combine(dir, "BDB3_Locations.xml")))
        Assert.Equal(30, locs.Count)
    End Sub
End Class
