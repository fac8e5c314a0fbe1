''' <summary>
''' Shows the product name, version and copyright of the program.
''' </summary>
Public NotInheritable Class AboutBox

    Private Sub AboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = String.Format("About {0}", My.Application.Info.ProductName)
        lblProductName.Text = My.Application.Info.ProductName
        lblVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        lblCopyright.Text = My.Application.Info.Copyright

    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click

        Me.Close()

    End Sub

End Class
