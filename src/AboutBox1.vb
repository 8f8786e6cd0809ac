''' <summary>
''' Version box (menu バージョン情報): product name, version, copyright and company from the assembly.
''' </summary>
Public NotInheritable Class AboutBox1

    ''' <summary>
    ''' Each label is filled from the assembly attributes on every load, so the box changes only
    ''' when those attributes change.
    ''' </summary>
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = String.Format("{0} のバージョン情報", My.Application.Info.Title)
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = String.Format("バージョン {0}.{1}.{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCompanyName.Text = My.Application.Info.CompanyName
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
