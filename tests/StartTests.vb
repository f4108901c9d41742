Public Class StartTests
    <Fact>
    Sub StartShowsSettingsAndTheAboutBoxOfAnUnregisteredCopy()
        Dim root = NewFolders()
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
        Assert.Equal("About Soft Mirror Copy", Answered(0))
    End Sub

    <Fact>
    Sub KeyOKRefusesTheDefaultCode()
        NewFolders()
        RunUi(Sub() Assert.False(Global.Data_Replicator.My.MyProject.Forms.Form1.KeyOK()))
    End Sub
End Class
