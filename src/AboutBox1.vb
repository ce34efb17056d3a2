''' <summary>
''' Shows the product name and version from the assembly's info when the box loads, and closes the
''' box when its OK button is clicked.
''' </summary>
Friend Class AboutBox1
    Inherits System.Windows.Forms.Form

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProductLabel.Text = My.Application.Info.ProductName
        VersionLabel.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
