''' <summary>
''' Fills the About dialog's caption and labels from the application's assembly information when it
''' loads, and closes it on OK.
''' </summary>
Public NotInheritable Class AboutBox1

    ''' <summary>
    ''' Everything shown is read from the assembly's attributes.
    ''' </summary>
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        Me.lblTitle.Text = My.Application.Info.Title
        ' Version.ToString gives every part of the assembly version, such as 1.0.0.0.
        Me.lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        Me.lblCopyright.Text = My.Application.Info.Copyright
        Me.lblCompanyName.Text = My.Application.Info.CompanyName
        Me.lblDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
