''' <summary>The menus: help (Form6), version (AboutBox1), registration (LoginForm1) and user information.</summary>
Public Class MenuTests

    <Fact>
    Public Sub HelpBuildsTheChosenTopicsPage()
        Using main As Form1 = StartMainWindow()
            Dim page As String = Nothing
            ' Dialogs picks up only modal windows, so this action runs on the help window while
            ' PerformClick on the menu is still waiting for it to close.
            Using dialogs As New Dialogs(New Action(Of Form)(
                Sub(form)
                    Dim help As Form6 = form
                    help.TreeView1.SelectedNode = help.TreeView1.Nodes.Find("登録Child_02", True)(0)
                    ' The page text is read while the window is still open, before Close.
                    page = help.RichTextBox1.Text
                    help.Close()
                End Sub))
                main.総合ヘルプToolStripMenuItem.PerformClick()
            End Using
            ' The leading space is part of the expected page text.
            Assert.StartsWith(" ■正規登録方法■", page)
            Assert.Contains("３．上記のユーザーIDとライセンスキーを使っての正規登録", page)
        End Using
    End Sub

    <Fact>
    Public Sub VersionBoxShowsTheAssemblysInformation()
        Using main As Form1 = StartMainWindow()
            Dim shown As String() = Nothing
            Using dialogs As New Dialogs(New Action(Of Form)(
                Sub(form)
                    Dim about As AboutBox1 = form
                    shown = {about.LabelProductName.Text, about.LabelVersion.Text, about.LabelCopyright.Text, about.LabelCompanyName.Text}
                    about.OKButton.PerformClick()
                End Sub))
                main.バージョン情報ToolStripMenuItem.PerformClick()
            End Using
            ' The version label shows three parts, because AboutBox1 drops the revision of
            ' 1.0.3.0.
            Assert.Equal({"OverflowChecker", "バージョン 1.0.3", "Copyright © Contoso Press Ltd.", "Contoso Press Ltd."}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub RegistrationRefusesEmptyFieldsAnotherIdAndTheKeyAndUserInformationWaitsForIt()
        Using main As Form1 = StartMainWindow()
            ユーザーID_Get()
            Dim thisMachine As String = funcResult
            Using dialogs As New Dialogs(New Action(Of Form)(
                Sub(form)
                    Dim login As LoginForm1 = form
                    ' Both fields are empty here, which gives the first message.
                    login.OK.PerformClick()
                    ' An ID that is not this machine's gives the second message, before the key is
                    ' ever checked.
                    login.UsernameTextBox.Text = "ID-0000-0000-0000"
                    login.PasswordTextBox.Text = "KEY-0000-0000"
                    login.OK.PerformClick()
                    ' With this machine's ID the key check is reached, and the licence key stub
                    ' refuses every key, which gives the third message.
                    login.UsernameTextBox.Text = thisMachine
                    login.OK.PerformClick()
                    login.Cancel.PerformClick()
                End Sub))
                main.正規登録ToolStripMenuItem.PerformClick()
                ' Without registration this menu shows a message box, the fourth recorded text,
                ' instead of the user information window.
                main.ユーザー情報ToolStripMenuItem1.PerformClick()

                ' Only one Action is queued, so every message box gets the default OK and its text
                ' is recorded in order.
                Assert.Equal(4, dialogs.Texts.Count)
                Assert.StartsWith("ユーザーIDとライセンスキー（シリアル番号）を入力してください。", dialogs.Texts(0))
                Assert.StartsWith("ユーザーIDがこのマシンのユーザーIDと一致しません。", dialogs.Texts(1))
                Assert.StartsWith("ライセンスキー（シリアル番号）が正しくありません。", dialogs.Texts(2))
                Assert.Equal("正規ユーザー登録は完了していません。", dialogs.Texts(3))
            End Using
            ' The count stays at 1 because no key was accepted, so the registered count was never
            ' written.
            Assert.Equal(1, kidou)
        End Using
    End Sub

End Class
