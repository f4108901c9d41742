' Mirrors a source directory into one of two target directories and keeps a tray icon, a log text
' box and an error grid up to date. FileSystemWatcher1 copies changed files to target 1 as they
' happen. Full copies, and full syncs that first delete target entries missing from the source,
' run on BackgroundWorker1, which reports every file through ProgressChanged. Failed copies become
' rows in DataGridView1, and Timer1 retries them one row per tick, but only while no full copy
' runs. Callers set CopyTarget1 and FullSync before StartCopy, and any path can set blink and
' blinkstart to flash the tray icon.
Imports System.IO
Imports System.ComponentModel

Public Class Form1
    ''' <summary>
    ''' Both icons are loaded from files in the working directory in Form1_Load, and
    ''' TrayActionTimer_Tick swaps between them.
    ''' </summary>
    Dim redicon As Icon
    Dim blueicon As Icon

    ''' <summary>
    ''' Set by the worker for each file and appended to TextBox1 in ProgressChanged; an empty value
    ''' means the file was skipped and nothing is logged.
    ''' </summary>
    Dim BWMessage As String
    ''' <summary>
    ''' The watcher uses this and lastcopytime to suppress repeated copies of one file within
    ''' DeltaRead seconds; Timer1 also uses lastcopytime to hold retries back.
    ''' </summary>
    Dim lastcopiedfile As String
    Dim lastcopytime As Date
    Dim blinkstart As Date
    ''' <summary>
    ''' When True, DoWork runs DeleteFilesAndDirs before the copy; DoWork sets it back to False
    ''' afterwards.
    ''' </summary>
    Dim FullSync As Boolean = False
    Dim CopyTarget1 As Boolean    ' True: Target1  False: Target2
    Dim CopyError As Boolean = False
    ''' <summary>
    ''' Four slots, indices 0 to 3: source path, error text, time, and target "1" or "2", in the
    ''' same order as the grid columns.
    ''' </summary>
    Dim BWErr(3) As String
    ''' <summary>
    ''' Set only at the end of Form1_Load, so a tray double click does nothing until loading has
    ''' finished.
    ''' </summary>
    Dim FullyLoaded As Boolean = False
    ''' <summary>
    ''' Records which icon is showing, so that each tray tick can swap to the other one.
    ''' </summary>
    Dim blue As Boolean = True
    Dim blink As Boolean = False

    ''' <summary>
    ''' Saving here keeps the directories and the last full copy times for the next start.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.Save()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A Windows shutdown skips the confirmation so that it cannot block the shutdown.
        If e.CloseReason = CloseReason.WindowsShutDown Then Return
        ' Confirm user wants to close
        If MsgBox("Do you really want to finish ?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Closing Form") = MsgBoxResult.Cancel Then
            ' Stop the close
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Hiding the minimized form from the taskbar leaves the tray icon as the only way back;
    ''' NotifyIcon1_MouseDoubleClick restores it.
    ''' </summary>
    Private Sub Form1_Minimize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If WindowState = FormWindowState.Minimized Then
            ShowInTaskbar = False
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' BworkerWorks is stored with the settings. A True value left over from a previous session
        ' would block StartCopy and Timer1 retries, so it is cleared after the reload.
        My.Settings.Reload()
        My.Settings.BworkerWorks = False
        CopyError = False
        redicon = New Icon("save_32.ico")
        blueicon = New Icon("save_32b.ico")
        ' A missing source falls back to My Documents and opens Dialog1 so the user can choose a
        ' source.
        If My.Computer.FileSystem.DirectoryExists(My.Settings.SourceDir) = False Then Me.Refresh() : MsgBox("Please choose an existing source Directory. My Data will be preset", MsgBoxStyle.Exclamation, "Source Directory doesnt exist !!") : _
        My.Settings.SourceDir = My.Computer.FileSystem.SpecialDirectories.MyDocuments : Dialog1.ShowDialog() : _
        FileSystemWatcher1.Path = My.Settings.SourceDir
        ' Only the first three characters are checked, so "D:\Backup" tests "D:\". A missing
        ' folder on an existing drive passes this check.
        If System.IO.Directory.Exists(Microsoft.VisualBasic.Left(My.Settings.TargetDir, 3)) = False Then _
        MsgBox("Target Drive 1 " & Microsoft.VisualBasic.Left(My.Settings.TargetDir, 3) & " not existent ! Chose existing Target Dir for Target 1", _
              MsgBoxStyle.Critical, "Error") : Dialog1.ShowDialog()
        ' Set again here because Dialog1 may have changed SourceDir above.
        FileSystemWatcher1.Path = My.Settings.SourceDir
        ' Adds attribute changes to the designer's LastWrite filter, so both raise Changed.
        FileSystemWatcher1.NotifyFilter = IO.NotifyFilters.Attributes Or IO.NotifyFilters.LastWrite
        ' The path arithmetic in the handlers assumes every event path starts with SourceDir;
        ' subfolders keep that prefix.
        FileSystemWatcher1.IncludeSubdirectories = True
        TextBox2.Text = My.Settings.SourceDir
        TextBox3.Text = My.Settings.TargetDir
        TextBox4.Text = My.Settings.TargetDir2

        ' The column order matches BWErr and errorrow: 0 source path, 1 description, 2 time, 3
        ' target. ErrMsg, StartCopy and Timer1_Tick read the columns by these positions.
        DataGridView1.ColumnCount = 4
        DataGridView1.Columns(0).Name = "Source Path"
        DataGridView1.Columns(1).Name = "Error Description"
        DataGridView1.Columns(2).Name = "Date/Time"
        DataGridView1.Columns(3).Name = "Target"
        DataGridView1.RowHeadersVisible = False
        DataGridView1.Columns(0).Width = 380
        DataGridView1.Columns(1).Width = 200
        DataGridView1.Columns(2).Width = 130
        DataGridView1.Columns(3).Width = 60
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders

        ' Timer1 starts off; it is enabled only once an error row exists or a full copy ends.
        Timer1.Enabled = False
        TextBox6.Text = My.Settings.LastFullCopy
        TextBox5.Text = My.Settings.LastFullCopyT2
        Button4.Enabled = False
        ' A failed check only shows AboutBox1, and loading continues either way.
        If KeyOK() = False Then AboutBox1.ShowDialog()

        If My.Settings.MinimizeAtStart Then
            WindowState = FormWindowState.Minimized
            ShowInTaskbar = False
        End If
        ' A start-up full copy always goes to target 1 and deletes nothing.
        If My.Settings.FullMirrorStart Then
            CopyTarget1 = True
            FullSync = False
            StartCopy()
        End If
        Dim datecalc As DateTime
        ' For example, a last target 2 copy on the 1st with RemindmeAfter 7 gives the 8th. From
        ' then on, every start with RemindMe on shows the reminder until a target 2 full copy
        ' without errors updates LastFullCopyT2.
        datecalc = (My.Settings.LastFullCopyT2.AddDays(My.Settings.RemindmeAfter))
        If datecalc <= My.Computer.Clock.LocalTime And My.Settings.RemindMe Then MsgBox("Think of manual full copy to Target 2 !!!!!!!!!!!", MsgBoxStyle.Exclamation, "Reminder")
        FullyLoaded = True

    End Sub

    ''' <summary>
    ''' Opens the file with LockReadWrite sharing. If another process holds it, the open throws and
    ''' the function returns True. A missing file returns False.
    ''' </summary>
    Private Function IsFileInUse(ByVal fullFilePath As String) As Boolean
        Dim result As Boolean
        Dim fileNum As Integer = FreeFile()

        If System.IO.File.Exists(fullFilePath) Then

            Try
                FileOpen(fileNum, fullFilePath, OpenMode.Binary, OpenAccess.Read, OpenShare.LockReadWrite)
            Catch
                result = True
            Finally
                ' Runs whether or not the open succeeded, so the file number from FreeFile is
                ' always released.
                FileClose(fileNum)
            End Try
        End If
        Return result

    End Function

    ''' <summary>
    ''' Adds or updates a grid row keyed only on the source path. A later failure of the same file,
    ''' even for the other target, overwrites that row's description, time and target.
    ''' </summary>
    Private Sub ErrMsg(ByVal sourcepath As String, ByVal description As String, ByVal time As String, ByVal target As String) ' target: "1" Target 1, "2" Target 2

        Dim r As Integer
        Dim found As Boolean
        r = 0
        found = False

        ' The loop keeps going after a match, so every row with this path is updated.
        For r = 0 To (DataGridView1.RowCount - 1)
            If DataGridView1.Rows(r).Cells(0).Value = sourcepath Then
                found = True
                DataGridView1.Rows(r).Cells(1).Value = description
                DataGridView1.Rows(r).Cells(2).Value = time
                DataGridView1.Rows(r).Cells(3).Value = target
            End If

        Next
        If found = False Then DataGridView1.Rows.Add(sourcepath, description, time, target)

    End Sub

    Private Sub FileSystemWatcher1_Changed_1(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher1.Changed
        Dim newfullpath As String
        Dim sourcefileinfo As System.IO.FileInfo
        Dim targetfileinfo As System.IO.FileInfo

        blink = True
        blinkstart = My.Computer.Clock.LocalTime
        ' For example, SourceDir "C:\Data" (7 characters) and e.FullPath "C:\Data\sub\a.txt" (17
        ' characters) leave the right 10 characters, "\sub\a.txt", which are appended to
        ' TargetDir. Watcher copies always go to target 1.
        newfullpath = My.Settings.TargetDir & Microsoft.VisualBasic.Right(e.FullPath, (Microsoft.VisualBasic.Len(e.FullPath) - Microsoft.VisualBasic.Len(My.Settings.SourceDir)))
        Err.Clear()
        Try
            sourcefileinfo = My.Computer.FileSystem.GetFileInfo(e.FullPath)
            targetfileinfo = My.Computer.FileSystem.GetFileInfo(newfullpath)
            ' Zero-length files are neither copied nor recorded in lastcopiedfile.
            If sourcefileinfo.Length > 0 Then
                If System.IO.File.Exists(newfullpath) Then    ' suppress repeated copies at short intervals to the same file (files flushed before closed) or identical file length after close
                    ' DeltaRead is in seconds. The skip also needs the same path as the previous
                    ' event and equal source and target lengths.
                    If e.FullPath = Me.lastcopiedfile And My.Computer.Clock.LocalTime.Ticks <= (lastcopytime.Ticks + My.Settings.DeltaRead * TimeSpan.TicksPerSecond) And sourcefileinfo.Length = targetfileinfo.Length Then GoTo SkipCopy
                    ' Clearing attributes first lets a read-only target file be overwritten.
                    System.IO.File.SetAttributes(newfullpath, 0) ' Clear all Attributes when changing a file)
                    My.Computer.FileSystem.CopyFile(e.FullPath, newfullpath, True)
                    TextBox1.AppendText("Copy " & e.FullPath & Environment.NewLine)

                Else
                    My.Computer.FileSystem.CopyFile(e.FullPath, newfullpath, True)
                    TextBox1.AppendText("Copy " & e.FullPath & Environment.NewLine)

                End If
                ' Only a real copy moves lastcopytime. With DeltaRead 5 and a copy at 10:00:00, an
                ' event at 10:00:03 with equal lengths is skipped, and one at 10:00:06 copies
                ' again.
                lastcopytime = My.Computer.Clock.LocalTime
' Both the copy path and the skip path record the path for the next event's comparison.
SkipCopy:
                Me.lastcopiedfile = e.FullPath
            End If


        Catch
            ' A failure becomes a grid row for target "1", and enabling Timer1 schedules the
            ' retry.
            ErrMsg(e.FullPath, Err.Description, My.Computer.Clock.LocalTime, "1")
            Timer1.Enabled = True
        End Try

        ' blinkstart still keeps the icon flashing briefly after this.
        blink = False
    End Sub

    ''' <summary>
    ''' A rename only raises a message box and appends a note to the log; nothing is moved or
    ''' renamed in the targets.
    ''' </summary>
    Private Sub FileSystemWatcher1_Renamed_1(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles FileSystemWatcher1.Renamed
        MsgBox("Move !!!!!!!!!!!!!!!!!!!!")
        TextBox1.Text = TextBox1.Text & "  ; Move of " & e.OldFullPath & " to " & e.FullPath

    End Sub

    Private Sub StartCopy()
        ' BworkerWorks keeps a second full copy from starting while one runs. The rows of the chosen
        ' target are cleared because the full pass covers every file again.
        If My.Settings.BworkerWorks = False Then
            ' Timer1 is stopped so retries cannot write while the worker copies. Button4, the
            ' cancel button, is the only one of these buttons left enabled.
            Timer1.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = True
            Button6.Enabled = False
            Button7.Enabled = False
            Button8.Enabled = False
            ToolStripMenuItem1.Enabled = False
            My.Settings.BworkerWorks = True
            ' The loop runs backwards so that RemoveAt does not shift rows that have not been
            ' checked yet.
            For r As Integer = DataGridView1.RowCount - 1 To 0 Step -1
                If DataGridView1.Rows(r).Cells(3).Value = IIf(CopyTarget1, "1", "2") Then DataGridView1.Rows.RemoveAt(r)
            Next
            BackgroundWorker1.RunWorkerAsync()
        End If

    End Sub


    ''' <summary>
    ''' Full copy to target 1 without deletions. KeyOK only decides whether AboutBox1 is shown
    ''' first.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        CopyTarget1 = True
        FullSync = False
        If KeyOK() = False Then AboutBox1.ShowDialog()
        StartCopy()

    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' The worker sees the request only at its next per-file CancellationPending check.
        ' RunWorkerCompleted later resets the buttons and the flag again.
        If MsgBox("Do you really want to cancel ?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Cancellation Full Copy") = vbOK Then
            ProgressBar1.Value = 0
            BackgroundWorker1.CancelAsync()
            Button4.Enabled = False
            FullSync = False
            My.Settings.BworkerWorks = False

        End If
    End Sub


    ''' <summary>
    ''' Sizes the progress bar. With the ProgressBar setting off, a fixed 1000 saves walking the
    ''' tree twice, and the per-file counter wraps instead.
    ''' </summary>
    Function getfilecount(ByVal path As String) As Integer
        Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String)

        If My.Settings.ProgressBar = True Then
            files = My.Computer.FileSystem.GetFiles _
         (path,
          Global.Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*")
            Return (files.Count)
        Else
            ' With 2500 files and this fixed value, the bar fills and restarts about two and a
            ' half times.
            Return (1000)
        End If
    End Function

    Private Sub backgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) _
     Handles BackgroundWorker1.ProgressChanged

        ' This event is raised on the UI thread, so you can safely access
        ' the UI control.
        ProgressBar1.Value = e.ProgressPercentage
        ' Skipped files leave BWMessage empty and log nothing.
        If Me.BWMessage <> "" Then TextBox1.AppendText(BWMessage & Environment.NewLine)

        ' A failed file comes as a copy of its error row, so a later failure cannot overwrite it.
        If e.UserState IsNot Nothing Then
            ' The four array entries map straight to ErrMsg's parameters. Timer1 retries only
            ' after the worker finishes, because it checks BworkerWorks.
            ErrMsg(e.UserState(0), e.UserState(1), e.UserState(2), e.UserState(3))
            Timer1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Walks the target tree and maps each entry back to its source path. Target files with no
    ''' source counterpart are deleted, then target directories with no source counterpart are
    ''' deleted with all their contents.
    ''' </summary>
    Private Sub DeleteFilesAndDirs(ByVal bw As BackgroundWorker, ByVal e As DoWorkEventArgs)
        Dim newfullpath, targetdir As String
        Dim cycle As Integer
        cycle = 0
        blink = True
        blinkstart = My.Computer.Clock.LocalTime

        If CopyTarget1 Then
            targetdir = My.Settings.TargetDir
        Else
            targetdir = My.Settings.TargetDir2
        End If
        ' Returning here still lets DoWork run FullCopySrcTrg, which checks its own drive.
        If System.IO.Directory.Exists(Microsoft.VisualBasic.Left(targetdir, 3)) = False Then _
        MsgBox("Target Drive " & Microsoft.VisualBasic.Left(targetdir, 3) & " not existent !!!!", _
               MsgBoxStyle.Critical, "Error") : Return
        ' The count is taken from the target tree, because this loop walks the target.
        Dim maxfilecount As Integer = getfilecount(targetdir)

        For Each foundFile As String In My.Computer.FileSystem.GetFiles _
       (targetdir,
        Global.Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*")
            newfullpath = My.Settings.SourceDir & Microsoft.VisualBasic.Right(foundFile, (Microsoft.VisualBasic.Len(foundFile) - Microsoft.VisualBasic.Len(targetdir)))
            Err.Clear()

            If bw.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If

            blink = True

            Try
                If System.IO.File.Exists(newfullpath) Then
                    BWMessage = ""
                Else
                    System.IO.File.SetAttributes(foundFile, 0)   ' Clear all Attributes before deleting
                    My.Computer.FileSystem.DeleteFile(foundFile)
                    BWMessage = "Deletion of " & foundFile
                End If
            Catch
                ' Deletion errors go to a message box and the log, not to the error grid, so
                ' Timer1 never retries them.
                MsgBox(Err.Description)
                BWMessage = "Error " & foundFile
            End Try
            cycle = cycle + 1
            ' Wrapping keeps the percentage within 0 to 100. With a count of 4, the third file
            ' reports 3 / 4 * 100 = 75. An empty tree never enters the loop, so a zero count is
            ' never divided by.
            If cycle > maxfilecount Then cycle = 0
            bw.ReportProgress((cycle / maxfilecount) * 100)
        Next

        For Each foundDir As String In My.Computer.FileSystem.GetDirectories _
                  (targetdir,
                   Global.Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*")
            newfullpath = My.Settings.SourceDir & Microsoft.VisualBasic.Right(foundDir, (Microsoft.VisualBasic.Len(foundDir) - Microsoft.VisualBasic.Len(targetdir)))
            Err.Clear()
            If bw.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If
            Try

                If System.IO.Directory.Exists(newfullpath) = False Then
                    If System.IO.Directory.Exists(foundDir) = True Then
                        My.Computer.FileSystem.DeleteDirectory(foundDir, Global.Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                        BWMessage = "Deletion of " & foundDir
                    End If
                End If

            Catch
                MsgBox(Err.Description)
                BWMessage = "Error at " & foundDir
            End Try

        Next

        FullSync = False
        blink = False
    End Sub


    ''' <summary>
    ''' Copies each source file to the chosen target and skips files already present there. Failures
    ''' are sent to ProgressChanged as error rows, and only a pass without errors records a new last
    ''' full copy time.
    ''' </summary>
    Private Sub FullCopySrcTrg(ByVal bw As BackgroundWorker, ByVal e As DoWorkEventArgs)
        Dim sourcefileinfo As System.IO.FileInfo

        Dim targetfileinfo As System.IO.FileInfo
        Dim newfullpath As String
        Dim destination As String
        Dim cycle As Integer = 0
        blink = True
        blinkstart = My.Computer.Clock.LocalTime
        Timer1.Enabled = False
        ' CopyError is reset for every run, so errors from an earlier run cannot block this run's
        ' timestamp.
        CopyError = False
        If CopyTarget1 Then
            destination = My.Settings.TargetDir
        Else
            destination = My.Settings.TargetDir2
        End If

        Dim maxfilecount As Integer = getfilecount(My.Settings.SourceDir)

        ' Leaving here skips both the timestamp and the reset of CopyTarget1 at the end.
        If Not System.IO.Directory.Exists(Microsoft.VisualBasic.Left(destination, 3)) Then _
      MsgBox("Target Drive " & Microsoft.VisualBasic.Left(destination, 3) & " not existent !!!!", _
             MsgBoxStyle.Critical, "Error") : Exit Sub

        For Each foundFile As String In My.Computer.FileSystem.GetFiles _
       (My.Settings.SourceDir, FileIO.SearchOption.SearchAllSubDirectories, "*")

            ' File copy
            newfullpath = destination & Microsoft.VisualBasic.Right(foundFile, (Microsoft.VisualBasic.Len(foundFile) - Microsoft.VisualBasic.Len(My.Settings.SourceDir)))
            Err.Clear()

            If bw.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If

            blink = True
            ' Stays Nothing for files without errors, so ProgressChanged adds no row for them.
            Dim failed As Object = Nothing

            Try
                If (System.IO.File.Exists(newfullpath)) Then
                    sourcefileinfo = My.Computer.FileSystem.GetFileInfo(foundFile)
                    targetfileinfo = My.Computer.FileSystem.GetFileInfo(newfullpath)
                    ' For example, a target written at 10:05 and a source at 10:00, both 2048
                    ' bytes, are skipped. A source changed at 10:10, or any difference in length,
                    ' is copied again.
                    If System.IO.File.GetLastWriteTime(newfullpath) >= System.IO.File.GetLastWriteTime(foundFile) And _
                        sourcefileinfo.Length = targetfileinfo.Length Then ' suppress copy of files identical and more recent on target ,
                        BWMessage = ""

                    Else
                        System.IO.File.SetAttributes(newfullpath, 0)  ' Clear all Attributes before copy
                        My.Computer.FileSystem.CopyFile(foundFile, newfullpath, True)
                        BWMessage = "Copy of " & foundFile
                    End If
                Else
                    My.Computer.FileSystem.CopyFile(foundFile, newfullpath, True)
                    BWMessage = "Copy of " & foundFile
                End If
            Catch
                ' When the copy fails, a missing target is an error. A target whose last write
                ' time equals the source's counts as already copied and gets no row. Anything else
                ' is an error.
                If Not System.IO.File.Exists(newfullpath) Then
                    BWErr(0) = foundFile
                    BWErr(1) = Err.Description
                    BWErr(2) = My.Computer.Clock.LocalTime
                    If CopyTarget1 Then
                        BWErr(3) = "1"
                    Else
                        BWErr(3) = "2"
                    End If
                    failed = BWErr.Clone()
                    CopyError = True

                ElseIf (System.IO.File.GetLastWriteTime(newfullpath)) = (System.IO.File.GetLastWriteTime(foundFile)) Then

                Else
                    BWErr(0) = foundFile
                    BWErr(1) = Err.Description
                    BWErr(2) = My.Computer.Clock.LocalTime
                    If CopyTarget1 Then
                        BWErr(3) = "1"
                    Else
                        BWErr(3) = "2"
                    End If
                    failed = BWErr.Clone()
                    CopyError = True
                End If

            End Try

            cycle = cycle + 1
            If cycle > maxfilecount Then cycle = 0
            ' failed travels as UserState and becomes a grid row on the UI thread.
            bw.ReportProgress((cycle / maxfilecount) * 100, failed)

        Next

        ' Timer1 restarts in RunWorkerCompleted anyway and stops itself in Timer1_Tick once the
        ' grid is empty.
        If CopyError = False Then
            Timer1.Enabled = False
            If CopyTarget1 Then
                My.Settings.LastFullCopy = My.Computer.Clock.LocalTime
            Else
                My.Settings.LastFullCopyT2 = My.Computer.Clock.LocalTime
            End If
            My.Settings.Save()
        End If

        ' Reached only when the loop runs to the end, so a later start-up full copy or retry
        ' defaults to target 1.
        CopyTarget1 = True
        blink = False
    End Sub


    ''' <summary>
    ''' Retries one failed file per tick, always the first grid row.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim sourcefile As String
        Dim targetname As String
        Dim target As String
        Dim errorrow(3) As String

        ' check if the background copy is already running in order to avoid parallel copies
        If Not My.Settings.BworkerWorks Then
            ' Retries wait ErrorHandleDelay seconds after the last watcher copy.
            If My.Computer.Clock.LocalTime.Ticks > (lastcopytime.Ticks + My.Settings.ErrorHandleDelay * TimeSpan.TicksPerSecond) Then
                blink = True
                blinkstart = My.Computer.Clock.LocalTime

                If DataGridView1.RowCount > 0 Then
                    ' "1" selects TargetDir; any other value selects TargetDir2.
                    If DataGridView1.Rows(0).Cells(3).Value = "1" Then target = My.Settings.TargetDir Else target = My.Settings.TargetDir2
                    sourcefile = DataGridView1.Rows(0).Cells(0).Value
                    ' The row is removed before the attempt. A new failure is added again at the
                    ' bottom through ErrMsg, so the ticks cycle through all failed files instead
                    ' of repeating the first one.
                    DataGridView1.Rows.Remove(DataGridView1.Rows(0))
                    ' A source that no longer exists is logged and dropped without a new row.
                    If System.IO.File.Exists(sourcefile) Then
                        If IsFileInUse(sourcefile) = False Then
                            Try
                                targetname = target & Microsoft.VisualBasic.Right(sourcefile, (Microsoft.VisualBasic.Len(sourcefile) - Microsoft.VisualBasic.Len(My.Settings.SourceDir)))
                                If System.IO.File.Exists(targetname) Then System.IO.File.SetAttributes(targetname, 0) ' Clear all attributes before writing (evtl locked file)
                                My.Computer.FileSystem.CopyFile(sourcefile, targetname, True)
                                Me.TextBox1.AppendText("Copy of " & sourcefile & Environment.NewLine)
                            Catch
                                errorrow(0) = sourcefile
                                errorrow(1) = Err.Description
                                errorrow(2) = My.Computer.Clock.LocalTime
                                If target = My.Settings.TargetDir Then
                                    errorrow(3) = "1"
                                Else
                                    errorrow(3) = "2"
                                End If

                                Me.ErrMsg(errorrow(0), errorrow(1), errorrow(2), errorrow(3))
                            End Try
                        Else
                            errorrow(0) = sourcefile
                            errorrow(1) = "File in use, copy later " & sourcefile
                            errorrow(2) = My.Computer.Clock.LocalTime
                            If target = My.Settings.TargetDir Then
                                errorrow(3) = "1"
                            Else
                                errorrow(3) = "2"
                            End If
                            Me.ErrMsg(errorrow(0), errorrow(1), errorrow(2), errorrow(3))
                        End If
                    Else
                        Me.TextBox1.AppendText("No Copy (inexistent) of " & sourcefile & Environment.NewLine)
                    End If
                Else
                    ' An empty grid stops the timer until a new error or a finished full copy
                    ' starts it again.
                    Timer1.Enabled = False
                End If
                blink = False
            End If

        End If

    End Sub
    ''' <summary>
    ''' Runs on the worker thread. Deletion, when requested, comes first so that the copy pass
    ''' finishes with the target matching the source.
    ''' </summary>
    Private Sub backgroundWorker1_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) _
        Handles BackgroundWorker1.DoWork

        Dim bw As BackgroundWorker = CType(sender, BackgroundWorker)
        If FullSync = True Then DeleteFilesAndDirs(bw, e)
        ' Cleared here as well, so the next StartCopy deletes only if a caller sets FullSync
        ' again.
        FullSync = False
        FullCopySrcTrg(bw, e)
        If bw.CancellationPending Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Runs after completion or cancellation. It restores the buttons, clears the running flag,
    ''' shows the saved copy times and restarts Timer1 for any rows still pending.
    ''' </summary>
    Private Sub backgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ProgressBar1.Value = 0
        My.Settings.BworkerWorks = False
        Button4.Enabled = False
        TextBox6.Text = My.Settings.LastFullCopy
        TextBox5.Text = My.Settings.LastFullCopyT2
        Button3.Enabled = True
        Button6.Enabled = True
        Button7.Enabled = True
        Button8.Enabled = True
        ToolStripMenuItem1.Enabled = True
        Timer1.Enabled = True
        blink = False

    End Sub


    ''' <summary>
    ''' Full copy to target 2 without deletions. FullCopySrcTrg resets CopyTarget1 to True after a
    ''' finished run.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        FullSync = False
        CopyTarget1 = False
        If KeyOK() = False Then AboutBox1.ShowDialog()
        StartCopy()

    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        If FullyLoaded Then
            WindowState = FormWindowState.Normal
            ShowInTaskbar = True
        End If
    End Sub


    Private Sub InformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformationToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub RegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterToolStripMenuItem.Click
        LoginForm1.ShowDialog()
    End Sub

    ''' <summary>
    ''' After confirmation, sets FullSync so the deletion pass runs before the copy to target 1.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If MsgBox("This will fully synchronize the Target directory 1 to the Source." & Environment.NewLine & "Consequently all files deleted in source will be deleted in Target 1. " & _
               Environment.NewLine & "Content of Source and Target 1 will be identical. Do you want to proceed ?", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, _
               "Full Sync of Target 1 to Source") = vbOK Then
            CopyTarget1 = True
            FullSync = True
            StartCopy()

        End If
    End Sub

    ''' <summary>
    ''' Same as Button7_Click, but for target 2.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If MsgBox("This will fully synchronize the Target directory 2 to the Source. " & Environment.NewLine & "Consequently all files deleted in source will be deleted in Target 2. " & _
                Environment.NewLine & "Content of Source and Target 2 will be identical. Do you want to proceed ?", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, _
                "Full Sync of Target 2 to Source") = vbOK Then
            CopyTarget1 = False
            FullSync = True
            StartCopy()

        End If
    End Sub

    ''' <summary>
    ''' Reads the first five characters of CodeStr1 as codeValue and the last five as
    ''' CodeCheckValue. It returns whether CodeCheckValue equals the sine and cosine expression of
    ''' codeValue, converted by CInt. Ends that are not numeric make the implicit conversion throw.
    ''' </summary>
    Function KeyOK() As Boolean
        Dim codeValue As Integer
        Dim CodeCheckValue As Integer
        codeValue = Microsoft.VisualBasic.Left(My.Settings.CodeStr1, 5)
        CodeCheckValue = Microsoft.VisualBasic.Right(My.Settings.CodeStr1, 5)
        If CodeCheckValue = CInt(Math.Abs(Math.Sin(codeValue * Math.PI / 99999) + Math.Cos(codeValue * Math.PI / 99999 * 4.6) / 2) * 99999) Then
            Return True
        Else
            Return False
        End If
    End Function


    Private Sub ChangeSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeSettingsToolStripMenuItem.Click
        ' Settings can only be changed while no full copy runs, so the directories cannot change
        ' in the middle of a pass.
        If My.Settings.BworkerWorks = False Then
            Dialog1.ShowDialog()
            ' Dialog1 may have changed the directories, so the watcher path and the three text
            ' boxes are set again.
            FileSystemWatcher1.Path = My.Settings.SourceDir
            TextBox2.Text = My.Settings.SourceDir : TextBox3.Text = My.Settings.TargetDir : TextBox4.Text = My.Settings.TargetDir2
        End If
    End Sub


    Private Sub TrayActionTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayActionTimer.Tick

        ' The icon keeps flashing for one second after blinkstart even once
        ' blink is off. Each 300 ms tick swaps red and blue.
        If (blink) Or (My.Computer.Clock.LocalTime.Ticks < (blinkstart.Ticks + TimeSpan.TicksPerSecond)) Then
            If blue Then
                NotifyIcon1.Icon = redicon
                blue = False
            Else
                NotifyIcon1.Icon = blueicon
                blue = True
            End If
        Else
            ' Outside the blink window the icon always returns to a steady blue.
            NotifyIcon1.Icon = blueicon
            blue = True

        End If
    End Sub

End Class
