''' <summary>
''' One test a job of the program, each run in the program itself (see Harness).
''' </summary>
Public Class JobTests

    <Fact>
    Public Sub StartOpensTheMainWindowWithThreeSchedules()
        ' RunInProgram finds the body again by its declaring type and method name, so each body
        ' must be Public Shared and take one Form1. With no config argument, the program starts
        ' without an EDC3.config.
        RunInProgram(AddressOf StartBody)
    End Sub

    Public Shared Sub StartBody(ByVal main As Form1)
        ' The start time is taken before pumping, so the first scheduled attempt can be measured
        ' from it.
        Dim shown As Date = Date.Now
        Pump(1.5)
        Assert.Equal("Energy Data Collector III", main.Text)
        Assert.Equal(Application.StartupPath, main.tbPath.Text)
        Assert.Equal({"File", "Help"}, main.MenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(m) m.Text))
        Dim first As Date = Date.Parse(main.tbNRA1.Text)
        ' The schedule is expected to be staggered. The first attempt comes 3 to 5 seconds after
        ' the body starts, and the second and third come 10 and 20 seconds after the first.
        Assert.InRange((first - shown).TotalSeconds, 3, 5)
        Assert.Equal(first.AddSeconds(10), Date.Parse(main.tbNRA2.Text))
        Assert.Equal(first.AddSeconds(20), Date.Parse(main.tbNRA3.Text))
    End Sub

    <Fact>
    Public Sub SettingsAtStartComeFromTheConfigOrTheDefaults()
        ' The XML literal is turned into text and written as EDC3.config. It holds only the
        ' RealTime section, so one section is read from the file and the other two keep their
        ' defaults.
        RunInProgram(AddressOf SettingsBody, <?xml version="1.0"?>
                                             <configuration>
                                                 <RealTime>
                                                     <WebRef>http%3A%2F%2F127.0.0.1%2Flmp%20page.html</WebRef>
                                                     <UpdMin>7</UpdMin>
                                                     <OnceDaily>True</OnceDaily>
                                                     <AddFname>False</AddFname>
                                                     <FileName>lmp.html</FileName>
                                                     <TextFileName>lmp.txt</TextFileName>
                                                     <MinSize>3</MinSize>
                                                 </RealTime>
                                             </configuration>.ToString)
    End Sub

    Public Shared Sub SettingsBody(ByVal main As Form1)
        ' The WebRef in the config is percent-encoded, so "%3A%2F%2F" must come back as "://" and
        ' "%20" as a space.
        Assert.Equal({"http://127.0.0.1/lmp page.html", "7", "True", "False", "lmp.html", "lmp.txt", "3"}, Settings(main.EDCInfo(1)))
        Assert.Equal({"http://www.pjm.com/pub/account/lmpda/", "5", "True", "True", "-da.csv", "DayAhead.txt", "1000000"}, Settings(main.EDCInfo(0)))
        ' For the third section, only the default FileName is checked.
        Assert.Equal("TempHeat.html", main.EDCInfo(2).FileName)
    End Sub

    <Fact>
    Public Sub DayAheadDownloadIsWrittenCopiedAndOldFilesCleared()
        RunInProgram(AddressOf DayAheadBody)
    End Sub

    Public Shared Sub DayAheadBody(ByVal main As Form1)
        ' The expected name is today's date as yyyyMMdd followed by the "-da.csv" suffix.
        Dim name As String = Date.Now.ToString("yyyyMMdd") & "-da.csv"
        ' CYVOVEL_T is the last copy folder: DataFolders makes letter 65 + 19.
        Dim lastCopy As String = Path.Combine(Application.StartupPath, "CYVOVEL_T")
        Directory.CreateDirectory(lastCopy)
        ' Each folder gets one file that is 11 days old and one that is 9 days old. Only the
        ' 9-day-old file is expected to survive the clean-up.
        For Each folder As String In {Application.StartupPath, lastCopy}
            File.WriteAllText(Path.Combine(folder, "20000101-da.csv"), "")
            File.SetLastWriteTime(Path.Combine(folder, "20000101-da.csv"), Date.Now.AddDays(-11))
            File.WriteAllText(Path.Combine(folder, "20000102-da.csv"), "")
            File.SetLastWriteTime(Path.Combine(folder, "20000102-da.csv"), Date.Now.AddDays(-9))
        Next
        Using site As New TestSite
            site.Pages(name) = "day ahead prices"
            ' The trailing slash is trimmed, yet the used URL is expected to be site.Url & name.
            ' The program must therefore put back the "/" before the name.
            main.EDCInfo(0).WebRef = site.Url.TrimEnd("/"c)
            ' "day ahead prices" is 16 bytes. StatusBody shows that a size equal to MinSize fails,
            ' so 10 lets this page pass.
            main.EDCInfo(0).MinSize = 10
            ' The wait lasts up to 10 seconds. If it times out, the program's error box becomes
            ' the failure message.
            Assert.True(Pump(10, Function() main.tbFN1.Text <> ""), main.tbError.Text)
            Assert.Equal(site.Url & name, main.tbWR1.Text)
        End Using
        Assert.Equal(name, main.tbFN1.Text)
        For Each folder As String In DataFolders()
            Assert.Equal("day ahead prices", File.ReadAllText(Path.Combine(folder, name)))
            ' DayAhead.txt must hold the download time, falling within the last 10 seconds.
            Assert.InRange(Date.Parse(File.ReadAllText(Path.Combine(folder, "DayAhead.txt"))), Date.Now.AddSeconds(-10), Date.Now)
        Next
        For Each folder As String In {Application.StartupPath, lastCopy}
            ' The names are sorted, so the 9-day-old file comes before today's file.
            Assert.Equal({"20000102-da.csv", name}, Directory.GetFiles(folder, "*-da.csv").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        Next
        'the date moves to the next day, which is tried a minute later
        Assert.InRange((Date.Parse(main.tbNRA1.Text) - Date.Parse(main.tbLDR1.Text)).TotalSeconds, 59, 61)
    End Sub

    <Fact>
    Public Sub RealTimeAndTempHeatDownloadUnderFixedNames()
        RunInProgram(AddressOf FixedNamesBody)
    End Sub

    Public Shared Sub FixedNamesBody(ByVal main As Form1)
        Using site As New TestSite
            site.Pages("lmp.html") = "real time prices"
            site.Pages("forecast.html") = "temperature forecast"
            ' Nothing is served at the site root, so the day-ahead source only gets 404s and never
            ' reaches an outside host.
            main.EDCInfo(0).WebRef = site.Url
            main.EDCInfo(1).WebRef = site.Url & "lmp.html"
            main.EDCInfo(2).WebRef = site.Url & "forecast.html"
            ' Three minutes differs from the default five, so the two retry checks at the end tell
            ' the sections apart.
            main.EDCInfo(2).UpdMin = 3
            ' Thirty-five seconds covers the staggered start: the third source's first attempt
            ' comes about 23 to 25 seconds in.
            Assert.True(Pump(35, Function() main.tbFN3.Text <> ""), main.tbError.Text)
            Assert.Equal(site.Url & "lmp.html", main.tbWR2.Text)
        End Using
        ' Files are saved under fixed names whatever the URL's path, so lmp.html becomes
        ' ptpConsolidatedLMP.html.
        Assert.Equal("ptpConsolidatedLMP.html", main.tbFN2.Text)
        Assert.Equal("TempHeat.html", main.tbFN3.Text)
        For Each folder As String In DataFolders()
            Assert.Equal("real time prices", File.ReadAllText(Path.Combine(folder, "ptpConsolidatedLMP.html")))
            Assert.Equal("temperature forecast", File.ReadAllText(Path.Combine(folder, "TempHeat.html")))
            Assert.True(File.Exists(Path.Combine(folder, "RealTime.txt")) And File.Exists(Path.Combine(folder, "TempHeat.txt")))
        Next
        'retried every UpdMin minutes
        Assert.InRange((Date.Parse(main.tbNRA2.Text) - Date.Parse(main.tbLDR2.Text)).TotalSeconds, 300, 301)
        ' Three update minutes are 180 seconds. The one-second range allows for rounding between
        ' the two boxes.
        Assert.InRange((Date.Parse(main.tbNRA3.Text) - Date.Parse(main.tbLDR3.Text)).TotalSeconds, 180, 181)
    End Sub

    <Fact>
    Public Sub StatusBoxesAndLastErrorFollowEachAttempt()
        RunInProgram(AddressOf StatusBody)
    End Sub

    Public Shared Sub StatusBody(ByVal main As Form1)
        Dim name As String = Date.Now.ToString("yyyyMMdd") & "-da.csv"
        Using site As New TestSite
            ' Twenty ASCII characters are 20 UTF-8 bytes. That equals MinSize, so the first
            ' attempt must be rejected.
            site.Pages(name) = New String("x"c, 20)
            site.Pages("lmp.html") = "real time prices"
            main.EDCInfo(0).WebRef = site.Url
            main.EDCInfo(0).MinSize = 20
            main.EDCInfo(1).WebRef = site.Url & "lmp.html"
            'a download not longer than MinSize is an error and writes nothing
            Assert.True(Pump(10, Function() main.tbLDR1.Text <> ""))
            ' The message is expected to read "Day Ahead - ", then some detail, then " - Download
            ' size (n) below minimum size.".
            Assert.Matches("^Day Ahead - .+ - Download size \(20\) below minimum size\.$", main.tbError.Text)
            Assert.Equal({"", ""}, {main.tbLSR1.Text, main.tbFN1.Text})
            ' After a failure, the next try is set for the default five minutes, which is 300
            ' seconds.
            Assert.InRange((Date.Parse(main.tbNRA1.Text) - Date.Parse(main.tbLDR1.Text)).TotalSeconds, 300, 301)
            Assert.False(File.Exists(Path.Combine(Application.StartupPath, name)))
            'another source's clean attempt leaves the error, the same source's clears it
            main.EDCInfo(1).Execute()
            Assert.True(Pump(5, Function() main.tbLSR2.Text <> ""))
            Assert.StartsWith("Day Ahead - ", main.tbError.Text)
            ' Lowering MinSize to 19 lets the same 20-byte page pass on the next attempt.
            main.EDCInfo(0).MinSize = 19
            main.EDCInfo(0).Execute()
            Assert.True(Pump(5, Function() main.tbLSR1.Text <> ""))
            Assert.Equal("", main.tbError.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSectionParametersEditsTheRunningSources()
        RunInProgram(AddressOf ParametersBody)
    End Sub

    Public Shared Sub ParametersBody(ByVal main As Form1)
        ' The click must return with the dialog still open, so the dialog can be found through
        ' OpenForms.
        main.UpdateParametersToolStripMenuItem.PerformClick()
        Dim dialog As EDC3Params = Application.OpenForms.OfType(Of EDC3Params)().Single()
        Assert.Equal(main.EDCInfo(0).WebRef, dialog.tbWebRef.Text)
        dialog.tbUpdMin.Text = "9"
        dialog.cbSection.SelectedIndex = 2
        Assert.Equal(main.EDCInfo(2).FileName, dialog.tbFileName.Text)
        dialog.tbFileName.Text = "forecast.html"
        dialog.cbSection.SelectedIndex = 0
        Assert.Equal("9", dialog.tbUpdMin.Text)
        ' Update is expected to apply the edits of every section to the running EDCInfo objects at
        ' once.
        dialog.btnUpdate.PerformClick()
        Assert.Equal(9, main.EDCInfo(0).UpdMin)
        Assert.Equal("forecast.html", main.EDCInfo(2).FileName)
        ' The update-minutes box on the main form refreshes within two seconds.
        Assert.True(Pump(2, Function() main.tbAU1.Text = "9"))
        'Cancel drops the edits
        main.UpdateParametersToolStripMenuItem.PerformClick()
        dialog = Application.OpenForms.OfType(Of EDC3Params)().Single()
        dialog.tbUpdMin.Text = "4"
        dialog.btnCancel.PerformClick()
        Assert.Equal(9, main.EDCInfo(0).UpdMin)
    End Sub

    <Fact>
    Public Sub SavedSectionParametersAreReadAtTheNextStart()
        RunInProgram(AddressOf SaveBody)
    End Sub

    Public Shared Sub SaveBody(ByVal main As Form1)
        ' The "?" and "&" in this WebRef check that special characters survive a save and a
        ' reload.
        main.EDCInfo(1).WebRef = "http://127.0.0.1/lmp?day=1&kind=rt"
        main.EDCInfo(1).UpdMin = 7
        main.EDCInfo(2).OnceDaily = True
        main.EDCInfo(2).MinSize = 30
        main.SaveParemetersToolStripMenuItem.PerformClick()
        ' A second Form1 built in the same domain must read back what was just saved. Using
        ' disposes it, so only the main form is left to close.
        Using restarted As New Form1
            For i As Integer = 0 To 2
                Assert.Equal(Settings(main.EDCInfo(i)), Settings(restarted.EDCInfo(i)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheTitleAndVersion()
        RunInProgram(AddressOf AboutBody)
    End Sub

    Public Shared Sub AboutBody(ByVal main As Form1)
        Dim shown As String = ""
        ' The handler is armed before the click because the About box is modal. PerformClick
        ' returns only after the timer's tick, running inside the modal loop, clicks OK.
        OnDialog(Sub(dialog)
                     ' The implicit cast fails with an exception if the modal form is not a
                     ' dialogVersion.
                     Dim about As dialogVersion = dialog
                     shown = about.Text & "|" & about.lblTitle.Text & "|" & about.lblVersion.Text
                     about.btnOK.PerformClick()
                 End Sub)
        main.AboutToolStripMenuItem.PerformClick()
        Dim version As String = GetType(Form1).Assembly.GetName().Version.ToString
        Assert.Equal("About Energy Data Collector III|Energy Data Collector III|Version " & version, shown)
        ' Closing the About box must leave the main window open.
        Assert.True(main.Visible)
    End Sub

    <Fact>
    Public Sub CloseAndExitEndTheProgram()
        ' Each body ends its program, so the two bodies run as separate programs.
        RunInProgram(AddressOf CloseBody)
        RunInProgram(AddressOf ExitBody)
    End Sub

    Public Shared Sub CloseBody(ByVal main As Form1)
        ' RunBody closes the main form only if it is not yet disposed, so this check alone proves
        ' that the button closed it.
        main.Button1.PerformClick()
        Assert.True(main.IsDisposed)
    End Sub

    Public Shared Sub ExitBody(ByVal main As Form1)
        main.ExitApplicationToolStripMenuItem.PerformClick()
        Assert.True(main.IsDisposed)
    End Sub

    'the seven settings of a section
    Friend Shared Function Settings(ByVal edc As EDCClass) As String()
        ' The order follows the RealTime elements in SettingsBody's config, so that arrays from
        ' the config and from a section compare position by position.
        Return {edc.WebRef, edc.UpdMin.ToString, edc.OnceDaily.ToString, edc.AddFname.ToString, edc.FileName, edc.TextFileName, edc.MinSize.ToString}
    End Function

    'the data folder and its copies CYVOVEL_A ... CYVOVEL_T
    Friend Shared Function DataFolders() As IEnumerable(Of String)
        ' Range(0, 20) gives the letters A (65) through T (84). Together with the data folder,
        ' that makes 21 folders.
        Return {Application.StartupPath}.Concat(Enumerable.Range(0, 20).Select(Function(i) Path.Combine(Application.StartupPath, "CYVOVEL_" & Chr(65 + i))))
    End Function
End Class
