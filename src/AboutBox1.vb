''' <summary>
''' Help > About: the program's title, version, copyright, company and description, all read from
''' My.Application.Info.
''' </summary>
Public Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            Me.Text = "About " & .Title
            Me.LabelProductName.Text = .Title
            Me.LabelVersion.Text = "Version " & .Version.ToString
            Me.LabelCopyright.Text = .Copyright
            Me.LabelCompanyName.Text = .CompanyName
            Me.TextBoxDescription.Text = .Description
        End With
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
