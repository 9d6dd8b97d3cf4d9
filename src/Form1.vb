' A Windows Forms front end that polls three data sources, labelled Day Ahead, Real Time and
' Temp/Heat, each held as an EDCClass in EDCInfo. The constructor builds the three entries from
' EDC3.config or from built-in defaults, then starts a one-second timer. Each tick starts at most
' one due source and copies the status of any changed, idle source into that source's row of text
' boxes and the shared error box. A menu item writes the current settings back to the config file
' in the same element layout that SetEDCInfo reads.
Imports System.Xml
Imports System.Threading
Imports System.Web

Public Class Form1

    ''' <summary>
    ''' Tracks which source last put text in tbError, so that only that source's later clean result
    ''' clears the box.
    ''' </summary>
    Private LastErrorLabel As String = ""
    ''' <summary>
    ''' Declared with upper bound 3, giving four slots; only indexes 0 to 2 are filled and used.
    ''' </summary>
    Public EDCInfo(3) As EDCClass
    ''' <summary>
    ''' Form creation time; a LastSuccess earlier than this is shown blank in the timer's display.
    ''' </summary>
    Private OrigDt As Date = Date.Now
    Private configFName As String = Application.StartupPath & "\EDC3.config"
    ''' <summary>
    ''' WithEvents is what lets xTimerTick attach to this timer through its Handles clause.
    ''' </summary>
    Private WithEvents xTimer As New System.Windows.Forms.Timer()

    Sub New()
        InitializeComponent()
        ' Runs before the timer starts, so every tick finds EDCInfo(0) to EDCInfo(2) already
        ' built.
        SetEDCInfo()
        xTimer.Interval = 1000
        xTimer.Start()
        tbPath.Text = Application.StartupPath
    End Sub

    Private Sub xTimerTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTimer.Tick
        Dim xStarted As Boolean = False
        For xx As Integer = 0 To 2
            ' Starts a source only when the current time is past its NextTry and it is not
            ' running. xStarted limits each tick to one start, so if all three are due, they
            ' launch on three successive ticks.
            If Date.Compare(Date.Now, EDCInfo(xx).NextTry) > 0 AndAlso Not xStarted And Not EDCInfo(xx).Running Then
                EDCInfo(xx).Execute()
                xStarted = True
            End If
            ' Refreshes a source's row only while it is idle. Change is cleared afterwards, so an
            ' unchanged source leaves its boxes alone on later ticks.
            If EDCInfo(xx).Change And Not EDCInfo(xx).Running Then
                Select Case xx
                    Case 0
                        ' A source with no attempt yet shows blank attempt and success times
                        ' instead of default dates.
                        If EDCInfo(xx).NotTried Then
                            tbLDR1.Text = ""
                            tbLSR1.Text = ""
                        Else
                            tbLDR1.Text = EDCInfo(xx).LastAttempt.ToString
                            If Date.Compare(EDCInfo(xx).LastSuccess, OrigDt) < 0 Then
                                tbLSR1.Text = ""
                            Else
                                tbLSR1.Text = EDCInfo(xx).LastSuccess.ToString
                            End If
                        End If
                        tbNRA1.Text = EDCInfo(xx).NextTry.ToString
                        tbWR1.Text = EDCInfo(xx).WebRefUsed
                        tbAU1.Text = EDCInfo(xx).UpdMin.ToString
                        tbFN1.Text = EDCInfo(xx).SuccessFName
                        UpdErrorBox("Day Ahead", EDCInfo(xx).ErrorMsg)
                    Case 1
                        If EDCInfo(xx).NotTried Then
                            tbLDR2.Text = ""
                            tbLSR2.Text = ""
                        Else
                            tbLDR2.Text = EDCInfo(xx).LastAttempt.ToString
                            If Date.Compare(EDCInfo(xx).LastSuccess, OrigDt) < 0 Then
                                tbLSR2.Text = ""
                            Else
                                tbLSR2.Text = EDCInfo(xx).LastSuccess.ToString
                            End If
                        End If
                        tbNRA2.Text = EDCInfo(xx).NextTry.ToString
                        tbWR2.Text = EDCInfo(xx).WebRefUsed
                        tbAU2.Text = EDCInfo(xx).UpdMin.ToString
                        tbFN2.Text = EDCInfo(xx).SuccessFName
                        UpdErrorBox("Real Time", EDCInfo(xx).ErrorMsg)
                    Case 2
                        If EDCInfo(xx).NotTried Then
                            tbLDR3.Text = ""
                            tbLSR3.Text = ""
                        Else
                            tbLDR3.Text = EDCInfo(xx).LastAttempt.ToString
                            If Date.Compare(EDCInfo(xx).LastSuccess, OrigDt) < 0 Then
                                tbLSR3.Text = ""
                            Else
                                tbLSR3.Text = EDCInfo(xx).LastSuccess.ToString
                            End If
                        End If
                        tbNRA3.Text = EDCInfo(xx).NextTry.ToString
                        tbWR3.Text = EDCInfo(xx).WebRefUsed
                        tbAU3.Text = EDCInfo(xx).UpdMin.ToString
                        tbFN3.Text = EDCInfo(xx).SuccessFName
                        UpdErrorBox("Temp/Heat", EDCInfo(xx).ErrorMsg)
                End Select
                EDCInfo(xx).Change = False
            End If
        Next xx
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub UpdErrorBox(ByVal Label As String, ByVal ErrorMsg As String)
        ' A message overwrites the box and records its label. A blank message clears the box only
        ' when the same label posted the last error, so one source's clean run cannot erase
        ' another source's error.
        If ErrorMsg > "" Then
            tbError.Text = Label & " - " & Date.Now.ToString & " - " & ErrorMsg
            LastErrorLabel = Label
        Else
            If LastErrorLabel = Label Then
                tbError.Text = ""
                LastErrorLabel = ""
            End If
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim xVer As New dialogVersion
        xVer.ShowDialog()
    End Sub

    Private Sub ExitApplicationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitApplicationToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub WriteEDCConfig()
        Dim XmlWr As XmlTextWriter
        Try
            ' Overwrites EDC3.config in the startup folder. Any failure here or later in the write
            ' is reported in a message box and is not rethrown.
            XmlWr = New XmlTextWriter(configFName, System.Text.Encoding.UTF8)
            ' Passing True marks the XML declaration as standalone.
            XmlWr.WriteStartDocument(True)
            XmlWr.Formatting = Formatting.Indented
            XmlWr.Indentation = 2
            XmlWr.WriteStartElement("configuration")
            Dim EDC As EDCClass
            Dim xSource As String
            ' UBound(EDCInfo) is 3, so this loop covers indexes 0 to 2, the three filled entries.
            For xx As Integer = 0 To UBound(EDCInfo) - 1
                EDC = EDCInfo(xx)
                xSource = ""
                Select Case xx
                    Case 0
                        ' These element names must match the ones SetEDCInfo looks up, or a saved
                        ' setting falls back to its default on the next start.
                        xSource = "DayAhead"
                    Case 1
                        xSource = "RealTime"
                    Case 2
                        xSource = "TempHeat"
                End Select
                XmlWr.WriteStartElement(xSource)
                XmlWr.WriteStartElement("WebRef")
                XmlWr.WriteString(HttpUtility.UrlEncode(EDC.WebRef))
                XmlWr.WriteEndElement()
                XmlWr.WriteStartElement("UpdMin")
                XmlWr.WriteString(EDC.UpdMin.ToString)
                XmlWr.WriteEndElement()
                XmlWr.WriteStartElement("OnceDaily")
                XmlWr.WriteString(EDC.OnceDaily.ToString)
                XmlWr.WriteEndElement()
                XmlWr.WriteStartElement("AddFname")
                XmlWr.WriteString(EDC.AddFname.ToString)
                XmlWr.WriteEndElement()
                XmlWr.WriteStartElement("FileName")
                XmlWr.WriteString(EDC.FileName)
                XmlWr.WriteEndElement()
                XmlWr.WriteStartElement("TextFileName")
                XmlWr.WriteString(EDC.TextFileName)
                XmlWr.WriteEndElement()
                XmlWr.WriteStartElement("MinSize")
                XmlWr.WriteString(EDC.MinSize.ToString)
                XmlWr.WriteEndElement()
                XmlWr.WriteEndElement()
            Next xx
            XmlWr.WriteEndElement()
            XmlWr.WriteEndDocument()
            ' Closing flushes the buffered XML to the file.
            XmlWr.Close()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Unable to write configuration due to the following error:  " & ex.Message, "Error")
        End Try
    End Sub

    Private Sub SaveParemetersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveParemetersToolStripMenuItem.Click
        WriteEDCConfig()
    End Sub

    Private Sub SetEDCInfo()
        Dim xFirstNext As Date = Date.Now.AddSeconds(5)
        Dim xSource As String
        Dim XMLDoc As New XmlDataDocument
        Dim xml As XmlNodeList
        Dim xfs As System.IO.FileStream
        Dim xWebRef As String
        Dim xUpdMin As Integer
        Dim xOnceDaily As Boolean
        Dim xAddFname As Boolean
        Dim xFileName As String
        Dim xTextFileName As String
        Dim xMinSize As Integer
        Try
            ' With no resolver, loading does not fetch external resources such as DTDs.
            XMLDoc.XmlResolver = Nothing
            xfs = New System.IO.FileStream(configFName, IO.FileMode.Open, IO.FileAccess.Read)
            ' If the file is missing or unreadable, the exception is swallowed and XMLDoc stays
            ' empty, so every source takes the defaults below.
            XMLDoc.Load(xfs)
            xfs.Close()
        Catch ex As Exception
            If xfs IsNot Nothing Then xfs.Close()
        End Try
        xSource = ""
        For xx As Integer = 0 To 2
            Select Case xx
                Case 0
                    xSource = "DayAhead"
                Case 1
                    xSource = "RealTime"
                Case 2
                    xSource = "TempHeat"
            End Select
            xml = XMLDoc.GetElementsByTagName(xSource)
            ' A nonzero count converts to True. Only the first element with the source's name is
            ' read, and each child element must be present and convertible by CInt or CBool.
            If xml.Count Then
                ' WebRef is URL-decoded when read, as WriteEDCConfig writes it URL-encoded.
                xWebRef = HttpUtility.UrlDecode(xml(0).Item("WebRef").InnerText)
                xUpdMin = CInt(xml(0).Item("UpdMin").InnerText)
                xOnceDaily = CBool(xml(0).Item("OnceDaily").InnerText)
                xAddFname = CBool(xml(0).Item("AddFname").InnerText)
                xFileName = xml(0).Item("FileName").InnerText
                xTextFileName = xml(0).Item("TextFileName").InnerText
                xMinSize = CInt(xml(0).Item("MinSize").InnerText)
                EDCInfo(xx) = New EDCClass(xSource, xWebRef, xUpdMin, xOnceDaily, _
                           xAddFname, xFileName, xTextFileName, xMinSize, xFirstNext)
            Else
                ' Built-in defaults, used when the config has no element for this source.
                Select Case xx
                    Case 0
                        EDCInfo(xx) = New EDCClass(xSource, "http://www.pjm.com/pub/account/lmpda/", _
                           5, True, True, "-da.csv", "DayAhead.txt", 1000000, xFirstNext)
                    Case 1
                        EDCInfo(xx) = New EDCClass(xSource, "http://www.pjm.com/pub/account/lmpgen/lmppost.html", _
                           5, False, False, "ptpConsolidatedLMP.html", "RealTime.txt", 0, xFirstNext)
                    Case 2
                        EDCInfo(xx) = New EDCClass(xSource, "http://m.wund.com/cgi-bin/findweather/getForecast?brand=mobile&query=61109", _
                           5, False, False, "TempHeat.html", "TempHeat.txt", 0, xFirstNext)
                End Select
            End If
            ' Adds ten seconds per source so the three first attempts do not start together.
            xFirstNext = xFirstNext.AddSeconds(10)
        Next xx
    End Sub

    Private Sub UpdateParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateParametersToolStripMenuItem.Click
        Dim EDC3Params As New EDC3Params
        ' Show opens the parameters form modelessly, so the timer and this form keep running. The
        ' About dialog above uses ShowDialog and is modal.
        EDC3Params.Show()
    End Sub
End Class
