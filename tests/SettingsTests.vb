''' <summary>
''' Covers the settings dialog and the register form, each opened from Form1's menu. Fill sets their
''' controls, and the UI timer then clicks the Reply button.
''' </summary>
Public Class SettingsTests
    <Fact>
    Sub ChangeSettingsStoresNewFoldersAndOptionsOnOKAndKeepsThemOnCancel()
        ' fresh is made first and root second, so the saved settings point at root until the
        ' dialog stores fresh.
        Dim fresh = NewFolders(), root = NewFolders()
        Dim source = Path.Combine(fresh, "src", "a.txt"), target = Path.Combine(fresh, "t1", "a.txt")
        File.WriteAllText(source, "aaa")
        Dim cancelled As String = Nothing, shown As String = Nothing
        RunUi(Sub()
                  Dim f = Started()
                  Fill = Sub(d)
                             Dim dialog = CType(d, Dialog1)
                             dialog.TextBox1.Text = Path.Combine(fresh, "src")
                             dialog.TextBox2.Text = Path.Combine(fresh, "t1")
                             dialog.TextBox3.Text = Path.Combine(fresh, "t2")
                             dialog.CheckBox3.Checked = True
                             dialog.NumericUpDown2.Value = 9
                         End Sub
                  Reply = "Cancel"
                  f.ChangeSettingsToolStripMenuItem.PerformClick()
                  ' Cancel must leave the form and the stored settings at root, with RemindMe
                  ' still False.
                  cancelled = f.TextBox2.Text & "|" & Settings.SourceDir & "|" & Settings.RemindMe
                  Reply = "OK"
                  f.ChangeSettingsToolStripMenuItem.PerformClick()
                  shown = f.TextBox2.Text & "|" & f.TextBox3.Text & "|" & f.TextBox4.Text
                  File.SetLastWriteTime(source, Date.Now)
                  ' A touched file reaching fresh's t1 shows that the watcher now follows the new
                  ' source.
                  WaitFor(Function() File.Exists(target))
                  Finish(f)
              End Sub)
        Assert.Equal(Path.Combine(root, "src") & "|" & Path.Combine(root, "src") & "|False", cancelled)
        ' Reload rereads the saved file, which shows that OK persisted the values and did not only
        ' keep them in memory.
        Settings.Reload()
        Assert.Equal(String.Join("|", {"src", "t1", "t2"}.Select(Function(d) Path.Combine(fresh, d))), shown)
        Assert.Equal({Path.Combine(fresh, "src"), Path.Combine(fresh, "t1"), Path.Combine(fresh, "t2"), "True", "9"},
                     {Settings.SourceDir, Settings.TargetDir, Settings.TargetDir2, CStr(Settings.RemindMe), CStr(Settings.DeltaRead)})
    End Sub

    <Fact>
    Sub RegisterRefusesAWrongAndANonNumericCodeAndKeepsTheStoredOne()
        NewFolders()
        Dim stored = Settings.CodeStr1
        ' Two codes are tried, a wrong number and then a non-numeric string, and after them the
        ' form is cancelled.
        Dim codes As New Queue(Of String)({"1234567890", "abcdefghij"})
        RunUi(Sub()
                  Dim f = Started()
                  Answered.Clear()
                  Fill = Sub(d)
                             If TypeOf d IsNot LoginForm1 Then Return
                             If codes.Count = 0 Then Reply = "Cancel" Else CType(d, LoginForm1).CodeTextBox.Text = codes.Dequeue()
                         End Sub
                  f.RegisterToolStripMenuItem.PerformClick()
                  Finish(f)
              End Sub)
        ' The form's three showings and the two refusal boxes all carry the title Register, giving
        ' five answers.
        Assert.Equal({"Register", "Register", "Register", "Register", "Register"}, Answered.Take(5))
        Settings.Reload()
        ' The stored code survives both refusals.
        Assert.Equal(stored, Settings.CodeStr1)
    End Sub
End Class
