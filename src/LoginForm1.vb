''' <summary>
''' Registration (menu 正規登録): the user ID from 正規登録用ユーザーID.txt and the licence key (serial
''' number) bought for it. A valid pair marks both start-count files as registered (kidou 14).
''' </summary>
Public Class LoginForm1

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' Each refusal below shows one message box and leaves the form open, so the user can
        ' correct the fields and press OK again.
        If UsernameTextBox.Text = "" Or PasswordTextBox.Text = "" Then
            result = CStr(MsgBox("ユーザーIDとライセンスキー（シリアル番号）を入力してください。", MsgBoxStyle.Exclamation))
            Exit Sub
        End If

        ユーザーID_Get()
        If UsernameTextBox.Text <> funcResult Then
            result = CStr(MsgBox("ユーザーIDがこのマシンのユーザーIDと一致しません。" & vbCrLf & vbCrLf & _
                                 "【正規登録用ユーザーID.txt】のユーザーIDを入力してください。", MsgBoxStyle.Critical))
            Exit Sub
        End If

        ' The key is checked only after the ID matches, so any accepted key belongs to this
        ' machine's ID.
        If Not LicenceKeyIssuer.IsValidKey(UsernameTextBox.Text, PasswordTextBox.Text) Then
            result = CStr(MsgBox("ライセンスキー（シリアル番号）が正しくありません。" & vbCrLf & vbCrLf & _
                                 "ご購入時に発行されたライセンスキーを入力してください。", MsgBoxStyle.Critical))
            Exit Sub
        End If

        '起動回数のファイルを正規登録版にする（日付はForm5と同じ）
        Dim strIniStrDate As Date = #12/21/2011 10:15:35#
        Dim strResCStrDate As Date = #12/15/2011 11:20:29#
        Dim enc3 As New System.Text.UnicodeEncoding()
        ' funcResult is reused here, so from this line on it holds the start-count text and no
        ' longer the user ID; both files get this same text.
        funcResult = openNumString(14)
        Dim sw3 As New System.IO.StreamWriter(strIniPath & "\Fckinsavanrea_str", False, enc3)
        sw3.Write(funcResult)
        sw3.Close()
        Dim sw32 As New System.IO.StreamWriter(strResPath & "\res_c_str", False, enc3)
        sw32.Write(funcResult)
        sw32.Close()
        ' The times are set only after both writers are closed, because writing changes the last
        ' write time and would undo them.
        System.IO.File.SetCreationTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
        System.IO.File.SetLastWriteTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
        System.IO.File.SetLastAccessTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
        System.IO.File.SetCreationTime(strResPath & "\res_c_str", strResCStrDate)
        System.IO.File.SetLastWriteTime(strResPath & "\res_c_str", strResCStrDate)
        System.IO.File.SetLastAccessTime(strResPath & "\res_c_str", strResCStrDate)

        ' Only the in-memory count changes here; the message asks for a restart so that the
        ' registered state is read again from the files.
        kidou = 14
        result = CStr(MsgBox("正規登録が完了しました。" & vbCrLf & vbCrLf & "OverflowCheckerを再起動してください。", MsgBoxStyle.Information))
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

End Class
