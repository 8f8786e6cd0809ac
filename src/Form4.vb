''' <summary>
''' Registered user's information (menu ユーザー情報, only at kidou 14): this machine's user ID and the
''' edition.
''' </summary>
Public Class Form4

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ユーザーID_Get()
        Label2.Text = "ユーザーID：" & funcResult
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
