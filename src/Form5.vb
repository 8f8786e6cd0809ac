Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Management
Imports System.Diagnostics

''' <summary>
''' Startup splash form. Its Load handler runs a chain of checks: network adapter, OS, single
''' instance, environment paths, then the two launch-count files. Any failed check closes and
''' disposes the form and exits, before Shown does anything. On success, Load stores its results in
''' strIniPath, strResPath, kidou and funcResult and fills the two status labels.
''' </summary>
Public Class Form5

    ''' <summary>
    ''' Runs after Load has finished successfully and the labels already hold the launch status to
    ''' show.
    ''' </summary>
    Private Sub Form5_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Load で終了した場合（Mono は閉じたフォームにも Shown を送る）
        If Me.IsDisposed Then Exit Sub
        ' Refresh plus DoEvents paints the labels set in Load before the blocking Sleep. Sleep
        ' freezes the UI thread for the 5000 ms, so without this the form could stay blank or half
        ' drawn for the whole wait.
        Me.Refresh()
        Application.DoEvents()
        System.Threading.Thread.Sleep(5000)
        Me.Refresh()
        ' The form is hidden, not closed, before Form1 runs. ShowDialog blocks until Form1 is
        ' closed, and only then is this form closed and disposed.
        Me.Hide()
        Dim Form1Obj As New Form1
        Form1Obj.ShowDialog()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The local host name is compared with each adapter's DNSHostName to find the adapter
        ' belonging to this machine.
        Dim hostname As String = Dns.GetHostName()
        Dim macAddressString As String
        Dim macAddress As String = Nothing

        Dim mo As ManagementObject

        Dim procs() As Process
        Dim plist As String
        Dim pCount
        Dim ps As Process

        ' Only adapters that report a MAC address are returned. If several match the host name,
        ' the last one enumerated wins, because the loop keeps overwriting macAddress.
        Dim searcher As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
        Dim enum1 As ManagementObjectCollection = searcher.Get()

        For Each mo In enum1
            If mo("DNSHostName") = hostname Then
                macAddress = mo("MacAddress")
            End If
        Next

        ' Nothing here means no adapter matched the host name, for example when the LAN connection
        ' is disabled, so startup stops with error 66529.
        If macAddress Is Nothing Then
            macAddressString = MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "エラーコードは　66529　です。" & vbCrLf & vbCrLf & _
                    "このマシンが現在、LAN接続が無効になっていたら、LAN接続を有効にをしたうえで、" & vbCrLf & vbCrLf & _
                    "再度OverflowCheckerを実行してください。" & vbCrLf & vbCrLf & _
                    "それでも継続してこのエラーが出る場合は、その状態のマシンでは" & vbCrLf & vbCrLf & _
                    "OverflowChecker をご使用になることはできません。" & vbCrLf & vbCrLf & _
                    "----------------------------------------------------------------------" & vbCrLf & vbCrLf & _
                    "このエラーコードを開発元にご連絡ください。", MsgBoxStyle.Critical)
            ' This Close, Dispose, Exit Sub sequence is the abort pattern after every failed
            ' check. The IsDisposed test in Shown depends on the Dispose.
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        ' 実行している OS
        Dim OS As System.OperatingSystem = Environment.OSVersion
        ' JudgeOS becomes 1 only for Win32NT 5.1 and for Unix. Every other platform and version
        ' branch is empty and leaves 0, which fails the check below. Example: Win32NT 6.1 reaches
        ' Case 6, Minor 1, does nothing, and is rejected.
        Dim JudgeOS As Integer = 0

        Select Case OS.Platform
            Case PlatformID.Win32NT
                Select Case OS.Version.Major
                    Case 3
                        Select Case OS.Version.Minor
                            Case 0
                            Case 1
                            Case 5
                            Case 51
                        End Select

                    Case 4
                        Select Case OS.Version.Minor
                            Case 0
                        End Select

                    Case 5
                        Select Case OS.Version.Minor
                            Case 0
                            Case 1
                                'WindowsXP 処理
                                JudgeOS = 1
                            Case 2
                        End Select

                    Case 6
                        Select Case OS.Version.Minor
                            Case 0
                            Case 1
                        End Select
                End Select

            Case PlatformID.Unix
                'Mono（Linux）での実行
                JudgeOS = 1

            Case PlatformID.Win32S

            Case PlatformID.WinCE

            Case PlatformID.Win32Windows
                Select Case OS.Version.Major
                    Case Is < 4

                    Case Else
                        Select Case OS.Version.Minor
                            Case 0
                            Case 10
                            Case 90
                        End Select
                End Select

            Case PlatformID.Xbox

            Case PlatformID.MacOSX
        End Select


        ' Any value other than 1 means the platform or version branch above did not match, so
        ' startup stops.
        If JudgeOS <> 1 Then
            macAddressString = MsgBox("実行しようとしているOS環境がWindowsXPではないものと思われます。" & vbCrLf & vbCrLf & _
            "このバージョンのOverflowCheckerの動作要件は以下のようになります。" & vbCrLf & vbCrLf & vbCrLf & _
            "OS：WindowsXP" & vbCrLf & vbCrLf & _
            "InDesignのバージョン：CS2" & vbCrLf & vbCrLf & vbCrLf & _
            "上記以外の環境では実行できません。動作環境をご確認ください。" & vbCrLf & vbCrLf & _
            "正しい動作環境で、このアラートが出る場合は開発元にメールでご連絡ください。", MsgBoxStyle.Critical)
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        procs = Process.GetProcesses()
        plist = String.Empty
        For Each ps In procs
            plist += ps.ProcessName + Environment.NewLine
        Next

        ' Counts running processes whose main module reports this product name and company name.
        ' If this executable carries those names it counts itself, so only a total above 1 means
        ' another copy is running. Processes whose MainModule cannot be read throw and are skipped
        ' by the empty Catch.
        pCount = 0
        For Each ps1 As Process In procs
            Try
                If ps1.MainModule.FileVersionInfo.ProductName = "OverflowChecker" And _
                ps1.MainModule.FileVersionInfo.CompanyName = "Contoso Press Ltd." Then
                    pCount = pCount + 1
                End If
            Catch ex As Exception

            End Try
        Next

        If pCount > 1 Then
            macAddressString = MsgBox("OverflowCheckerは既に起動しています。" & vbCrLf & vbCrLf & "２重起動は出来ない仕様になっています。", MsgBoxStyle.Exclamation)
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If


        Dim e2 As IDictionary
        e2 = Environment.GetEnvironmentVariables
        Dim d As DictionaryEntry

        ' The four path fields are reset to "" first, so a variable absent from the environment
        ' leaves an empty string that the check after the loop can detect.
        strAppData = ""
        strTemp = ""
        strPrgFiles = ""
        strUserProfile = ""

        For Each d In e2
            Console.WriteLine("{0}  =  {1}", d.Key, d.Value)
            Select Case d.Key
                Case "APPDATA"
                    strAppData = d.Value
                Case "TEMP"
                    strTemp = d.Value
                Case "ProgramFiles"
                    strPrgFiles = d.Value
                Case "USERPROFILE"
                    strUserProfile = d.Value
            End Select
        Next

        ' Only APPDATA and USERPROFILE are required. TEMP and ProgramFiles are captured but not
        ' checked.
        If strAppData = "" Or strUserProfile = "" Then
            macAddressString = MsgBox("■■システムチェックエラー■■" & vbCrLf & vbCrLf & _
                                      "お使いのマシン環境は、OverflowCheckerを使用するための推奨環境を満たしていないものと思われます。" & vbCrLf & vbCrLf & _
                                      "推奨環境としては以下のシステム要件となります。" & vbCrLf & vbCrLf & _
                                      "●OS：WindowsXP" & vbCrLf & vbCrLf & _
                                      "●InDesign：CS2" & vbCrLf & vbCrLf & _
                                      "●.NET Framework 2.0 SP2以降がインストールされている環境" & vbCrLf & vbCrLf & _
                                      "というシステム要件となります。この環境を満たしていない場合は、環境を満たしているマシンで実行してください。" & vbCrLf & vbCrLf & _
                                      "また、システム要件を満たしているにも関わらず、このメッセージが出る場合は、開発元にメールでご連絡ください。", _
                                      MsgBoxStyle.Critical)
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        ' Fixed stamps for the two storage folders. After the counter files are written, the
        ' folders are given these creation, write and access times.
        Dim strAppDataCreationTime As Date
        strAppDataCreationTime = #12/21/2011 10:15:35#
        Dim strUserPrCreationTime As Date
        strUserPrCreationTime = #12/15/2011 11:20:29#

        ' The Fckinsavanrea folder under APPDATA becomes strIniPath. It holds the first copy of
        ' the counter, Fckinsavanrea_str.
        If Not Directory.Exists(strAppData & "\Fckinsavanrea") Then
            Directory.CreateDirectory(strAppData & "\Fckinsavanrea")
        End If
        strIniPath = strAppData & "\Fckinsavanrea"

        ' The second copy, res_c_str, goes in a Rescu_c folder. That folder sits under the
        ' profile's Local Settings\Application Data when it exists, otherwise under a Res_c_Temp
        ' folder inside Local Settings. strResPath records whichever location was used.
        If Directory.Exists(strUserProfile & "\Local Settings\Application Data") Then

            If Not Directory.Exists(strUserProfile & "\Local Settings\Application Data\Rescu_c") Then
                Directory.CreateDirectory(strUserProfile & "\Local Settings\Application Data\Rescu_c")
            End If
            strResPath = strUserProfile & "\Local Settings\Application Data\Rescu_c"

        Else
            If Not Directory.Exists(strUserProfile & "\Local Settings\Res_c_Temp") Then
                Directory.CreateDirectory(strUserProfile & "\Local Settings\Res_c_Temp")
            End If

            If Not Directory.Exists(strUserProfile & "\Local Settings\Res_c_Temp\Rescu_c") Then
                Directory.CreateDirectory(strUserProfile & "\Local Settings\Res_c_Temp\Rescu_c")
            End If
            strResPath = strUserProfile & "\Local Settings\Res_c_Temp\Rescu_c"

        End If

        ' Version.Text is used as a format string: its {0} and {1} placeholders receive the
        ' assembly's major and minor version numbers.
        Version.Text = String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        Copyright.Text = My.Application.Info.Copyright

        ' Expected file stamps. Each copy has its own, and the checks below treat a file whose
        ' creation or write time differs from its stamp as altered.
        Dim strIniStrDate As Date
        strIniStrDate = #12/21/2011 10:15:35#
        Dim strResCStrDate As Date
        strResCStrDate = #12/15/2011 11:20:29#

        ' The two copies repair each other. When only one exists, or only one still carries its
        ' stamp, it is copied over the other and restamped, and the user is asked to restart. The
        ' count is read only when both files exist and both match their stamps.
        If (Not File.Exists(strIniPath & "\Fckinsavanrea_str")) Then
            'system
            If File.Exists(strResPath & "\res_c_str") Then
                File.Copy(strResPath & "\res_c_str", strIniPath & "\Fckinsavanrea_str", True)
                File.SetCreationTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
                File.SetLastWriteTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
                File.SetLastAccessTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
                ' Folder stamping sits in a Try with an empty Catch, so a failure there does not
                ' stop startup. A failure in the file stamping above would throw out of Load.
                Try
                    Directory.SetCreationTime(strIniPath, strAppDataCreationTime)
                    Directory.SetLastWriteTime(strIniPath, strAppDataCreationTime)
                    Directory.SetLastAccessTime(strIniPath, strAppDataCreationTime)
                    Directory.SetCreationTime(strResPath, strUserPrCreationTime)
                    Directory.SetLastWriteTime(strResPath, strUserPrCreationTime)
                    Directory.SetLastAccessTime(strResPath, strUserPrCreationTime)
                Catch ex As Exception
                End Try

                MsgBox("OverflowCheckerを再起動してください。" & vbCrLf & vbCrLf & "いったんOverflowCheckerを終了します。", MsgBoxStyle.Exclamation)
                Me.Close()
                Me.Dispose()
                Exit Sub
            End If
            Dim kick As String
            kick = System.IO.Directory.GetCurrentDirectory
            Dim enc3 As New System.Text.UnicodeEncoding()
            ' Both writers use UnicodeEncoding and overwrite any existing file. Each is closed
            ' right after its single Write.
            Dim sw3 As StreamWriter = New StreamWriter(strIniPath & "\Fckinsavanrea_str", False, enc3)
            Dim sw32 As StreamWriter = New StreamWriter(strResPath & "\res_c_str", False, enc3)
            ' First launch in this profile: neither copy exists. The string openNumString returns
            ' for kidou 1 goes into both copies, and each copy then gets its own stamp.
            kidou = 1
            Label1.Text = "【試用版】"
            Label2.Text = "１回目の起動です。残り９回まで起動できます..."
            funcResult = openNumString(kidou)

            sw3.Write(funcResult)
            sw3.Close()
            ' The stamps are set after Close because writing updates the file times, which would
            ' otherwise fail the stamp comparison on the next start.
            File.SetCreationTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
            File.SetLastWriteTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
            File.SetLastAccessTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)

            sw32.Write(funcResult)
            sw32.Close()
            File.SetCreationTime(strResPath & "\res_c_str", strResCStrDate)
            File.SetLastWriteTime(strResPath & "\res_c_str", strResCStrDate)
            File.SetLastAccessTime(strResPath & "\res_c_str", strResCStrDate)

            Try
                Directory.SetCreationTime(strIniPath, strAppDataCreationTime)
                Directory.SetLastWriteTime(strIniPath, strAppDataCreationTime)
                Directory.SetLastAccessTime(strIniPath, strAppDataCreationTime)
                Directory.SetCreationTime(strResPath, strUserPrCreationTime)
                Directory.SetLastWriteTime(strResPath, strUserPrCreationTime)
                Directory.SetLastAccessTime(strResPath, strUserPrCreationTime)
            Catch ex As Exception
            End Try

        Else

            ' The APPDATA copy exists but the profile copy does not. The profile copy is rebuilt
            ' from it and startup ends with a restart request.
            If Not File.Exists(strResPath & "\res_c_str") Then
                'user
                File.Copy(strIniPath & "\Fckinsavanrea_str", strResPath & "\res_c_str", True)
                File.SetCreationTime(strResPath & "\res_c_str", strResCStrDate)
                File.SetLastWriteTime(strResPath & "\res_c_str", strResCStrDate)
                File.SetLastAccessTime(strResPath & "\res_c_str", strResCStrDate)
                MsgBox("OverflowCheckerを再起動してください。" & vbCrLf & vbCrLf & "いったんOverflowCheckerを終了します。", MsgBoxStyle.Exclamation)
                Me.Close()
                Me.Dispose()
                Exit Sub
            End If

            ' The APPDATA copy no longer matches its stamp but the profile copy still matches its
            ' own, so the profile copy is trusted and copied back.
            If File.GetCreationTime(strIniPath & "\Fckinsavanrea_str") <> strIniStrDate Or _
            File.GetLastWriteTime(strIniPath & "\Fckinsavanrea_str") <> strIniStrDate Then
                If File.GetCreationTime(strResPath & "\res_c_str") = strResCStrDate And _
                File.GetLastWriteTime(strResPath & "\res_c_str") = strResCStrDate Then

                    File.Copy(strResPath & "\res_c_str", strIniPath & "\Fckinsavanrea_str", True)
                    File.SetCreationTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
                    File.SetLastWriteTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
                    File.SetLastAccessTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
                    MsgBox("OverflowCheckerを再起動してください。" & vbCrLf & vbCrLf & "いったんOverflowCheckerを終了します。", MsgBoxStyle.Exclamation)
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If
            End If

            ' Mirror case: the profile copy is altered and the APPDATA copy is intact. Reaching
            ' this line means the previous repair did not run.
            If File.GetCreationTime(strResPath & "\res_c_str") <> strResCStrDate Or _
            File.GetLastWriteTime(strResPath & "\res_c_str") <> strResCStrDate Then
                If File.GetCreationTime(strIniPath & "\Fckinsavanrea_str") = strIniStrDate And _
                File.GetLastWriteTime(strIniPath & "\Fckinsavanrea_str") = strIniStrDate Then

                    File.Copy(strIniPath & "\Fckinsavanrea_str", strResPath & "\res_c_str", True)
                    File.SetCreationTime(strResPath & "\res_c_str", strResCStrDate)
                    File.SetLastWriteTime(strResPath & "\res_c_str", strResCStrDate)
                    File.SetLastAccessTime(strResPath & "\res_c_str", strResCStrDate)
                    MsgBox("OverflowCheckerを再起動してください。" & vbCrLf & vbCrLf & "いったんOverflowCheckerを終了します。", MsgBoxStyle.Exclamation)
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If
            End If

            ' Both copies are altered and no reliable copy remains, so startup stops with error
            ' 35268 rather than resetting the count. Only creation and write times are compared;
            ' access times are set but never checked.
            If File.GetCreationTime(strResPath & "\res_c_str") <> strResCStrDate Or _
            File.GetLastWriteTime(strResPath & "\res_c_str") <> strResCStrDate Then
                If File.GetCreationTime(strIniPath & "\Fckinsavanrea_str") <> strIniStrDate Or _
                File.GetLastWriteTime(strIniPath & "\Fckinsavanrea_str") <> strIniStrDate Then

                    macAddressString = MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "エラーコードは　35268　です。" & vbCrLf & vbCrLf & _
                    "マシンの再起動をしたうえで、再度OverflowCheckerを実行してください。" & vbCrLf & vbCrLf & _
                    "それでも継続してこのエラーが出る場合は、その状態のマシンでは " & vbCrLf & vbCrLf & _
                    "OverflowChecker をご使用になることはできません。" & vbCrLf & vbCrLf & _
                    "----------------------------------------------------------------------" & vbCrLf & vbCrLf & _
                    "このエラーコードを開発元にご連絡ください。", MsgBoxStyle.Critical)
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If
            End If

            Dim myStreamWriterReadString As StreamReader
            Dim sRead3 As String

            ' StreamReader detects the UTF-16 byte-order mark that the UnicodeEncoding writer puts
            ' at the start, so the text reads back as it was written.
            myStreamWriterReadString = New StreamReader(strIniPath & "\Fckinsavanrea_str")
            sRead3 = myStreamWriterReadString.ReadToEnd
            myStreamWriterReadString.Close()

            myStreamWriterReadString.Dispose()

            Try

                Dim cuttingString As String

                ' Mid is 1-based and takes up to 8 characters from the 16th. On shorter text it
                ' returns what is left, or "", without throwing, and "" falls to Case Else.
                ' Example: the slice "999,134," loses its commas to become "999134", then the 999
                ' prefix is stripped, giving "134", which selects kidou 2.
                cuttingString = Strings.Mid(sRead3, 16, 8)
                cuttingString = Replace(cuttingString, ",", "")


                ' At most one prefix is stripped, tested in the order 999, 88, 7.
                If cuttingString.StartsWith("999") Then
                    cuttingString = Strings.Mid(cuttingString, 4)
                ElseIf cuttingString.StartsWith("88") Then
                    cuttingString = Strings.Mid(cuttingString, 3)
                ElseIf cuttingString.StartsWith("7") Then
                    cuttingString = Strings.Mid(cuttingString, 2)
                End If

                ' Each recognised token sets kidou and the label text for that launch. Any
                ' unrecognised token, including an empty slice, is treated as over the trial limit
                ' with kidou 11.
                Select Case cuttingString
                    Case "134"
                        kidou = 2
                        Label1.Text = "【試用版】"
                        Label2.Text = "２回目の起動です。残り８回まで起動できます..."
                    Case "165"
                        kidou = 3
                        Label1.Text = "【試用版】"
                        Label2.Text = "３回目の起動です。残り７回まで起動できます..."
                    Case "376"
                        kidou = 4
                        Label1.Text = "【試用版】"
                        Label2.Text = "４回目の起動です。残り６回まで起動できます..."
                    Case "1157"
                        kidou = 5
                        Label1.Text = "【試用版】"
                        Label2.Text = "５回目の起動です。残り５回まで起動できます..."
                    Case "3258"
                        kidou = 6
                        Label1.Text = "【試用版】"
                        Label2.Text = "６回目の起動です。残り４回まで起動できます..."
                    Case "7909"
                        kidou = 7
                        Label1.Text = "【試用版】"
                        Label2.Text = "７回目の起動です。残り３回まで起動できます..."
                    Case "16940"
                        kidou = 8
                        Label1.Text = "【試用版】"
                        Label2.Text = "８回目の起動です。残り２回まで起動できます..."
                    Case "32901"
                        kidou = 9
                        Label1.Text = "【試用版】"
                        Label2.Text = "９回目の起動です。残り１回まで起動できます..."
                    Case "59182"
                        kidou = 10
                        Label1.Text = "【試用版】"
                        Label2.Text = "10回目の起動です。試用での起動は今回までです..."
                    Case "100133"
                        kidou = 11
                        Label1.Text = "【試用版】"
                        Label2.Text = "試用回数制限を超えました。正規登録をお願いします..."
                    ' Registered state: kidou is 14, and Label2 shows funcResult as it stands
                    ' after ユーザーID_Get() has run. The openNumString call below then overwrites
                    ' funcResult.
                    Case "537957"
                        kidou = 14
                        ユーザーID_Get()
                        Label1.Text = "【正規登録版】"
                        Label2.Text = "ID：" & funcResult
                    Case Else
                        kidou = 11
                        Label1.Text = "【試用版】"
                        Label2.Text = "試用回数制限を超えました。正規登録をお願いします..."
                End Select
                ' Repaints the labels right away, before the file writes, so the status is visible
                ' even if a write fails.
                Me.Refresh()
                Dim enc3 As New System.Text.UnicodeEncoding()
                Dim sw3 As StreamWriter = New StreamWriter(strIniPath & "\Fckinsavanrea_str", False, enc3)
                Dim sw32 As StreamWriter = New StreamWriter(strResPath & "\res_c_str", False, enc3)

                ' The chosen kidou is encoded again and written to both copies. Both are then
                ' restamped, because the writes have just changed their times.
                funcResult = openNumString(kidou)
                sw3.Write(funcResult)
                sw3.Close()
                sw32.Write(funcResult)
                sw32.Close()
                File.SetCreationTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
                File.SetLastWriteTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
                File.SetLastAccessTime(strIniPath & "\Fckinsavanrea_str", strIniStrDate)
                File.SetCreationTime(strResPath & "\res_c_str", strResCStrDate)
                File.SetLastWriteTime(strResPath & "\res_c_str", strResCStrDate)
                File.SetLastAccessTime(strResPath & "\res_c_str", strResCStrDate)

            Catch sysError As Exception
                ' Any exception from slicing, writing or restamping inside the Try lands here with
                ' error 35303 and aborts startup.
                macAddressString = MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "エラーコードは　35303　です。" & vbCrLf & vbCrLf & _
                                          "再度OverflowCheckerを起動してみてください。" & vbCrLf & vbCrLf & _
                                          "----------------------------------------------------------------------" & vbCrLf & vbCrLf & _
                                          "繰返しこのエラーが出る場合には、エラーコードを開発元にご連絡ください。", MsgBoxStyle.Critical)
                Me.Close()
                Me.Dispose()
                Exit Sub
            End Try
            ' The folders are stamped last because creating or rewriting files inside them can
            ' change the folders' own times.
            Try
                Directory.SetCreationTime(strIniPath, strAppDataCreationTime)
                Directory.SetLastWriteTime(strIniPath, strAppDataCreationTime)
                Directory.SetLastAccessTime(strIniPath, strAppDataCreationTime)
                Directory.SetCreationTime(strResPath, strUserPrCreationTime)
                Directory.SetLastWriteTime(strResPath, strUserPrCreationTime)
                Directory.SetLastAccessTime(strResPath, strUserPrCreationTime)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Empty handler; the labels only display status.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    ''' <summary>
    ''' Empty handler, as for Label2.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

End Class
