Public Class JobTests

    <Fact>
    Public Sub StartOpensTheMainWindowWithThreeSchedules()
        RunInProgram(AddressOf StartBody)
    End Sub

    Public Shared Sub StartBody(ByVal main As Form1)
        Dim shown As Date = Date.Now
        Pump(1.5)
        Assert.Equal("Energy Data Collector III", main.Text)
        Assert.Equal(Application.StartupPath, main.tbPath.Text)
        Dim first As Date = Date.Parse(main.tbNRA1.Text)
        Assert.InRange((first - shown).TotalSeconds, 3, 5)
        Assert.Equal(first.AddSeconds(10), Date.Parse(main.tbNRA2.Text))
        Assert.Equal(first.AddSeconds(20), Date.Parse(main.tbNRA3.Text))
    End Sub
End Class
