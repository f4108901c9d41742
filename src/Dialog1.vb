''' <summary>
''' Edits the program's folder and option settings. Each time the form becomes visible, it copies
''' the saved values into its controls. OK writes them back, saves them and closes with DialogResult
''' OK, while Cancel closes and leaves the settings untouched. The three browse buttons share one
''' handler that finds its text box through the button's Tag and starts the folder browser at that
''' box's current path.
''' </summary>
Public Class Dialog1

    Private Sub Dialog1_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Opens with the saved values each time; the default instance is reused.
        If Not Visible Then Return
        TextBox1.Text = My.Settings.SourceDir
        TextBox2.Text = My.Settings.TargetDir
        TextBox3.Text = My.Settings.TargetDir2
        CheckBox1.Checked = My.Settings.MinimizeAtStart
        CheckBox2.Checked = My.Settings.FullMirrorStart
        CheckBox3.Checked = My.Settings.RemindMe
        CheckBox4.Checked = My.Settings.ProgressBar
        ' NumericUpDown.Value throws when a number falls outside the control's Minimum and
        ' Maximum, so each saved value must stay within the range set on its control.
        NumericUpDown1.Value = My.Settings.RemindmeAfter
        NumericUpDown2.Value = My.Settings.DeltaRead
        NumericUpDown3.Value = My.Settings.ErrorHandleDelay
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        My.Settings.SourceDir = TextBox1.Text
        My.Settings.TargetDir = TextBox2.Text
        My.Settings.TargetDir2 = TextBox3.Text
        My.Settings.MinimizeAtStart = CheckBox1.Checked
        My.Settings.FullMirrorStart = CheckBox2.Checked
        My.Settings.RemindMe = CheckBox3.Checked
        My.Settings.ProgressBar = CheckBox4.Checked
        My.Settings.RemindmeAfter = NumericUpDown1.Value
        My.Settings.DeltaRead = NumericUpDown2.Value
        My.Settings.ErrorHandleDelay = NumericUpDown3.Value
        My.Settings.Save()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click
        ' Each button fills the text box to its left.
        Dim box As TextBox = CType(sender, Button).Tag
        FolderBrowserDialog1.SelectedPath = box.Text
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then box.Text = FolderBrowserDialog1.SelectedPath
    End Sub

End Class
