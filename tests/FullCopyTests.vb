''' <summary>
''' Drives full copies through Form1's buttons and checks the target folders, the error grid and the
''' recorded copy times. Each test builds fresh folders with NewFolders, starts the form on the
''' shared UI thread through RunUi and Started, and ends with Finish. Button3 copies to target 1,
''' Button6 copies to target 2, Button8 fully syncs target 2 and Button4 cancels, and the UI timer
''' answers any modal box with OK.
''' </summary>
Public Class FullCopyTests
    Private Shared Sub RunFullCopy(f As Form1, button As Button)
        button.PerformClick()
        ' A copy counts as done only when the background worker flag is off and Button3 is enabled
        ' again, the state a finished or cancelled copy leaves.
        WaitFor(Function() Not Settings.BworkerWorks AndAlso f.Button3.Enabled)
    End Sub

    ''' <summary>New folders whose source holds count small files, 1.txt and up.</summary>
    Private Shared Function FoldersWithFiles(count As Integer) As String
        Dim root = NewFolders()
        For i = 1 To count
            ' Files are named 1.txt up to count.txt and hold one character each, so a large count
            ' gives a copy long enough to interrupt.
            File.WriteAllText(Path.Combine(root, "src", i & ".txt"), "x")
        Next
        Return root
    End Function

    <Fact>
    Sub ManualFullCopyCopiesMissingAndDifferingFilesToEachTarget()
        Dim root = NewFolders()
        Directory.CreateDirectory(Path.Combine(root, "src", "sub"))
        File.WriteAllText(Path.Combine(root, "src", "sub", "new.txt"), "new")
        File.WriteAllText(Path.Combine(root, "src", "changed.txt"), "longer text")
        File.WriteAllText(Path.Combine(root, "t1", "changed.txt"), "short")
        RunUi(Sub()
                  Dim f = Started()
                  RunFullCopy(f, f.Button3)
                  Assert.Equal("new", File.ReadAllText(Path.Combine(root, "t1", "sub", "new.txt")))
                  Assert.Equal("longer text", File.ReadAllText(Path.Combine(root, "t1", "changed.txt")))
                  Assert.Contains("Copy of ", f.TextBox1.Text)
                  ' The log box records the copies, and TextBox6 shows the time stored as
                  ' LastFullCopy.
                  Assert.Equal(CStr(Settings.LastFullCopy), f.TextBox6.Text)
                  ' A copy to target 1 leaves target 2 untouched until Button6 copies there.
                  Assert.False(File.Exists(Path.Combine(root, "t2", "changed.txt")))
                  RunFullCopy(f, f.Button6)
                  Assert.Equal("new", File.ReadAllText(Path.Combine(root, "t2", "sub", "new.txt")))
                  Assert.Equal(CStr(Settings.LastFullCopyT2), f.TextBox5.Text)
                  Assert.True(Settings.LastFullCopyT2 > Date.Now.AddMinutes(-1))
                  Finish(f)
              End Sub)
    End Sub

    <Fact>
    Sub EveryFailedFileIsListedTheCopyIsNotRecordedAndTheFilesAreRetried()
        Dim root = FoldersWithFiles(300)
        ' Folders in the place of six target files make their copies fail.
        Dim blocked = Enumerable.Range(1, 6).Select(Function(i) Path.Combine(root, "t1", i & ".txt")).ToArray()
        Array.ForEach(blocked, Sub(d) Directory.CreateDirectory(d))
        RunUi(Sub()
                  Dim f = Started()
                  Dim before = Settings.LastFullCopy
                  RunFullCopy(f, f.Button3)
                  ' Each failed file gets one grid row, so six blocked names give six rows while
                  ' the other 294 files copy.
                  Assert.Equal(6, f.DataGridView1.RowCount)
                  ' A copy with failures leaves LastFullCopy unchanged.
                  Assert.Equal(before, Settings.LastFullCopy)
                  Array.ForEach(blocked, Sub(d) Directory.Delete(d))
                  ' Once the blocking folders are gone, the retries copy all six files and empty
                  ' the grid.
                  WaitFor(Function() f.DataGridView1.RowCount = 0 AndAlso blocked.All(Function(x) File.Exists(x)))
                  Finish(f)
              End Sub)
    End Sub

    <Fact>
    Sub ALiveCopyDuringAFullCopyToTarget2LeavesTheCopyRecordedForTarget2()
        Dim root = FoldersWithFiles(3000)
        RunUi(Sub()
                  Dim f = Started()
                  Dim before = {Settings.LastFullCopy, Settings.LastFullCopyT2}
                  f.Button6.PerformClick()
                  ' Touching a source file while the target 2 copy runs makes a live copy to
                  ' target 1, and the full copy must still record only LastFullCopyT2.
                  File.SetLastWriteTime(Path.Combine(root, "src", "1.txt"), Date.Now)
                  WaitFor(Function() File.Exists(Path.Combine(root, "t1", "1.txt")))
                  WaitFor(Function() f.Button3.Enabled)
                  Assert.Equal(before(0), Settings.LastFullCopy)
                  Assert.NotEqual(before(1), Settings.LastFullCopyT2)
                  Finish(f)
              End Sub)
    End Sub

    <Fact>
    Sub FullSyncDeletesWhatTheSourceLacks()
        Dim root = NewFolders()
        File.WriteAllText(Path.Combine(root, "src", "keep.txt"), "keep")
        Directory.CreateDirectory(Path.Combine(root, "t2", "old", "deeper"))
        File.WriteAllText(Path.Combine(root, "t2", "old", "deeper", "x.txt"), "x")
        File.WriteAllText(Path.Combine(root, "t2", "gone.txt"), "gone")
        RunUi(Sub()
                  Dim f = Started()
                  RunFullCopy(f, f.Button8)
                  ' Only keep.txt may remain, so gone.txt and the old folder tree, two levels
                  ' deep, must be removed.
                  Assert.Equal({Path.Combine(root, "t2", "keep.txt")}, Directory.GetFileSystemEntries(Path.Combine(root, "t2")))
                  ' The sync asks for confirmation under this title before it deletes anything.
                  Assert.Contains("Full Sync of Target 2 to Source", Answered)
                  Finish(f)
              End Sub)
    End Sub

    <Fact>
    Sub CancelStopsTheFullCopy()
        Dim root = FoldersWithFiles(3000)
        RunUi(Sub()
                  Dim f = Started()
                  Dim before = Settings.LastFullCopy
                  f.Button3.PerformClick()
                  ' Cancel is clicked right after the start, before 3000 files can be copied.
                  f.Button4.PerformClick()
                  WaitFor(Function() f.Button3.Enabled)
                  ' Any count short of 3000 shows that the copy stopped early.
                  Assert.InRange(Directory.GetFiles(Path.Combine(root, "t1")).Length, 0, 2999)
                  Assert.Equal(before, Settings.LastFullCopy)
                  Finish(f)
              End Sub)
    End Sub
End Class
