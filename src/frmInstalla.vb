''' <summary>
''' Builds a folder tree under C:\SSTUDIO\DICHIARA24 and fills it with program files and libraries
''' fetched from a fixed web server, all started from a single click. Installa starts thirteen
''' asynchronous downloads, and they all run at the same time, each on its own WebClient. Every
''' client's progress event writes to the same progress bar and percentage label, so the display
''' follows whichever file reported last rather than the overall total. Every started client's
''' completion event goes to Scaricato, which counts finished downloads and keeps the most recent
''' error message in lbl6. When the count reaches thirteen, Fine restores the cursor and shows the
''' exit button, which disposes the form.
''' </summary>
Public Class frmInstalla
    ''' <summary>
    ''' One WebClient per file is needed because a WebClient cannot start a second asynchronous
    ''' operation while one is still running, so sharing a client would make the second
    ''' DownloadFileAsync call throw.
    ''' </summary>
    Dim WithEvents downExcel As New System.Net.WebClient
    Dim WithEvents downWord As New System.Net.WebClient
    Dim WithEvents downSharp As New System.Net.WebClient
    Dim WithEvents downR As New System.Net.WebClient
    Dim WithEvents downFBA As New System.Net.WebClient
    Dim WithEvents downFCM As New System.Net.WebClient
    Dim WithEvents downLibDich As New System.Net.WebClient
    Dim WithEvents downLibUNSC As New System.Net.WebClient
    Dim WithEvents downDich As New System.Net.WebClient
    Dim WithEvents downF24 As New System.Net.WebClient
    Dim WithEvents downIvan As New System.Net.WebClient
    Dim WithEvents downIvab As New System.Net.WebClient
    Dim WithEvents downImu As New System.Net.WebClient
    Dim WithEvents downCUD As New System.Net.WebClient
    Dim WithEvents downUNSC As New System.Net.WebClient
    ''' <summary>
    ''' s1 and s2 are reused scratch strings: s1 holds first a folder path and then a source URL,
    ''' and s2 holds the destination path. Reassigning them after a download starts does not affect
    ''' that download, because the Uri and the path string have already been passed in.
    ''' </summary>
    Dim s1 As String = ""
    Dim s2 As String = ""
    ''' <summary>
    ''' Counts completed downloads, failed ones included; Scaricato compares it with 13, the number
    ''' of downloads Installa starts. It is never reset, which only works because the install button
    ''' is disabled after the first click.
    ''' </summary>
    Dim conteggio As Byte = 0

    ''' <summary>
    ''' The progress bar, percentage label, result label and exit button start hidden; the first
    ''' progress event reveals the bar, and Fine reveals the rest. TopMost keeps the dialog above
    ''' other windows while files are replaced underneath it.
    ''' </summary>
    Private Sub frmInstalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Installazione Dichiarativi 2024"
        Me.Width = 430
        Me.Height = 390
        Me.CenterToScreen()
        Me.TopMost = True
        pBarContabile.Visible = False
        lblContabilita.Visible = False
        lbl6.Visible = False
        btnEsci.Enabled = False
        btnEsci.Visible = False
    End Sub

    Private Sub frmInstalla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    Private Sub frmInstalla_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    ''' <summary>
    ''' The only entry point for the installation; the button hides itself inside Installa, so this
    ''' runs at most once per form instance.
    ''' </summary>
    Private Sub btnInstalla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstalla.Click
        Installa()
    End Sub

    ''' <summary>
    ''' The method returns almost immediately: it creates folders synchronously and then only starts
    ''' downloads, with all results arriving later through the completion handlers.
    ''' </summary>
    Private Sub Installa()
        ' Disabling the button first prevents a second click from calling DownloadFileAsync on
        ' clients that are still busy, which would throw.
        btnInstalla.Enabled = False
        btnInstalla.Visible = False
        'Fase1
        s1 = "C:\SSTUDIO"
        ' Each folder is created only if it is missing, so rerunning the installer on a machine
        ' that already has the tree leaves existing folders and their contents untouched.
        If My.Computer.FileSystem.DirectoryExists(s1) = False Then
            My.Computer.FileSystem.CreateDirectory(s1)
        End If

        ' Parents are checked before children, so by the time the subfolders below are tested,
        ' C:\SSTUDIO already exists.
        s1 = "C:\SSTUDIO\DICHIARA24"
        If My.Computer.FileSystem.DirectoryExists(s1) = False Then
            My.Computer.FileSystem.CreateDirectory(s1)
        End If

        s1 = "C:\SSTUDIO\DICHIARA24\IVAN"
        If My.Computer.FileSystem.DirectoryExists(s1) = False Then
            My.Computer.FileSystem.CreateDirectory(s1)
        End If

        s1 = "C:\SSTUDIO\DICHIARA24\IVAB"

        s1 = "C:\SSTUDIO\DICHIARA24\CUD"
        If My.Computer.FileSystem.DirectoryExists(s1) = False Then
            My.Computer.FileSystem.CreateDirectory(s1)
        End If

        s1 = "C:\SSTUDIO\DICHIARA24\UNSC"
        If My.Computer.FileSystem.DirectoryExists(s1) = False Then
            My.Computer.FileSystem.CreateDirectory(s1)
        End If

        '*******************
        'sharp
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/PdfSharp.dll"
        ' Any existing copy is deleted before the download, so a stale file is not left in place.
        ' Errors from Kill are swallowed, for example when the file is locked because the program
        ' is running. In that case the download itself then fails, and the failure is reported
        ' through Scaricato instead of here.
        s2 = "C:\SSTUDIO\DICHIARA24\PdfSharp.dll"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        ' Starting the download does not wait for it; the next file's block runs at once, so all
        ' transfers overlap.
        downSharp.DownloadFileAsync(New Uri(s1), s2)

        '20R
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/PrirobexR20.dll"
        s2 = "C:\SSTUDIO\DICHIARA24\PrirobexR20.dll"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        ' The same delete-then-download pattern repeats for every file below, each with its own
        ' client and therefore its own completion event feeding the shared counter.
        downR.DownloadFileAsync(New Uri(s1), s2)

        '20FBA
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/PrirobexFBA20.dll"
        s2 = "C:\SSTUDIO\DICHIARA24\PrirobexFBA20.dll"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        downFBA.DownloadFileAsync(New Uri(s1), s2)

        '20FCM
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/PrirobexFCM20.dll"
        s2 = "C:\SSTUDIO\DICHIARA24\PrirobexFCM20.dll"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        downFCM.DownloadFileAsync(New Uri(s1), s2)

        'DICH24
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/PrirobexDICH24.dll"
        s2 = "C:\SSTUDIO\DICHIARA24\PrirobexDICH24.dll"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        downLibDich.DownloadFileAsync(New Uri(s1), s2)

        'UNSC24
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/PrirobexUNSC24.dll"
        s2 = "C:\SSTUDIO\DICHIARA24\PrirobexUNSC24.dll"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        ' Both library DLLs are written into the same folder as the executables.
        downLibUNSC.DownloadFileAsync(New Uri(s1), s2)

        'excel24
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/Microsoft.Office.Interop.Excel.dll"
        s2 = "C:\SSTUDIO\DICHIARA24\Microsoft.Office.Interop.Excel.dll"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        ' The Office interop assemblies are downloaded like any other file and are overwritten,
        ' not checked against any version already present.
        downExcel.DownloadFileAsync(New Uri(s1), s2)

        'word24
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/Microsoft.Office.Interop.Word.dll"
        s2 = "C:\SSTUDIO\DICHIARA24\Microsoft.Office.Interop.Word.dll"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        downWord.DownloadFileAsync(New Uri(s1), s2)

        'DICHIARA24.exe
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/DICHIARA24.exe"
        s2 = "C:\SSTUDIO\DICHIARA24\DICHIARA24.exe"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        ' The main executable is handled exactly like the libraries; the code imposes no ordering
        ' among the downloads, so its order among the thirteen completions is not fixed.
        downDich.DownloadFileAsync(New Uri(s1), s2)

        'IVAN24.exe
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/IVAN24.exe"
        s2 = "C:\SSTUDIO\DICHIARA24\IVAN24.exe"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        downIvan.DownloadFileAsync(New Uri(s1), s2)

        'IVAB24.exe
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/IVAB24.exe"
        s2 = "C:\SSTUDIO\DICHIARA24\IVAB24.exe"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        downIvab.DownloadFileAsync(New Uri(s1), s2)

        'CUD24.exe
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/CUD24.exe"
        s2 = "C:\SSTUDIO\DICHIARA24\CUD24.exe"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        downCUD.DownloadFileAsync(New Uri(s1), s2)

        'UNSC24.exe
        s1 = "http://www.download.example/SSTUDIO/SS00/DICHIARA24/UNSC24.exe"
        s2 = "C:\SSTUDIO\DICHIARA24\UNSC24.exe"
        If My.Computer.FileSystem.FileExists(s2) Then
            Try
                Kill(s2)
            Catch
            End Try
        End If
        ' This is the thirteenth and last download started; the value 13 in Scaricato must be kept
        ' equal to the number of DownloadFileAsync calls in this method.
        downUNSC.DownloadFileAsync(New Uri(s1), s2)

    End Sub

    ''' <summary>
    ''' Runs once, when the last download completes. It resets the wait cursor set by the progress
    ''' handlers and reveals lbl6, which shows either its initial text or the failure message
    ''' written by Scaricato.
    ''' </summary>
    Private Sub Fine()
        Me.Cursor = Cursors.Default
        lbl6.Visible = True
        btnEsci.Enabled = True
        btnEsci.Visible = True
    End Sub

    ''' <summary>
    ''' Completion events from a WebClient started on the UI thread are raised back on that thread,
    ''' so the counter and labels are updated without locking. A failure still counts as completed:
    ''' with 12 successes and 1 error, conteggio still reaches 13 and Fine runs. If several
    ''' downloads fail, each overwrites lbl6, so only the last one to finish is shown. For example,
    ''' if the Word and CUD downloads both fail and CUD finishes later, lbl6 shows CUD's message.
    ''' </summary>
    Private Sub Scaricato(ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Error IsNot Nothing Then lbl6.Text = "Installazione non riuscita: " & e.Error.Message
        conteggio = conteggio + 1
        If conteggio = 13 Then Fine()
    End Sub

    ''' <summary>
    ''' Disposing the form closes the dialog and releases its controls and resources.
    ''' </summary>
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Every completion handler simply forwards its event arguments; the counting and error
    ''' reporting live in Scaricato so they stay consistent across all clients.
    ''' </summary>
    Private Sub downExcel_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downExcel.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downWord_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downWord.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downR_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downR.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downSharp_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downSharp.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downFBA_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downFBA.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downFCM_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downFCM.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downLibDich_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downLibDich.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downLibUNSC_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downLibUNSC.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downDich_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downDich.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downIvab_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downIvab.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downIvan_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downIvan.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downImu_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downImu.DownloadFileCompleted
    End Sub

    Private Sub downCUD_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downCUD.DownloadFileCompleted
        Scaricato(e)
    End Sub

    Private Sub downUNSC_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downUNSC.DownloadFileCompleted
        ' The last of the thirteen completion handlers wired to Scaricato; a new download added to
        ' Installa needs a matching handler like this one, or the counter will never reach its
        ' target.
        Scaricato(e)
    End Sub


    ''' <summary>
    ''' ProgressPercentage is written straight into the bar's Value, so the bar's range must cover 0
    ''' to 100. Because all clients share this bar, its value jumps back and forth as events from
    ''' different files interleave. For example, a file at 80% can be followed immediately by
    ''' another at 5%.
    ''' </summary>
    Private Sub downExcel_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downExcel.DownloadProgressChanged
        ' The wait cursor is set on every progress event and is cleared only by Fine, so it stays
        ' on until all thirteen downloads have completed.
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        ' Refresh repaints the label immediately, so the percentage text is redrawn on each
        ' progress event.
        lblContabilita.Refresh()
    End Sub

    ''' <summary>
    ''' Word's progress handler writes the same controls as Excel's, so both files compete for the
    ''' same display.
    ''' </summary>
    Private Sub downWord_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downWord.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    ''' <summary>
    ''' The handlers differ only in which client they listen to; each one makes the bar and label
    ''' visible, since any of them may be the first to report.
    ''' </summary>
    Private Sub downR_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downR.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    Private Sub downFBA_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downFBA.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    Private Sub downFCM_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downFCM.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    ''' <summary>
    ''' Progress from the library downloads is shown the same way, so the percentage shown belongs
    ''' to no particular file.
    ''' </summary>
    Private Sub downLibDich_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downLibDich.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    Private Sub downLibUNSC_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downLibUNSC.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    Private Sub downF24_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downF24.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    ''' <summary>
    ''' Progress for the IVAB24 executable, drawn on the same shared bar.
    ''' </summary>
    Private Sub downIvab_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downIvab.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    Private Sub downIvan_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downIvan.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    Private Sub downImu_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downImu.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    ''' <summary>
    ''' Progress for the CUD24 executable, shown like all the others.
    ''' </summary>
    Private Sub downCUD_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downCUD.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    ''' <summary>
    ''' Progress for the UNSC24 executable; like every progress handler, it leaves the cursor for
    ''' Fine to reset.
    ''' </summary>
    Private Sub downUNSC_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downUNSC.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

    ''' <summary>
    ''' Progress for the main executable; the shared bar may show its percentage or another file's.
    ''' </summary>
    Private Sub downDich_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downDich.DownloadProgressChanged
        Me.Cursor = Cursors.WaitCursor
        pBarContabile.Visible = True
        pBarContabile.Show()
        pBarContabile.Value = e.ProgressPercentage
        lblContabilita.Visible = True
        lblContabilita.Text = e.ProgressPercentage & "%"
        lblContabilita.Refresh()
    End Sub

End Class
