' WinForms under Mono: every test on the one thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

' The installer's jobs, each run through the program's own start.
Public Class InstallerTests
    ''' <summary>
    ''' The 13 names the stub server publishes in each round and the install test expects to find in
    ''' the target folder afterwards.
    ''' </summary>
    Private Shared ReadOnly Files As String() = {"PdfSharp.dll", "PrirobexR20.dll", "PrirobexFBA20.dll", "PrirobexFCM20.dll", "PrirobexDICH24.dll", "PrirobexUNSC24.dll",
        "Microsoft.Office.Interop.Excel.dll", "Microsoft.Office.Interop.Word.dll", "DICHIARA24.exe", "IVAN24.exe", "IVAB24.exe", "CUD24.exe", "UNSC24.exe"}

    ' Starts the program as its Sub Main does and hands its window to stepDone every 50 ms until stepDone
    ' returns True or a minute passes; then closes the window if it is still open, so that Sub Main returns.
    Private Shared Sub RunProgram(ByVal stepDone As Func(Of frmInstalla, Boolean))
        ' The deadline is only checked on ticks that find an open frmInstalla, and only after
        ' stepDone has returned False, because OrElse stops at the first True.
        Dim deadline As Date = Date.Now.AddMinutes(1)
        ' The Tick handler runs on this same thread inside the message loop that Sub Main starts,
        ' so stepDone may touch the form's controls directly.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim form As frmInstalla = Application.OpenForms.OfType(Of frmInstalla)().FirstOrDefault()
                                   If form IsNot Nothing AndAlso (stepDone(form) OrElse Date.Now > deadline) Then
                                       timer.Stop()
                                       If Not form.IsDisposed Then form.Close()
                                   End If
                               End Sub
        timer.Start()
        ' This call blocks until Sub Main returns. That is why the timer has to be started first:
        ' it is the only way the test acts while the window is up.
        GetType(frmInstalla).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        timer.Dispose()
    End Sub

    <Fact>
    Public Sub Start_ShowsTheInstallWindow()
        ' These locals are set inside the tick callback and read after RunProgram returns. The
        ' callback returns True at once, so they are captured on the first tick that finds the
        ' window.
        Dim title As String = "", bounds As Rectangle, screenArea As Rectangle, topMost As Boolean, logo As Size, visible As String() = {}
        RunProgram(Function(form)
                       title = form.Text
                       bounds = form.Bounds
                       screenArea = Screen.FromControl(form).WorkingArea
                       topMost = form.TopMost
                       logo = CType(form.Controls("picLogo"), PictureBox).Image.Size
                       visible = form.Controls.Cast(Of Control)().Where(Function(c) c.Visible).Select(Function(c) c.Name).ToArray()
                       Return True
                   End Function)
        Assert.Equal("Installazione Dichiarativi 2024", title)
        Assert.Equal(New Size(430, 390), bounds.Size)
        ' This checks horizontal centring within the working area only. For example, with a
        ' working area 1920 wide, (1920 - 430) \ 2 = 745, so the left edge must sit 745 pixels
        ' from the area's left side.
        Assert.Equal((screenArea.Width - 430) \ 2, bounds.X - screenArea.X)
        Assert.True(topMost)
        Assert.Equal(New Size(50, 50), logo)
        ' The expected names are compared in the order they appear in the Controls collection, not
        ' just as a set.
        Assert.Equal({"Label1", "lblS1", "picLogo", "lbl4", "lbl3", "lbl2", "lbl1", "btnInstalla"}, visible)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheWindowAndEndsTheProgram()
        Dim closedByButton As Boolean
        RunProgram(Function(form)
                       Dim esci As Button = CType(form.Controls("btnEsci"), Button)
                       esci.Visible = True ' as an install leaves it
                       esci.Enabled = True
                       esci.PerformClick()
                       ' This is only True if the click disposed the form before PerformClick
                       ' returned. In that case the close in RunProgram is skipped.
                       closedByButton = form.IsDisposed
                       Return True
                   End Function)
        Assert.True(closedByButton)
    End Sub

    <Fact>
    Public Sub Install_DownloadsTheFilesAndReplacesThoseAlreadyThere()
        Dim published As String = TempFolder(), work As String = TempFolder()
        ' Binding to port 0 makes the system pick a free port. The probe is stopped so that the
        ' server thread can bind the same number.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ' The thread is a background thread because the server's accept loop never ends, and a
        ' background thread does not keep the test process alive.
        Dim server As New Threading.Thread(Sub() DownloadServer.Main({port.ToString(), published})) With {.IsBackground = True}
        server.Start()
        ' Every web request now goes to the stub server. The stub reads the full URL from the
        ' request line.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", port)
        Environment.CurrentDirectory = work
        ' The installed files are expected under a folder named "C:" inside work, relative to the
        ' current directory set on the line before.
        Dim target As String = Path.Combine(work, "C:", "SSTUDIO", "DICHIARA24")
        ' the second install finds the first one's files there; in the third UNSC24.exe is no longer published
        For Each round As Integer In {1, 2, 3}
            For Each name As String In Files
                ' Each round serves different bytes for each name, so Holds can tell this round's
                ' files from those left by the previous round.
                File.WriteAllBytes(Path.Combine(published, name), Served(name, round))
            Next
            If round = 3 Then File.Delete(Path.Combine(published, "UNSC24.exe"))
            Dim shown As String = "", installed As Boolean
            RunProgram(Function(form)
                           Dim installa As Button = CType(form.Controls("btnInstalla"), Button)
                           If installa.Visible Then installa.PerformClick()
                           ' Returning False keeps the polling going until the exit button shows
                           ' or the deadline passes.
                           If Not form.Controls("btnEsci").Visible Then Return False
                           shown = If(form.Controls("lbl6").Visible, form.Controls("lbl6").Text, "")
                           ' In round 3, installed is still computed, but only the failure message
                           ' is asserted.
                           installed = Files.All(Function(name) Holds(Path.Combine(target, name), Served(name, round)))
                           Return True
                       End Function)
            If round = 3 Then
                Assert.StartsWith("Installazione non riuscita: ", shown)
            Else
                Assert.StartsWith("Installazione completata", shown)
                Assert.True(installed, "the exit shows before the 13 files hold the served bytes")
            End If
        Next
        Assert.All({"IVAN", "CUD", "UNSC"}, Sub(folder) Assert.True(Directory.Exists(Path.Combine(target, folder))))
    End Sub

    Private Shared Function Served(ByVal name As String, ByVal round As Integer) As Byte()
        ' For example, ("CUD24.exe", 2) gives the ASCII bytes of "CUD24.exe round 2".
        Return Text.Encoding.ASCII.GetBytes(name & " round " & round)
    End Function

    Private Shared Function Holds(ByVal file As String, ByVal bytes As Byte()) As Boolean
        Try
            Return IO.File.ReadAllBytes(file).SequenceEqual(bytes)
        Catch ex As IOException ' not there yet, or still being written
            Return False
        End Try
    End Function

    Private Shared Function TempFolder() As String
        ' A random name under the temp folder gives each call a new, empty folder. FullName
        ' returns its absolute path.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function
End Class
