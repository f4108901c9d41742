''' <summary>
''' Checks what Form1 shows when it starts from the saved settings, and which modal boxes it opens
''' along the way.
''' </summary>
Public Class StartTests
    <Fact>
    Sub StartShowsSettingsAndTheAboutBoxOfAnUnregisteredCopy()
        NewFolders()
        ' A fixed date makes the shown LastFullCopy text predictable.
        Settings.LastFullCopy = #1/2/2020# : Settings.Save()
        Dim shown As String = Nothing, columns As Integer
        RunUi(Sub()
                  Dim f = Started()
                  shown = f.TextBox2.Text & "|" & f.TextBox3.Text & "|" & f.TextBox6.Text
                  columns = f.DataGridView1.ColumnCount
                  Finish(f)
              End Sub)
        Assert.Equal(Settings.SourceDir & "|" & Settings.TargetDir & "|" & CStr(#1/2/2020#), shown)
        Assert.Equal(4, columns)
        ' The about box is expected as the first modal box of an unregistered start.
        Assert.Equal("About Soft Mirror Copy", Answered(0))
    End Sub

    <Fact>
    Sub MissingSourceOpensChangeSettingsAndTheStartShowsWhatWasChosen()
        Dim root = NewFolders()
        ' A missing source makes the start warn and then open Change Settings, whose Fill supplies
        ' src and t3, and the form and the watcher then use those folders.
        Settings.SourceDir = Path.Combine(root, "missing") : Settings.Save()
        Dim shown As String = Nothing
        RunUi(Sub()
                  Fill = Sub(d)
                             If TypeOf d IsNot Dialog1 Then Return
                             CType(d, Dialog1).TextBox1.Text = Path.Combine(root, "src")
                             CType(d, Dialog1).TextBox3.Text = Path.Combine(root, "t3")
                         End Sub
                  Dim f = Started()
                  shown = f.TextBox2.Text & "|" & f.TextBox4.Text & "|" & f.FileSystemWatcher1.Path
                  Finish(f)
              End Sub)
        Assert.Equal(String.Join("|", {"src", "t3", "src"}.Select(Function(d) Path.Combine(root, d))), shown)
        Assert.Equal({"Source Directory doesnt exist !!", "Change Settings", "About Soft Mirror Copy"}, Answered.Take(3))
    End Sub
End Class
