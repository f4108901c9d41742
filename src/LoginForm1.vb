Public Class LoginForm1

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' KeyOK reads the stored code, so the entered one is stored first and put back when it fails.
        Dim oldcode As String = My.Settings.CodeStr1
        Dim accepted As Boolean = False
        My.Settings.CodeStr1 = CodeTextBox.Text
        Try
            accepted = Form1.KeyOK()
        Catch
            ' Non-numeric text or an empty box: KeyOK's conversion fails.
        End Try
        If accepted Then
            My.Settings.Save()
            MsgBox("Registration successful", MsgBoxStyle.Information, "Register")
            Me.Close()
        Else
            My.Settings.CodeStr1 = oldcode
            MsgBox("The registration code is invalid", MsgBoxStyle.Exclamation, "Register")
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

End Class
