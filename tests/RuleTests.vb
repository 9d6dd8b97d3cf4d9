Imports System.Reflection

''' <summary>
''' The rules the jobs rest on, each run in the program itself (see Harness).
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub DayAheadNamesFollowTheDateAndOnceDaily()
        RunInProgram(AddressOf DayAheadNamesBody)
    End Sub

    Public Shared Sub DayAheadNamesBody(ByVal main As Form1)
        Dim today As String = Date.Now.ToString("yyyyMMdd") & "-da.csv"
        Dim tomorrow As String = Date.Now.AddDays(1).ToString("yyyyMMdd") & "-da.csv"
        Using site As New TestSite
            site.Pages(today) = "prices for today"
            site.Pages(tomorrow) = "prices for tomorrow"
            'an empty suffix gives "-da.csv"
            Dim dayAhead As New EDCClass("DayAhead", site.Url, 5, True, True, "", "", 5, Date.Now)
            Attempt(dayAhead)
            Assert.Equal(site.Url & today, dayAhead.WebRefUsed)
            Assert.InRange((dayAhead.NextTry - Date.Now).TotalSeconds, 50, 60)
            'the next day's file, then Once Daily waits for 00:01 of the next day
            Attempt(dayAhead)
            Assert.Equal(tomorrow, dayAhead.SuccessFName)
            Assert.Equal(Date.Today.AddDays(1).AddMinutes(1), dayAhead.NextTry)
            'a new start on the same day finds today's file and asks for the next day's
            Dim restarted As New EDCClass("DayAhead", site.Url, 5, False, True, "", "", 5, Date.Now)
            Attempt(restarted)
            Assert.Equal(tomorrow, restarted.SuccessFName)
        End Using
    End Sub

    Private Shared Sub Attempt(ByVal edc As EDCClass)
        edc.Execute()
        Assert.True(Pump(5, Function() Not edc.Running))
        Assert.Equal("", edc.ErrorMsg)
    End Sub

    <Fact>
    Public Sub UpdateMinutesAndMinimumSizeRejectBadEntries()
        RunInProgram(AddressOf ValidationBody)
    End Sub

    Public Shared Sub ValidationBody(ByVal main As Form1)
        main.UpdateParametersToolStripMenuItem.PerformClick()
        Dim dialog As EDC3Params = Application.OpenForms.OfType(Of EDC3Params)().Single()
        Assert.Equal("Invalid entry, must be number.", Leave(dialog.tbUpdMin, "nine", dialog.tbWebRef))
        Assert.True(dialog.tbUpdMin.Focused)
        Assert.Equal("", Leave(dialog.tbUpdMin, "9", dialog.tbWebRef))
        Assert.Equal("Invalid entry, must be 1 or greater.", Leave(dialog.tbMinSize, "0", dialog.tbWebRef))
        Assert.True(dialog.tbMinSize.Focused)
        dialog.tbMinSize.Text = "1"
    End Sub

    'type into the box and move the focus on: what the message box said
    Private Shared Function Leave(ByVal box As TextBox, ByVal text As String, ByVal nextBox As TextBox) As String
        Dim said As String = ""
        box.Focus()
        box.Text = text
        Dim poll As Timer = OnDialog(Sub(message)
                                        said = message.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(message)
                                        message.Close()
                                    End Sub)
        nextBox.Focus()
        Pump(1, Function() said <> "")
        poll.Stop()
        Return said
    End Function
End Class
