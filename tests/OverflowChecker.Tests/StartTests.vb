''' <summary>The start (Form5's load): the trial start counter in its two files, and the registration ID.</summary>
Public Class StartTests

    ''' <summary>
    ''' NewProfile points APPDATA at a fresh folder, so this count file is missing until the first
    ''' start writes it.
    ''' </summary>
    Private Shared Function IniFile() As String
        Return Environment.GetEnvironmentVariable("APPDATA") & "/Fckinsavanrea/Fckinsavanrea_str"
    End Function

    ''' <summary>
    ''' The second count file lives under USERPROFILE, which NewProfile also replaces.
    ''' </summary>
    Private Shared Function ResFile() As String
        Return Environment.GetEnvironmentVariable("USERPROFILE") & "/Local Settings/Res_c_Temp/Rescu_c/res_c_str"
    End Function

    <Fact>
    Public Sub FirstStartCreatesBothCountFilesAndShowsTheTrial()
        NewProfile()
        Using dialogs As New Dialogs()
            Dim splash As Form5 = LoadSplash()
            Assert.Equal("【試用版】", splash.Label1.Text)
            Assert.StartsWith("１回目の起動です", splash.Label2.Text)
            Assert.Equal("Copyright © Contoso Press Ltd.", splash.Copyright.Text)
            Assert.Empty(dialogs.Texts)
        End Using
        ' After the first start both files exist with identical contents.
        Assert.True(File.Exists(IniFile()))
        Assert.Equal(File.ReadAllText(IniFile()), File.ReadAllText(ResFile()))
    End Sub

    <Fact>
    Public Sub EachStartCountsUpAndTheEleventhIsRefusedAScan()
        NewProfile()
        Dim shown As New List(Of String)
        ' Twelve starts in one profile: shown(0) is the first start and shown(9) the tenth.
        For start As Integer = 1 To 12
            shown.Add(LoadSplash().Label2.Text)
        Next
        Assert.StartsWith("２回目の起動です", shown(1))
        Assert.StartsWith("９回目の起動です", shown(8))
        ' The tenth start is the last one allowed.
        Assert.StartsWith("10回目の起動です。試用での起動は今回までです", shown(9))
        Assert.StartsWith("試用回数制限を超えました", shown(10))
        Assert.StartsWith("試用回数制限を超えました", shown(11))

        ' Form1 is shown without a new profile, so it sees a counter past the limit, and its scan
        ' is refused with a single message and no rows.
        Dim main As New Form1
        main.Show()
        OpenDocument("<Document name=""a.indd""><Spread id=""1""><Page id=""2"" name=""1""><TextFrame id=""3"" fits=""1"">over</TextFrame></Page></Spread></Document>")
        Using dialogs As New Dialogs()
            main.Button1.PerformClick()
            Assert.StartsWith("起動回数が10回の制限を超えました", Assert.Single(dialogs.Texts))
        End Using
        Assert.Empty(GridRows(main))
        main.Hide()
    End Sub

    <Fact>
    Public Sub TamperedCountFilesAreRefused()
        NewProfile()
        LoadSplash()
        Using dialogs As New Dialogs()
            ' Touching only the first file's write time gets the load refused with a restart
            ' message, and the next load still counts as the second start.
            File.SetLastWriteTime(IniFile(), Date.Now)
            LoadSplash()
            Assert.StartsWith("OverflowCheckerを再起動してください。", Assert.Single(dialogs.Texts))
            Assert.StartsWith("２回目の起動です", LoadSplash().Label2.Text)

            ' With both write times touched, an error code is shown instead, as the second text.
            File.SetLastWriteTime(IniFile(), Date.Now)
            File.SetLastWriteTime(ResFile(), Date.Now)
            LoadSplash()
            Assert.Contains("エラーコードは　35268　です。", dialogs.Texts(1))

            ' Deleting the second file gets the load refused, and the file is written again.
            File.Delete(ResFile())
            LoadSplash()
            Assert.StartsWith("OverflowCheckerを再起動してください。", dialogs.Texts(2))
            Assert.True(File.Exists(ResFile()))
        End Using
    End Sub

    <Fact>
    Public Sub ARefusedStartEndsWithoutTheMainWindow()
        NewProfile()
        LoadSplash().Dispose()
        ' Deleting the second file after one start makes the next start a refused one.
        File.Delete(ResFile())
        Dim opened As New List(Of Form)
        ' The action records and closes every form passed to it, so an empty list afterwards means
        ' the main window never opened.
        Using dialogs As New Dialogs(DialogResult.OK, New Action(Of Form)(
            Sub(form)
                opened.Add(form)
                form.Close()
            End Sub))
            Dim splash As New Form5
            splash.Show()
            Assert.StartsWith("OverflowCheckerを再起動してください。", Assert.Single(dialogs.Texts))
            ' A refused start disposes of the splash itself.
            Assert.True(splash.IsDisposed)
        End Using
        Assert.Empty(opened)
    End Sub

    <Fact>
    Public Sub RegistrationIdMenuWritesThisMachinesIdFile()
        ' The ID file is written to the current directory, so the test moves into a fresh profile
        ' folder and restores the old directory in Finally.
        Dim main As Form1 = StartMainWindow()
        Dim folder As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(NewProfile())
        Try
            Using dialogs As New Dialogs(DialogResult.OK)
                ' Mono cannot open the folder afterwards: Process.Start of a folder throws.
                Assert.Throws(Of ComponentModel.Win32Exception)(Sub() main.登録用ID発行ToolStripMenuItem.PerformClick())
                Assert.StartsWith("■■正規登録用ユーザーIDの発行", Assert.Single(dialogs.Texts))
            End Using
            Dim bytes As Byte() = File.ReadAllBytes("正規登録用ユーザーID.txt")
            ' FF FE is the UTF-16 little-endian byte order mark, and the remaining bytes are
            ' decoded as Unicode.
            Assert.Equal(New Byte() {&HFF, &HFE}, bytes.Take(2))
            Dim id As String = Text.Encoding.Unicode.GetString(bytes, 2, bytes.Length - 2)
            ' The ID is "ID-" followed by three groups of four digits or capital letters.
            Assert.Matches("^ID-[0-9A-Z]{4}-[0-9A-Z]{4}-[0-9A-Z]{4}$", id)

            ' A second click shows two messages; the second one says the file already exists.
            Using dialogs As New Dialogs(DialogResult.OK, DialogResult.OK)
                Assert.Throws(Of ComponentModel.Win32Exception)(Sub() main.登録用ID発行ToolStripMenuItem.PerformClick())
                Assert.StartsWith("既に　【正規登録用ユーザーID.txt】", dialogs.Texts(1))
            End Using
            ' ReadAllText detects the byte order mark, and the unchanged ID shows the existing
            ' file was not overwritten.
            Assert.Equal(id, File.ReadAllText("正規登録用ユーザーID.txt"))
        Finally
            Directory.SetCurrentDirectory(folder)
            main.Hide()
        End Try
    End Sub

End Class
