''' <summary>
''' Checks the live mirror. Form1's file watcher sees a change to a source file and copies that file
''' to target 1, and repeats inside the DeltaRead window are skipped. Failed copies go to the error
''' grid and are retried while Timer1 runs.
''' </summary>
Public Class MirrorTests
    <Fact>
    Sub TouchedFileIsCopiedToTarget1AndRepeatsWithinDeltaReadAreSkipped()
        Dim root = NewFolders()
        ' With DeltaRead at 1, the skip window is one second, so the test waits 0.5 s inside it
        ' and then 1 s more to leave it.
        Settings.DeltaRead = 1 : Settings.Save()
        Dim source = Path.Combine(root, "src", "a.txt"), target = Path.Combine(root, "t1", "a.txt")
        File.WriteAllText(source, "aaa")
        RunUi(Sub()
                  Dim f = Started()
                  File.SetLastWriteTime(source, Date.Now)
                  WaitFor(Function() File.Exists(target) AndAlso f.TextBox1.Text.Contains("Copy " & source))
                  File.WriteAllText(source, "bbb")
                  File.SetLastWriteTime(source, Date.Now)
                  Pump(0.5)
                  ' The second touch came within DeltaRead of the first copy, so the target still
                  ' holds the old text.
                  Assert.Equal("aaa", File.ReadAllText(target))
                  Pump(1)
                  File.SetLastWriteTime(source, Date.Now)
                  WaitFor(Function() File.ReadAllText(target) = "bbb")
                  ' A plain save, with no attribute change, is mirrored too.
                  Pump(1)
                  File.AppendAllText(source, "c")
                  WaitFor(Function() File.ReadAllText(target) = "bbbc")
                  Finish(f)
              End Sub)
    End Sub

    <Fact>
    Sub FailedCopyIsListedAndRetriedUntilTheSourceVanishes()
        Dim root = NewFolders()
        Dim source = Path.Combine(root, "src", "a.txt")
        File.WriteAllText(source, "aaa")
        ' A folder in the place of the target file makes each copy fail.
        Directory.CreateDirectory(Path.Combine(root, "t1", "a.txt"))
        RunUi(Sub()
                  Dim f = Started()
                  File.SetLastWriteTime(source, Date.Now)
                  ' The failure shows as a single grid row while Timer1 drives the retries.
                  WaitFor(Function() f.DataGridView1.RowCount = 1 AndAlso f.Timer1.Enabled)
                  Dim first = f.DataGridView1.Rows(0).Cells(2).Value
                  ' Cell 2 changes with each retry while the row stays single, and cell 3 keeps
                  ' the value "1".
                  WaitFor(Function() f.DataGridView1.RowCount = 1 AndAlso f.DataGridView1.Rows(0).Cells(2).Value <> first)
                  Assert.Equal({source, "1"}, {f.DataGridView1.Rows(0).Cells(0).Value, f.DataGridView1.Rows(0).Cells(3).Value})
                  Using inUse As New FileStream(source, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                      ' Holding the source open with no sharing switches the row to the
                      ' file-in-use message.
                      WaitFor(Function() f.DataGridView1.RowCount = 1 AndAlso f.DataGridView1.Rows(0).Cells(1).Value = "File in use, copy later " & source)
                  End Using
                  File.Delete(source)
                  ' Deleting the source ends the retries: the log notes it, the timer stops and
                  ' the grid empties.
                  WaitFor(Function() f.TextBox1.Text.Contains("No Copy (inexistent) of " & source))
                  WaitFor(Function() Not f.Timer1.Enabled)
                  Assert.Equal(0, f.DataGridView1.RowCount)
                  Finish(f)
              End Sub)
    End Sub
End Class
