' Downloads text from a configured URL on a worker thread, saves it beside the executable when it
' is long enough, copies it into twenty lettered subdirectories, and schedules the next attempt.
' Execute starts GetWebInfo and pumps the message loop until the thread finishes, so the caller
' waits while the window stays responsive. When AddFname is set, a yyyyMMdd prefix taken from
' _PrefixDate is added to both the URL and the local file name, and a successful run can move that
' date forward so the next day's file is fetched. Results are reported through LastSuccess,
' NextTry, ErrorMsg and Change, which GetWebInfo updates at the end of a run.
Imports System.Threading

Public Class EDCClass
    ''' <summary>
    ''' The value "DayAhead" is the only one that changes behaviour: it makes ClearOldFiles run on
    ''' the startup folder and on each copy directory.
    ''' </summary>
    Private _Section As String
    Private _NotTried As Boolean
    Private _LastAttempt As DateTime
    Private _LastSuccess As DateTime
    ''' <summary>
    ''' Execute never reads this value; it is only set by the constructor and GetWebInfo and then
    ''' reported through NextTry.
    ''' </summary>
    Private _NextTry As DateTime
    Private _WebRef As String
    ''' <summary>
    ''' Holds the full URL of the last attempt, including any appended prefixed file name.
    ''' </summary>
    Private _WebRefUsed As String
    Private _UpdMin As Integer
    Private _OnceDaily As Boolean
    Private _AddFname As Boolean
    Private _Running As Boolean
    Private _MinSize As Integer
    Private _FileName As String
    Private _TextFileName As String
    Private _Change As Boolean
    Private _ErrorMsg As String
    ''' <summary>
    ''' Date used for the file-name prefix. BuildFname never lets it fall behind today, but it may
    ''' run one day ahead after a success.
    ''' </summary>
    Private _PrefixDate As DateTime
    Private _SuccessFname As String


    Public Sub New(ByVal Section As String, ByVal WebRef As String, ByVal UpdMin As Integer, ByVal OnceDaily As Boolean, ByVal AddFname As Boolean, ByVal FileName As String, ByVal TextFileName As String, ByVal MinSize As Integer, ByVal NextTryDT As DateTime)
        _Section = Section
        _NotTried = True
        _NextTry = NextTryDT
        _WebRef = WebRef
        ' Until the first run, the URL used is the same as the configured one.
        _WebRefUsed = WebRef
        _UpdMin = UpdMin
        _OnceDaily = OnceDaily
        _AddFname = AddFname
        _FileName = FileName
        _MinSize = MinSize
        _Running = False
        _Change = True
        _TextFileName = TextFileName
        _ErrorMsg = ""
        _PrefixDate = Now.Date
        _SuccessFname = ""
    End Sub

    Public Property WebRef() As String
        Get
            Return _WebRef
        End Get
        Set(ByVal Value As String)
            _WebRef = Value
        End Set
    End Property
    Public ReadOnly Property WebRefUsed() As String
        Get
            Return _WebRefUsed
        End Get
    End Property
    Public ReadOnly Property SuccessFName() As String
        Get
            Return _SuccessFname
        End Get
    End Property
    Public Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal Value As String)
            _FileName = Value
        End Set
    End Property
    Public ReadOnly Property NotTried() As Boolean
        Get
            Return _NotTried
        End Get
    End Property
    Public ReadOnly Property LastAttempt() As DateTime
        Get
            Return _LastAttempt
        End Get
    End Property
    Public ReadOnly Property LastSuccess() As DateTime
        Get
            Return _LastSuccess
        End Get
    End Property
    Public ReadOnly Property NextTry() As DateTime
        Get
            Return _NextTry
        End Get
    End Property
    Public Property TextFileName() As String
        Get
            Return _TextFileName
        End Get
        Set(ByVal Value As String)
            _TextFileName = Value
        End Set
    End Property
    Public Property OnceDaily() As Boolean
        Get
            Return _OnceDaily
        End Get
        Set(ByVal Value As Boolean)
            _OnceDaily = Value
        End Set
    End Property
    Public Property UpdMin() As Integer
        Get
            Return _UpdMin
        End Get
        Set(ByVal Value As Integer)
            _UpdMin = Value
        End Set
    End Property
    Public Property AddFname() As Boolean
        Get
            Return _AddFname
        End Get
        Set(ByVal Value As Boolean)
            _AddFname = Value
        End Set
    End Property
    Public Property Running() As Boolean
        Get
            Return _Running
        End Get
        Set(ByVal Value As Boolean)
            _Running = Value
        End Set
    End Property
    Public Property MinSize() As Integer
        Get
            Return _MinSize
        End Get
        Set(ByVal Value As Integer)
            _MinSize = Value
        End Set
    End Property
    Public Property Change() As Boolean
        Get
            Return _Change
        End Get
        Set(ByVal Value As Boolean)
            _Change = Value
        End Set
    End Property
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property
    Public Sub Execute()
        ' Prevents a second concurrent download. GetWebInfo clears _Running on the worker thread
        ' when it finishes.
        If _Running Then Exit Sub
        _Running = True

        Dim t As New Thread(AddressOf GetWebInfo)
        t.Start()

        ' Waits for the thread to leave Unstarted so the next loop does not end before the worker
        ' has begun. DoEvents keeps the form processing messages during the wait.
        Do While t.ThreadState = ThreadState.Unstarted
            Application.DoEvents()
        Loop

        Do While t.ThreadState = ThreadState.Running
            Application.DoEvents()
        Loop
    End Sub
    Private Sub GetWebInfo()
        _LastAttempt = DateTime.Now
        _ErrorMsg = ""
        Dim WRef As String = _WebRef
        Dim PartFileName As String = _FileName
        Dim ApPath As String = Application.StartupPath

        If _AddFname Then
            ' For example, if _FileName is empty and the prefix date is month 3, day 7, the URL
            ' gets "/yyyy0307-da.csv" appended.
            If Right(WRef, 1) <> "/" Then WRef = WRef & "/"
            PartFileName = BuildFname()
            'Also need to look for file because name is built off _PrefixDate and if you exit and restart program and _NextTry says try it on the same day, if the file already exists then inc the _PrefixDate for the next one.
            If Now.Date = _PrefixDate Then
                If System.IO.File.Exists(ApPath & "/" & PartFileName) Then
                    _PrefixDate = Now.AddDays(1).Date
                    PartFileName = BuildFname()
                End If
            End If
            WRef = WRef & PartFileName
        End If
        _WebRefUsed = WRef
        Dim WebDwn As Boolean = False
        Dim WebInfo As String = ""
        Try
            Dim client As New System.Net.WebClient
            ' The download blocks only the worker thread. Any failure, such as a network or HTTP
            ' error, is caught and leaves WebInfo empty.
            WebInfo = client.DownloadString(WRef)
        Catch ex As Exception
            _ErrorMsg = ex.ToString
        End Try
        ' When the download throws, WebInfo stays empty and _ErrorMsg keeps the exception text.
        If WebInfo.Length > _MinSize Then
            Try
                System.IO.File.WriteAllText(ApPath & "\" & PartFileName, WebInfo)
                WebDwn = True
                BuildDupInDirs(_Section, ApPath, WebInfo, PartFileName)
                ' Any non-empty _TextFileName compares greater than "". The file receives the
                ' current timestamp, and its copies pass an empty section so they do not trigger
                ' cleanup.
                If _TextFileName > "" Then
                    Try
                        Dim itxt As String = Now.ToString
                        System.IO.File.WriteAllText(ApPath & "\" & _TextFileName, itxt)
                        WebDwn = True
                        BuildDupInDirs("", ApPath, itxt, TextFileName)
                    Catch ex As Exception
                        _ErrorMsg = ex.ToString
                    End Try
                End If
                ' Cleanup is skipped if an earlier write threw. However, WebDwn may already be
                ' True, so the run can still be recorded as a success.
                If _Section = "DayAhead" Then ClearOldFiles(ApPath)
            Catch ex As Exception
                _ErrorMsg = ex.ToString
            End Try
        ElseIf _ErrorMsg = "" Then
            ' This is reached only when the download returned too little text without throwing, so
            ' an exception message is never overwritten.
            _ErrorMsg = "Download size (" & WebInfo.Length.ToString & ") below minimum size."
        End If

        ' Default schedule: try again after _UpdMin minutes, whether the run succeeded or not.
        _NextTry = Now.AddMinutes(_UpdMin)
        If WebDwn Then
            _LastSuccess = Now
            _SuccessFname = PartFileName
            ' Once-daily sources are next tried one minute after the coming midnight.
            If _OnceDaily Then _NextTry = Now.AddDays(1).Date.AddMinutes(1)
            If _AddFname Then
                ' If the prefix is today or earlier, it moves to the next day and a retry is set
                ' for one minute later, so the following day's file is requested soon. Once the
                ' prefix reaches tomorrow, this branch stops and the schedule set above applies.
                If _PrefixDate < Now.AddDays(1).Date Then
                    _PrefixDate = _PrefixDate.AddDays(1).Date
                    _NextTry = Now.AddMinutes(1)
                End If
            End If
        End If
        ' Set after each run, whatever the outcome, so a caller polling Change knows there are new
        ' values to show.
        _Change = True
        _Running = False
        _NotTried = False
    End Sub
    Private Function BuildFname() As String
        ' Moves a stale prefix forward to today but never moves a future prefix back.
        If _PrefixDate < Now.Date Then
            _PrefixDate = Now.Date
        End If
        Dim ans As String = _PrefixDate.Year.ToString                           'Yr
        ans = ans & _PrefixDate.Month.ToString("00")                            'Mth
        ans = ans & _PrefixDate.Day.ToString("00")                              'Day
        ' An empty _FileName gives the default "-da.csv" suffix. Otherwise _FileName is appended
        ' directly after the date with no separator.
        If _FileName = "" Then
            ans = ans & "-da.csv"
        Else
            ans = ans & _FileName
        End If
        Return ans
    End Function
    Private Sub BuildDupInDirs(ByVal Section As String, ByVal Path As String, ByVal FileData As String, ByVal FileName As String)
        ' Copy failures are ignored. A directory that cannot be created is skipped and the loop
        ' goes on to the next letter.
        Dim DirNo As Integer = 1
        Do While DirNo <= 20    ' A to T
            ' Chr(DirNo + 64) maps 1 to "A" and 20 to "T".
            Dim DPath As String = Path & "\CYVOVEL_" & Chr(DirNo + 64)
            If Not System.IO.Directory.Exists(DPath) Then
                Try
                    System.IO.Directory.CreateDirectory(DPath)
                Catch ex As Exception
                    'do nothing if create dir fails
                End Try
            End If
            If System.IO.Directory.Exists(DPath) Then
                Try
                    System.IO.File.WriteAllText(DPath & "\" & FileName, FileData)
                    'such as:  "C:\EDC3\CYVOVEL_C\20111011-da.csv"
                Catch ex As Exception
                    'do nothing if write fails
                End Try
                If Section = "DayAhead" Then ClearOldFiles(DPath)
            End If
            DirNo += 1
        Loop
    End Sub
    Private Sub ClearOldFiles(ByVal Path As String)
        ' The cutoff is ten days before now, compared with each file's creation time. Only names
        ' ending in "-da.csv" match, so files with other suffixes are never removed.
        Dim cutdte As DateTime = Now.AddDays(-10)
        For Each fn As String In System.IO.Directory.GetFiles(Path, "*-da.csv")
            If System.IO.File.GetCreationTime(fn) < cutdte Then
                Try
                    ' Files that cannot be deleted are left in place, and the loop continues with
                    ' the rest.
                    System.IO.File.Delete(fn)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

End Class
