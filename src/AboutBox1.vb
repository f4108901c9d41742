''' <summary>
''' Fills the about box from the application's assembly info when it loads, labels the copy
''' Registered or Not registered by whether Form1.KeyOK accepts the stored code, and closes on OK.
''' </summary>
Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = String.Format("About {0}", My.Application.Info.ProductName)
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        If Form1.KeyOK() Then Me.LabelRegistered.Text = "Registered" Else Me.LabelRegistered.Text = "Not registered"
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
