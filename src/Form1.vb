''' <summary>
''' Scans the active InDesign document over COM for text frames and table cells whose text
''' overflows, lists each hit in DataGridView1, and on a grid click selects and zooms to that item
''' in InDesign. Button1_Click first counts frames and cells to size the progress bar, then checks
''' cells through the recursive allTableCheck, then checks frames. Every hit goes through 配列収め,
''' which appends an ID key to myArray and a display string to myArrayDisp. Between items 処理の中断
''' pumps messages so Button2 can set stopFlag. DataGridView1_CellClick maps the clicked row back to
''' its myArray key, and checkDocName, saved by the scan, ties both to the same document.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Completed share of the scan as a whole percent, computed as checkCount / allCount * 100 and
    ''' capped at 100 before it reaches ProgressBar1; both Button1_Click and allTableCheck write it.
    ''' Example: 37 of 120 items checked gives CInt(30.83) = 31.
    ''' </summary>
    Private progressPercent As Integer
    ''' <summary>
    ''' Page name read from the parent of the located frame in the grid click, then passed to
    ''' Pages.Item to make that page active.
    ''' </summary>
    Private tempName As String
    ''' <summary>
    ''' tempPcount, tempPwidth and tempPheight hold the page count of the first spread and the width
    ''' and bottom edge of its first page (Bounds is top, left, bottom, right). Only the grouped,
    ''' threaded frame case of the grid click uses them, to choose between pasteboard and spread
    ''' zoom.
    ''' </summary>
    Private tempPcount As Integer
    Private tempPwidth As Integer
    Private tempPheight As Integer
    ''' <summary>
    ''' Version string of the running InDesign; only its first character is compared.
    ''' </summary>
    Private verStr As String


#Region "コントロールでのイベント処理"

    ''' <summary>
    ''' Runs one overflow scan of the active document. Controls are locked, then the trial, version
    ''' and mode checks run. Frames and cells on spreads and master spreads are counted to give
    ''' allCount, cells are checked if CheckBox2 is on, then frames if CheckBox1 is on, and finally
    ''' the collected hits are copied into the grid. Every early exit goes through フォームの表示を戻す or
    ''' 処理の中断 so the controls are restored. A stopped run leaves the grid empty because rows are
    ''' only added at the end.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim chkRtn As String
        Dim myApp As InDesign.Application

        ' Locking the mode and menu controls keeps the checkbox state read later consistent with
        ' allCount, and Button2 becomes the stop button. The checkboxes only need locking in
        ' selective mode because full mode already keeps them disabled.
        MenuStrip1.Enabled = False               'メニュー項目無効化
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
        If RadioButton2.Checked = True Then
            CheckBox1.Enabled = False
            CheckBox2.Enabled = False
        End If
        Button1.Enabled = False
        Button2.Enabled = True

        ProgressBar1.Value = 0      'プログレスバー初期化
        ' Repaints at once so the reset progress bar shows before the long COM work blocks the
        ' message loop.
        Me.Update()
        Label1.Text = ""            'Label1.Textに空文字をセット
        Label2.Text = ""            'Label2.Textに空文字をセット
        Label6.Text = ""            'Label6.Textに空文字をセット
        ' Clears the previous run's rows. The old myArray entries stay until ac is reset below and
        ' 配列収め shrinks the arrays with its first ReDim Preserve.
        DataGridView1.Rows.Clear()  'データグリッドビューの行を全て削除
        DataGridView1.Refresh()     'データグリッドビューをリフレッシュ（クリア）

        '------------------------------------------------------------------------------------
        '------------------1-----試用期間の判定--------------------------------------2008/5/11
        '------------------------------------------------------------------------------------

        If kidou >= 11 And kidou <> 14 Then
            ' A kidou of 11 or more ends the run with a message about the 10-launch trial limit,
            ' except that 14 passes. The menu handlers below also treat 14 as a completed
            ' registration.
            chkRtn = CStr(MsgBox("起動回数が10回の制限を超えました" & vbCrLf & vbCrLf & "試用の結果、このツールが気に入って頂けた場合の継続使用に関しましては、正規登録をお願いいたします。" & vbCrLf & vbCrLf & "正規登録の手順に関してましてはヘルプを参照ください。", MsgBoxStyle.Critical))
            フォームの表示を戻す()
            Exit Sub
        End If

        'InDesignドキュメントオブジェクトを生成
        Try
            ' Any COM failure in this block, such as ActiveDocument raising when no document is
            ' open, lands in the Catch, which asks the user to open a document first and restores
            ' the form.
            myApp = New InDesign.Application
            myDocument = myApp.ActiveDocument
            myTextFrames = myApp.ActiveDocument.TextFrames
            verStr = myApp.Version            'InDesignドキュメントのバージョンを取得
            '
            If Mid(verStr, 1, 1) <> "4" Then
                ' Only the first character of Version is compared with "4", so "4.0.5" passes
                ' while "10.0" fails because its first character is "1".
                chkRtn = CStr(MsgBox("InDesignのバージョンがCS2ではないものと思われます。" & vbCrLf & vbCrLf & _
                                     "このバージョンのOverflowCheckerはCS2用になっています。" & vbCrLf & vbCrLf & _
                                     "InDesignのバージョンをご確認してください。", MsgBoxStyle.Critical))
                フォームの表示を戻す()
                Exit Sub
            End If
        Catch ex As Exception          '例外が発生した時の処理　
            chkRtn = CStr(MsgBox("あふれチェックをしたいファイルを何か開いてから" & vbCrLf & "OverflowCheckerの実行ボタンを押してください。", MsgBoxStyle.Critical))
            フォームの表示を戻す()
            Exit Sub
        End Try

        ' The grid click compares the front document's Name with this value and refuses to select
        ' anything when they differ, since the saved IDs belong to this document.
        checkDocName = myDocument.Name                 '処理対象のInDesignドキュメント名称を識別用に保存
        '------------------------------------------------------------------------------------
        '--------------------2-----チェックモードの判定--------------------------------------
        '------------------------------------------------------------------------------------

        If CheckBox1.Checked = False And CheckBox2.Checked = False Then
            ' Full mode leaves both boxes checked, because RadioButton1_Click and Form1_Load set
            ' them, so this error can only arise in selective mode.
            chkRtn = CStr(MsgBox("あふれチェックのモードが 【選択チェックモード】 になっていますが" & vbCrLf & vbCrLf & _
                                 "チェックボックスのチェックが全て外れています。" & vbCrLf & vbCrLf & _
                                 "どれかを選択してから実行してください。", MsgBoxStyle.Critical))
            フォームの表示を戻す()
            Exit Sub
        End If

        If RadioButton2.Checked = True Then
            ' DefaultButton2 makes No the default answer.
            chkRtn = CStr(MsgBox("チェックモードが 【選択チェックモード】 になっています。" & vbCrLf & vbCrLf & _
                                 "通常での推奨のチェックモードは 【完全チェックモード】 です。" & vbCrLf & vbCrLf & _
                                 "【選択チェックモード】 は、【完全チェックモード】 ではデータ量が多すぎて、チェックに時間がかかるなどの理由があるときにのみ、ご使用ください。" & vbCrLf & vbCrLf & _
                                 "【選択チェックモード】 では、チェックするオブジェクトを絞るため、あふれチェックが不完全になってしまう可能性もあります。" & vbCrLf & vbCrLf & vbCrLf & _
                                 "このまま 【選択チェックモード】 でチェックを開始してもよろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2))
            If chkRtn = vbNo Then
                フォームの表示を戻す()
                Exit Sub
            End If
        End If

        ' The counters and flags shared with allTableCheck, 配列収め and 処理の中断 are reset only here,
        ' after every check that can end the run early.
        overflowC = 0          'あふれの数を初期化
        flag1 = 0              '
        ' With ac back at 0, the first ReDim Preserve in 配列収め cuts myArray, myArrayDisp and
        ' myArrayTable back to two elements, so entries from a previous run are dropped as new
        ' ones arrive.
        ac = 0                 '配列の数を初期化
        sFlag = 0              '処理モード
        stopFlag = 0           '中止フラグ
        x = 1                  'オブジェクト１からスタート
        selectFlag = 0         '
        cellCount = 0          'テーブルのセル数初期化
        textFrameCount = 0     'テキストフレームの数を初期化
        allCount = 0           '全体の数を初期化
        rowCount = 0           '行数の初期化
        checkCount = 0         'チェック中のオブジェクトの数
        selectErrFlag = 0      '

        Label2.Text = "処理中..."
        Label2.ForeColor = Color.Red
        Me.Refresh()

        '------------------------------------------------------------------------------------
        '--------------------3-----すべてのテキストフレームとセルの算出--------------------------------------
        '------------------------------------------------------------------------------------

        '-------------NoSelect--------ページ上のテキストフレームとセルの数を算出(オブジェクト)------------
        'テキストフレーム数を取得
        For i = 1 To myDocument.Spreads.Count
            ' This first pass only counts. AllPageItems also yields items nested in groups, and
            ' every item whose TypeName is "TextFrame" adds one frame plus the cells of its
            ' top-level tables. Cells of tables nested inside cells are not added here, but
            ' allTableCheck still counts them in checkCount, which is why the progress percentage
            ' is capped at 100.
            itemC = myDocument.Spreads.Item(i).AllPageItems.Count

            For x = 1 To itemC
                If TypeName(myDocument.Spreads.Item(i).AllPageItems(x)) = "TextFrame" Then
                    myTextFrame = myDocument.Spreads.Item(i).AllPageItems(x)

                    textFrameCount = textFrameCount + 1

                    'テキストフレームに表があるときには、その数をすべて取得
                    myTable = myTextFrame.Tables
                    For t = 1 To myTable.Count
                        cellCount = cellCount + myTable.Item(t).cells.count
                    Next t

                    '●テキストフレーム数とテーブル内のセル数の算出終了
                End If     '（オブジェクトのタイプがテキストフレームだったら）
            Next x
        Next i

        'テキストフレーム数・セル数を取得(マスター)
        For i = 1 To myDocument.MasterSpreads.Count
            ' Same count over master spreads, so master frames are both counted here and checked
            ' later.
            itemC = myDocument.MasterSpreads.Item(i).AllPageItems.Count
            For x = 1 To itemC
                If TypeName(myDocument.MasterSpreads.Item(i).AllPageItems(x)) = "TextFrame" Then
                    myTextFrame = myDocument.MasterSpreads.Item(i).AllPageItems(x)

                    textFrameCount = textFrameCount + 1

                    myTable = myTextFrame.Tables
                    For t = 1 To myTable.Count
                        cellCount = cellCount + myTable.Item(t).cells.count
                    Next t

                    '●テキストフレーム数とテーブル内のセル数の算出終了
                End If     '（オブジェクトのタイプがテキストフレームだったら）
            Next x
        Next i

        '------------------------------------------------------------------------------------
        '--------------------4-----処理の対象の数の計算--------------------------------------
        '------------------------------------------------------------------------------------
        If RadioButton1.Checked = True Then    '「完全チェック」がチェックされていたら
            ' Example: 20 frames holding 80 cells give allCount 100 in full mode or with both
            ' boxes checked, 20 with frames only and 80 with cells only. Each branch counts only
            ' the phases that will run below, so the progress bar reaches 100 at the end of the
            ' last one.
            allCount = textFrameCount + cellCount                '全体の数はテキストフレーム数＋表数
        Else
            If CheckBox1.Checked = True And CheckBox2.Checked = True Then       '両方チェックされていたら
                allCount = textFrameCount + cellCount            '全体の数はテキストフレーム数＋表数
            End If
            If CheckBox1.Checked = True And CheckBox2.Checked = False Then        'テキストボックスのみチェックされていたら
                allCount = textFrameCount                        '全体の数はテキストフレーム数のみ
            End If
            If CheckBox1.Checked = False And CheckBox2.Checked = True Then        '表のみチェックされていたら
                allCount = cellCount                             '全体の数は表数のみ
            End If
        End If

        '------------------------------------------------------------------------------------
        '--------------------5-----表（セル）のあふれチェック--------------------------------------
        '------------------------------------------------------------------------------------

        If CheckBox2.Checked = True Then   '表（セル）のあふれチェックがされていたら

            'ページ上のテキストフレームに表があるときには、その中に表に進む
            For i = 1 To myDocument.Spreads.Count
                ' The cell phase runs before the frame phase, so cell hits come first in the grid
                ' and checkCount carries on from the cell total into the frame loop.
                itemC = myDocument.Spreads.Item(i).AllPageItems.Count
                For x = 1 To itemC
                    If TypeName(myDocument.Spreads.Item(i).AllPageItems(x)) = "TextFrame" Then
                        myTextFrame = myDocument.Spreads.Item(i).AllPageItems(x)

                        myTable = myTextFrame.Tables
                        If myTable.Count <> 0 Then
                            ' allTableCheck records overflowing cells of every table in this
                            ' frame, recursing into nested tables, and advances checkCount. It may
                            ' return early with stopFlag at 1 after the user confirmed a stop
                            ' inside it; the check below then skips 処理の中断, so the user is not
                            ' asked twice.
                            allTableCheck(myTable)
                            '                           ●一つのテーブル内にあるセルのあふれを全てチェック
                            '                           結果は配列に収められる
                            If Label2.Text <> "処理中..." Then
                                Label2.Text = "処理中..."
                                Label2.Update()
                            End If

                        End If     'テキストフレーム内にテーブルがある
                    End If     'テキストフレームである
                    '------------------------------------------------------------------------------------
                    '--------------------中止チェック----------------------------
                    '------------------------------------------------------------------------------------
                    If stopFlag <> 1 Then
                        処理の中断()
                    End If
                    ' Ends the whole run after a confirmed stop. 処理の中断 has already restored the
                    ' controls, and because the grid is filled only at the end, the hits gathered
                    ' so far are not shown.
                    If stopFlag = 1 Then
                        Label2.Text = "処理を中断しました"
                        Label2.ForeColor = Color.Black
                        ProgressBar1.Value = 100
                        stopFlag = 0
                        Exit Sub
                    End If
                Next x
            Next i

            'マスタースプレッド上のテキストフレームに表があるときには、その中に表に進む
            For i = 1 To myDocument.MasterSpreads.Count
                itemC = myDocument.MasterSpreads.Item(i).AllPageItems.Count
                For x = 1 To itemC
                    If TypeName(myDocument.MasterSpreads.Item(i).AllPageItems(x)) = "TextFrame" Then
                        myTextFrame = myDocument.MasterSpreads.Item(i).AllPageItems(x)

                        myTable = myTextFrame.Tables
                        If myTable.Count <> 0 Then
                            allTableCheck(myTable)
                            If Label2.Text <> "処理中..." Then
                                Label2.Text = "処理中..."
                                Label2.Update()
                            End If
                        End If   'テキストフレーム内にテーブルがある
                    End If   'テキストオブジェクトである

                    '------------------------------------------------------------------------------------
                    '--------------------中止チェック----------------------------
                    '------------------------------------------------------------------------------------
                    If stopFlag <> 1 Then
                        処理の中断()
                    End If
                    If stopFlag = 1 Then
                        Label2.Text = "処理を中断しました"
                        Label2.ForeColor = Color.Black
                        ProgressBar1.Value = 100
                        stopFlag = 0
                        Exit Sub
                    End If
                Next x
            Next i
        End If

        '------------------------------------------------------------------------------------
        '--------------------6-----テキストボックスのあふれチェック--------------------------------------
        '------------------------------------------------------------------------------------

        If CheckBox1.Checked = True Then   'テキストボックスのあふれチェックにチェックが入っている
            ' pageFlag tells 配列収め whether the shared i and x index Spreads or MasterSpreads. It
            ' must be set before each loop, and i and x must still point at the current item when
            ' 配列収め is called.
            pageFlag = 1                  'ページフラグを１に（ページ上のテキストボックスでのチェック）

            'ページ上のテキストフレームのあふれチェック
            For i = 1 To myDocument.Spreads.Count
                itemC = myDocument.Spreads.Item(i).AllPageItems.Count
                For x = 1 To itemC
                    If TypeName(myDocument.Spreads.Item(i).AllPageItems(x)) = "TextFrame" Then
                        ' flag1 becomes 1 only for the last frame of a thread, the one whose
                        ' NextTextFrame is Nothing. Example: in a story threaded from frame A to
                        ' frame B, A has B as its NextTextFrame, so only B can be recorded.
                        If TypeName(myDocument.Spreads.Item(i).AllPageItems(x).NextTextFrame) = "Nothing" Then
                            flag1 = 1   '   NextTextFrame が存在しない（全文でのテキストフレームの時）
                        End If
                        'テキストフレームがあふれをひとつでも含んでいれば
                        If myDocument.Spreads.Item(i).AllPageItems(x).Overflows = True And flag1 = 1 Then
                            ' The first 12 characters of the frame's text become the preview. It
                            ' reaches 配列収め both as the argument and through the shared tempStr,
                            ' and tempStr is the value 配列収め formats.
                            tempStr = Mid(myDocument.Spreads.Item(i).AllPageItems(x).Contents, 1, 12)
                            配列収め("", "", "", tempStr)
                        End If

                        ' Every frame advances the count whether or not it overflowed, matching
                        ' the frame count in allCount.
                        checkCount = checkCount + 1
                        progressPercent = CInt((checkCount / allCount) * 100)
                        If progressPercent > 100 Then
                            progressPercent = 100
                        End If
                        ProgressBar1.Value = progressPercent
                        ProgressBar1.Update()
                        Label1.Text = progressPercent & "% チェック完了..."
                        Label1.Update()
                    End If

                    ' Reset on every item, frame or not, so a 1 set at a thread end does not carry
                    ' over to the next item.
                    flag1 = 0
                    '------------------------------------------------------------------------------------
                    '--------------------中止チェック----------------------------
                    '------------------------------------------------------------------------------------
                    処理の中断()
                    ' 処理の中断 runs after every page item, frames or not, giving the message loop a
                    ' turn each time so a Button2 click can be seen.
                    If stopFlag = 1 Then
                        Label2.Text = "処理を中断しました"
                        Label2.ForeColor = Color.Black
                        ProgressBar1.Value = 100
                        stopFlag = 0
                        Exit Sub
                    End If

                Next x
            Next i

            'マスタースプレッド上のテキストフレームのあふれチェック
            pageFlag = 0   'ページフラグを0に（マスターでのテキストボックスでのチェック）
            ' Master items are checked with pageFlag 0, so 配列収め re-reads them from MasterSpreads
            ' with the same i and x.
            For i = 1 To myDocument.MasterSpreads.Count
                itemC = myDocument.MasterSpreads.Item(i).AllPageItems.Count
                For x = 1 To itemC
                    If TypeName(myDocument.MasterSpreads.Item(i).AllPageItems(x)) = "TextFrame" Then
                        If TypeName(myDocument.MasterSpreads.Item(i).AllPageItems(x).NextTextFrame) = "Nothing" Then
                            flag1 = 1
                        End If
                        If myDocument.MasterSpreads.Item(i).AllPageItems(x).Overflows = True And flag1 = 1 Then

                            tempStr = Mid(myDocument.MasterSpreads.Item(i).AllPageItems(x).Contents, 1, 12)
                            配列収め("", "", "", tempStr)
                        End If

                        checkCount = checkCount + 1
                        progressPercent = CInt((checkCount / allCount) * 100)
                        If progressPercent > 100 Then
                            progressPercent = 100
                        End If
                        ProgressBar1.Value = progressPercent
                        ProgressBar1.Update()
                        Label1.Text = progressPercent & "% チェック完了..."
                        Label1.Update()

                    End If

                    flag1 = 0
                    '------------------------------------------------------------------------------------
                    '--------------------中止チェック----------------------------
                    '------------------------------------------------------------------------------------
                    処理の中断()
                    If stopFlag = 1 Then
                        Label2.Text = "処理を中断しました"
                        Label2.ForeColor = Color.Black
                        ProgressBar1.Value = 100
                        stopFlag = 0
                        Exit Sub
                    End If

                Next x
            Next i

        End If
        '------------------------------------------------------------------------------------
        '--------------------処理終了----------------------------
        '------------------------------------------------------------------------------------
        ProgressBar1.Value = 100
        ' Shows the bar at 100 before the message box or the grid filling, even when the capped
        ' percentage stopped short of it.
        Me.Update()

        '------------------------------------------------------------------------------------
        '--------------------7-----あふれがあった場合のリスト表示----------------------------
        '------------------------------------------------------------------------------------

        If overflowC > 0 Then
            ' Rows are built only here, after a completed scan, from the display strings collected
            ' by 配列収め.
            Label6.Text = "あふれ検出された数は" & "　" & overflowC & "　箇所でした。"
            ' AllowUserToAddRows is off, so Rows.Clear leaves no rows (Mono drops values set on the
            ' blank new row). Adding ac rows therefore gives exactly ac rows to fill.
            For i = 1 To ac         '　データグリッドビュー１に行を追加
                DataGridView1.Rows.Add()
            Next i

            For i = 1 To ac        'ＲＯＷ数だけループ
                tempStr = myArrayDisp(i)
                ' 配列収め writes "TextFrame ----" or "Cell ---------" before the preview. Each
                ' Replace pass shortens runs of dashes, so 9 dashes become 5, then 3, 2 and 1.
                ' InStr then finds that single dash: column 0 gets the type text before it, with
                ' its trailing space, and column 1 gets everything after it. Dashes inside the
                ' preview are collapsed too, but one there cannot be the first dash found.
                For j = 1 To 10
                    tempStr = Replace(tempStr, "--", "-")   '二重になった吹き出し記号は１つにする
                Next j
                '
                j = InStr(1, tempStr, "-")                              '特定文字が何文字目に現れるかを調べる
                ' Grid rows are zero-based while myArrayDisp uses indexes 1 to ac, so row i - 1
                ' holds entry i; the grid click relies on the same offset.
                DataGridView1.Rows(i - 1).Cells(0).Value = Mid(tempStr, 1, j - 1)   '最初の列に、オブジェクトのタイプをセット
                DataGridView1.Rows(i - 1).Cells(1).Value = Mid(tempStr, (j + 1))    '二列目に、あふれ部分の文字列をセット
                '
            Next i
        Else
            ' The no-hit path ends here with a message, and the grid stays empty.
            ProgressBar1.Value = 100
            chkRtn = CStr(MsgBox("あふれはありませんでした。" & vbCrLf & vbCrLf & "チェック終了です。", MsgBoxStyle.Information))
        End If

        Label2.Text = "チェック終了"
        Label2.ForeColor = Color.Black

        フォームの表示を戻す()

    End Sub

    ''' <summary>
    ''' Resets the shared arrays and flags when the form is disposed, so nothing of the last scan
    ''' remains in myArray, myArrayDisp or myArrayTable.
    ''' </summary>
    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

        myArray = New String(0) {}         'フォームを閉じる時に配列初期化
        myArrayDisp = New String(0) {}       'フォームを閉じる時に配列初期化
        myArrayTable = New Object(0) {}
        masterFlag = 0
        pageOffset = 1
        exitFlag = 0

        Me.Close()
    End Sub

    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

    End Sub


    ''' <summary>
    ''' Starts InDesign through the shell when no running process has "InDesign" in its name. It
    ''' then resets the shared state and sets up the controls for full mode.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        menuSelect = 0

        Dim chkRtn As String
        Dim procAry As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
        Dim inDesignFlag As Object
        inDesignFlag = 0
        For Each p1 As System.Diagnostics.Process In procAry
            If InStr(p1.ProcessName, "InDesign") <> 0 Then
                inDesignFlag = 1
                Exit For
            End If
        Next

        If inDesignFlag = 0 Then
            ' プロセス情報を設定するためのインスタンスを生成する
            Dim pInfo As New System.Diagnostics.ProcessStartInfo()

            ' 起動するアプリケーション名を設定する
            pInfo.FileName = "Indesign.exe"

            ' シェル機能を使用する
            pInfo.UseShellExecute = True

            ' エラーダイアログを表示する
            pInfo.ErrorDialog = True

            ' エラーの親ウィンドウのハンドルを設定する
            pInfo.ErrorDialogParentHandle = Handle

            ' アプリケーションのウィンドウを表示する
            pInfo.WindowStyle = ProcessWindowStyle.Normal

            ' アプリケーションを起動する
            Try
                ' UseShellExecute lets the shell resolve "Indesign.exe", and ErrorDialog lets it
                ' show its own error parented to this form. Start does not wait for InDesign to
                ' finish launching. If Start raises, the message is shown and the form closes.
                System.Diagnostics.Process.Start(pInfo)
            Catch ex As Exception
                chkRtn = CStr(MsgBox("InDesignを起動しようとした時にエラーが起きました。" & vbCrLf & vbCrLf & _
                                     "InDesignが起動できる環境かどうかを、ご確認ください。", MsgBoxStyle.Critical))
                Me.Close()
            End Try
        End If

        ' Any exception during setup is swallowed by the empty Catch, leaving the remaining
        ' controls at their designer values.
        Try

            ProgressBar1.Value = 0      'プログレスバー初期化
            Label1.Text = ""            'Label1.Textに空文字をセット
            Label2.Text = ""            'Label2.Textに空文字をセット
            Label6.Text = ""            'Label6.Textに空文字をセット

            '       グローバル変数の初期化-------------------------------------------------------------------
            errFlag = 0                 'エラーフラグを初期化
            masterFlag = 0              'マスタースプレッドフラグを初期化
            pageOffset = 1              'ページオフセットを初期化
            exitFlag = 0                '処理終了フラグを初期化
            escapeFlag = 0              'エスケープされたか否か
            cellCount = 0               'セル数初期化
            textFrameCount = 0          'テキストフレームの数を初期化
            allCount = 0                '全数の初期化

            exeFlag = 1

            ' The form opens in full mode, with both boxes checked and locked, the same state
            ' RadioButton1_Click enforces.
            RadioButton1.Checked = True
            RadioButton2.Checked = False

            CheckBox1.Checked = True
            CheckBox2.Checked = True
            CheckBox1.Enabled = False
            CheckBox2.Enabled = False

            RadioButton2.ForeColor = Color.Gray

            'データグリッドビューの各項目を設定
            DataGridView1.RowHeadersWidth = 10               '左端の行ヘッダー列の幅
            ' Sorting is off because the grid click maps the visible row index straight to
            ' myArray; a sorted grid would select the wrong object.
            DataGridView1.Columns.Item(0).Width = 102
            DataGridView1.Columns.Item(1).Width = 107
            DataGridView1.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable   'ソート無効化
            DataGridView1.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable   'ソート無効化

            Button1.Enabled = True                   'ボタン使用可能
            Button2.Enabled = False

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Full mode forces both boxes on and locks them, so allCount covers frames and cells and the
    ''' "all boxes unchecked" check in Button1_Click cannot fire in this mode.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        RadioButton1.Checked = True
        RadioButton2.Checked = False

        RadioButton1.ForeColor = Color.Red
        RadioButton2.ForeColor = Color.Gray

        CheckBox1.Checked = True
        CheckBox2.Checked = True
        CheckBox1.Enabled = False
        CheckBox2.Enabled = False

        CheckBox1.ForeColor = Color.Gray
        CheckBox2.ForeColor = Color.Gray

    End Sub

    ''' <summary>
    ''' Selective mode unlocks the boxes but keeps their checked state, so both stay on until the
    ''' user clears one.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        RadioButton1.Checked = False
        RadioButton2.Checked = True

        RadioButton1.ForeColor = Color.Gray
        RadioButton2.ForeColor = Color.Black

        CheckBox1.ForeColor = Color.Black
        CheckBox2.ForeColor = Color.Black

        CheckBox1.Enabled = True
        CheckBox2.Enabled = True
    End Sub

    ''' <summary>
    ''' Selects and shows the overflowing item of the clicked row in InDesign. The row's myArray key
    ''' "parentId,id" picks the path: parent 0 means a text frame found with TextFrames.ItemByID,
    ''' and anything else a table cell searched through every frame's tables. selectErrFlag is 1
    ''' while a lookup or selection is pending, so the Catch and Finally can report an item that no
    ''' longer exists. errFlag keeps the completion label from overwriting an error message.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick


        Try
            ' Clicks on the column header or row header give an index of -1.
            If e.RowIndex = -1 Or e.ColumnIndex = -1 Then    'クリックした部分がセル外の時、処理を行わない
                Exit Sub
            End If

            ' A first cell still at Nothing equals "" in VB. DoEvents during a scan can deliver
            ' clicks here while the rows are being filled.
            If DataGridView1.Rows(0).Cells(0).Value = "" Then      '最初のセルが空白なら、何もしない（クリア中）
                Exit Sub
            End If

            ' Each click creates a new Application object and re-reads ActiveDocument, which is
            ' why the document is checked against checkDocName first.
            Dim myApp As InDesign.Application
            Dim selCell As InDesign.Cell
            Dim selTable As InDesign.Table

            'InDesignドキュメントオブジェクトを生成
            myApp = New InDesign.Application
            myDocument = myApp.ActiveDocument
            myDocPreferences = myApp.DocumentPreferences
            myTextFrames = myApp.ActiveDocument.TextFrames

            exitFlag = 0                                     '処理終了フラグを初期化
            errFlag = 0                                      'エラーフラグを初期化
            selectFlag = 0

            MenuStrip1.Enabled = False                       'メニュー項目無効化

            '------------------------------------------------------------------------------------
            '--------------------1-----処理ドキュメントのチェック--------------------------------------
            '------------------------------------------------------------------------------------
            If myDocument.Name <> checkDocName Then
                ' The check compares Name only, so a different document with the same name passes,
                ' and the scanned document is refused if it was renamed after the scan.
                result = CStr(MsgBox("エラーが起きました..." & vbCrLf & vbCrLf & _
                                     "あふれをチェックしたときに【最前面】で処理対象となっていたInDesignドキュメントと" & vbCrLf & _
                                     "現在の最前面のInDesignドキュメントは違うものである可能性があります。" & vbCrLf & vbCrLf & _
                                     "OverflowCheckerはあふれをチェックするときと、あふれ位置を表示するときには、" & vbCrLf & _
                                     "同じドキュメントが最前面（アクティブ）になっていなければなりません。" & vbCrLf & vbCrLf & _
                                     "処理を中断します。", MsgBoxStyle.Critical))
                errFlag = 1
                MenuStrip1.Enabled = True
                Exit Sub
            End If

            ' Example: clicking the third row (RowIndex 2) reads myArray(3), because entry 0 is
            ' never filled.
            x = e.RowIndex + 1                             '　物理的な行番号から処理用の行番号に変換
            tempStr = myArray(x)                           '　配列のx行目を取得

            Label1.Text = ""                               'ラベル1をホワイトアウト
            Label2.Text = ""                               'ラベル2をホワイトアウト
            Me.Refresh()                                   'フォーム全体をリフレッシュ（データグリッドビューにクリックされたマークが残らないように)

            '------------------------------------------------------------------------------------
            '--------------------2-----テキストフレーム又はテーブル単体の場合の処理--------------------------------------
            '------------------------------------------------------------------------------------
            If CDbl(Mid(tempStr, 1, InStr(1, tempStr, ",") - 1)) = 0 Then      '本体のID番号が　0  なら
                ' Example: key "0,245" gives tempStrId "245" and selects the frame with ID 245;
                ' the part before the comma was already found to be 0.
                tempStrId = Mid(tempStr, InStr(1, tempStr, ",") + 1)     'tempStrからIDを取得

                myAllPageItems = myDocument.AllPageItems               'AllPageItemsを		( その他　taget のみ )
                ' If ItemByID or Select raises, selectErrFlag stays 1 and the Catch or the Finally
                ' shows the "object not found" message. It is cleared right after a successful
                ' Select, so the Finally stays silent.
                selectErrFlag = 1                                      '選択エラーフラグを１に（エラーのキャッチのため）
                myTextFrame = myDocument.TextFrames.ItemByID(CInt(tempStrId))
                myTextFrame.Select(InDesign.idSelectionOptions.idReplaceWith)    'テキストフレームを選択状態にする
                selectErrFlag = 0                                     '選択エラーフラグをクリア

                ' マスター表示の判定 reads mySelection to find which spread or page holds the frame and
                ' make it active.
                mySelection = myDocument.Selection

                マスター表示の判定()

                '倍率を設定
                myDocument.LayoutWindows.Item(1).ZoomPercentage = 125
                '
                myLayoutWindowSelect = myDocument.LayoutWindows.Item(1).Selection
                tempSelection = mySelection
                ' A frame whose parent is a Character sits inside text, so the Else branch selects
                ' and zooms it directly instead of climbing its parents.
                If TypeName(tempSelection(1).Parent) <> "Character" Then       'キャラクタの場合にはスルー
                    ' Moves to the last frame of the thread, the one the scan tested for overflow.
                    Do While TypeName(tempSelection(1).NextTextFrame) <> "Nothing"    '最終テキストフレームまで進む
                        tempSelection = tempSelection.NextTextFrame
                    Loop
                    '
                    Do While TypeName(tempSelection(1).Parent) <> "Spread" And TypeName(tempSelection(1).Parent) <> "Page" And TypeName(tempSelection(1).Parent) <> "MasterSpread"
                        ' Climbing stops at the first Spread, Page or MasterSpread parent, or at a
                        ' Group, which has its own case below.
                        If TypeName(tempSelection(1).Parent) = "Group" Then       'グループの場合には抜ける
                            Exit Do
                        End If
                        tempSelection = tempSelection(1).Parent
                    Loop

                    Select Case TypeName(tempSelection(1).Parent)           'タイプをチェック
                        Case "MasterSpread"      'マスタースプレッドであれば
                            myDocument.LayoutWindows.Item(1).selection = tempSelection
                            myDocument.LayoutWindows.Item(1).zoompercentage = 125
                        Case "Spread"                        'スプレッドであれば
                            myDocument.LayoutWindows.Item(1).selection = tempSelection
                            myDocument.LayoutWindows.Item(1).zoompercentage = 125
                        Case "Page"                          'ページであれば
                            ' The page with DocumentOffset 0 is selected and zoomed directly. Any
                            ' other page is activated by name through Pages.Item, which shows the
                            ' page holding the frame.
                            If tempSelection(1).Parent.DocumentOffset = 0 Then       'ドキュメントが片ページ始まりであれば
                                myDocument.LayoutWindows.Item(1).selection = tempSelection
                                myDocument.LayoutWindows.Item(1).zoompercentage = 125
                            Else                                                    'ノドを含めた通常の処理
                                tempName = tempSelection(1).Parent.name               'ページ名称を取得
                                myDocument.LayoutWindows.Item(1).ActivePage = myDocument.Pages.Item(tempName)    'そのページ名称をアクティブに
                            End If
                        Case "Group"                       'グループであれば
                            myDocument.LayoutWindows.Item(1).selection = tempSelection
                            ' Page geometry is taken from the first spread's first page and used
                            ' as the size of every page in the tests below.
                            tempPcount = myDocument.Spreads.Item(1).Pages.Count
                            tempPwidth = CInt(myDocument.Spreads.Item(1).Pages(1).Bounds(3) - myDocument.Spreads.Item(1).Pages(1).Bounds(1))
                            tempPheight = CInt(myDocument.Spreads.Item(1).Pages(1).Bounds(2))

                            'ページとドキュメントの比較

                            If tempSelection(1).StartTextFrame.ID <> tempSelection(1).EndTextFrame.ID Then
                                result = CStr(MsgBox("連結しているテキストフレームで、グループ化されたオブジェクトとなっている場合には、" & vbCrLf & vbCrLf & _
                                                  "あふれフレームの表示はスプレッド表示か、または、ペーストボード表示となります。" & vbCrLf & vbCrLf & _
                                                  "あふれフレームがページ外にある場合にはペーストボード表示となり、" & vbCrLf & vbCrLf & _
                                                  "あふれフレームがページ内に少しでもかかっている場合には、スプレッド表示となります。", MsgBoxStyle.Information))

                                ' VB's And binds tighter than Or, so each continued line is one
                                ' test: top and bottom both above the page, left and right both
                                ' left of it, both below it, or both past the right edge. On a
                                ' two-page spread the right edge is twice the page width. Example:
                                ' a width of 595 gives 1190, so a frame from x 1300 to 1400 lies
                                ' off the spread and the pasteboard is shown.
                                If tempPcount = 2 Then
                                    If tempSelection(1).GeometricBounds(0) < 0 And tempSelection(1).GeometricBounds(2) < 0 Or _
                                        tempSelection(1).GeometricBounds(1) < 0 And tempSelection(1).GeometricBounds(3) < 0 Or _
                                        tempSelection(1).GeometricBounds(0) > tempPheight And tempSelection(1).GeometricBounds(2) > tempPheight Or _
                                        tempSelection(1).GeometricBounds(1) > (tempPwidth * 2) And tempSelection(1).GeometricBounds(3) > (tempPwidth * 2) Then
                                        myDocument.LayoutWindows.Item(1).Zoom(InDesign.idZoomOptions.idShowPasteboard)
                                    Else
                                        myDocument.LayoutWindows.Item(1).Zoom(InDesign.idZoomOptions.idFitSpread)
                                    End If
                                Else
                                    If tempSelection(1).GeometricBounds(0) < 0 And tempSelection(1).GeometricBounds(2) < 0 Or _
                                        tempSelection(1).GeometricBounds(1) < 0 And tempSelection(1).GeometricBounds(3) < 0 Or _
                                        tempSelection(1).GeometricBounds(0) > tempPheight And tempSelection(1).GeometricBounds(2) > tempPheight Or _
                                        tempSelection(1).GeometricBounds(1) > tempPwidth And tempSelection(1).GeometricBounds(3) > tempPwidth Then
                                        myDocument.LayoutWindows.Item(1).Zoom(InDesign.idZoomOptions.idShowPasteboard)
                                    Else
                                        myDocument.LayoutWindows.Item(1).Zoom(InDesign.idZoomOptions.idFitSpread)
                                    End If
                                End If
                            Else
                                ' A grouped frame whose start and end frames are the same only
                                ' gets the fixed 125 % zoom.
                                myDocument.LayoutWindows.Item(1).ZoomPercentage = 125
                            End If
                        Case Else
                            ' Any other parent type only gets a warning; the object stays selected
                            ' so the user can scroll to it.
                            result = CStr(MsgBox("現在表示しようとしているオブジェクトは、イレギュラー的なオブジェクトであると思われます。" & vbCrLf & vbCrLf & _
                                                       "そのオブジェクトの場合にはは、画面表示が成功しない可能性があります。" & vbCrLf & vbCrLf & _
                                                       "ただし、その場合でもオブジェクトは選択されていますので、画面をスクロールして確認してください。", MsgBoxStyle.Exclamation))
                    End Select
                Else
                    ' Frames inside text are shown by selecting them in the layout window and
                    ' zooming to 125 %.
                    myDocument.LayoutWindows.Item(1).selection = tempSelection
                    myDocument.LayoutWindows.Item(1).zoompercentage = 125
                End If
            Else

                ' Example: key "17,302" gives table ID 17 and cell ID 302. selectErrFlag is set
                ' before the search, so a lookup that raises, or a search that ends without
                ' finding the cell, leads to the error message from the Catch or Finally.
                tempStrParentId = Mid(tempStr, 1, InStr(1, tempStr, ",") - 1)    '親オブジェクトのIDを取得
                tempStrId = Mid(tempStr, InStr(tempStr, ",") + 1)                'オブジェクトのIDを取得
                selectErrFlag = 1                                                            '選択エラーフラグを１に（エラーのキャッチのため）

                ' Each text frame of the document that holds tables is tried in turn. The table is
                ' looked up by ID among that frame's tables, then the cell by ID inside it. On the
                ' first match the frame and then the cell are selected, exitFlag becomes 1 and the
                ' handler returns.
                For i = 1 To myDocument.Spreads.Count
                    itemC = myDocument.AllPageItems.Count
                    For x = 1 To itemC
                        If TypeName(myDocument.AllPageItems.Item(x)) = "TextFrame" Then
                            myTextFrame = myDocument.AllPageItems.Item(x)
                            myTable = myTextFrame.Tables                               'テキストフレーム中のオブジェクトを取得
                            If myTable.Count <> 0 Then
                                For f = 1 To myTable.Count
                                    myCell = myTable.Item(f).Cells                       'テキストフレーム中のcellsオブジェクトを取得
                                    selTable = CType(myTable.ItemByID(CInt(tempStrParentId)), InDesign.Table)
                                    selCell = CType(selTable.Cells.ItemByID(CInt(tempStrId)), InDesign.Cell)
                                    If Not (selCell Is Nothing) Then                           'セル（オブジェク）が存在した場合
                                        ' The frame is selected first, and the cell selection then
                                        ' replaces it.
                                        myTextFrame.Select(InDesign.idSelectionOptions.idReplaceWith)     'テキストフレームを選択状態にする
                                        selCell.Select(InDesign.idSelectionOptions.idReplaceWith)
                                        selectErrFlag = 0                                        '選択エラーフラグを０に（気にする必要がない）
                                        exitFlag = 1                                                'exitFlagを１に（終了フラグ）
                                        Label2.Text = "あふれ箇所表示完了..."
                                        Label2.ForeColor = Color.Blue
                                        Refresh()
                                        Exit For                                       '最後のオブジェクトが終了したら抜ける
                                    End If
                                Next f
                            End If
                            ' Exit Sub inside the Try still runs the Finally, which stays silent
                            ' because selectErrFlag was cleared on the match.
                            If exitFlag = 1 Then
                                mySelection = myDocument.Selection
                                マスター表示の判定()

                                myLayoutWindowSelect = myApp.LayoutWindows.Item(1).selection
                                '
                                '倍率を設定
                                myDocument.LayoutWindows.Item(1).ZoomPercentage = 125
                                MenuStrip1.Enabled = True                           '各種ボタン使用可能
                                Button1.Enabled = True
                                Button2.Enabled = False
                                Exit Sub
                            End If
                        End If
                    Next x
                Next i
            End If

        Catch ex As System.Runtime.InteropServices.COMException
            ' ErrorCode 30475 only produces a message while selectErrFlag is 1. The branch clears
            ' the flag so the Finally does not repeat the message. With the flag at 0 nothing is
            ' shown here and the completion label below is still set.
            If ex.ErrorCode = 30475 Then           'セルオブジェクトを選択時にエラーが起きたとき
                If selectErrFlag = 1 Then
                    result = CStr(MsgBox("エラーが起きました。" & vbCrLf & vbCrLf & _
                                         "リストにある項目をクリックして、このエラーが出たときには、以下のような要因が考えられます。" & vbCrLf & vbCrLf & _
                                         "①リストを得た後にInDesignドキュメントに変更が加えられて、あふれていたオブジェクトが発見できない場合" & vbCrLf & vbCrLf & _
                                         "②上記以外のケースで、あふれ箇所のあるページを表示する処理の途中で原因不明のエラーが起きているケース" & vbCrLf & vbCrLf & _
                                         "などが考えられます。" & vbCrLf & vbCrLf & _
                                         "あふれ箇所の画面表示処理は正しく行われません。", MsgBoxStyle.Critical))
                    errFlag = 1
                    selectErrFlag = 0
                    MenuStrip1.Enabled = True
                    Exit Sub
                End If
            Else
                ' Any other COM error gets the message that the scanned document may no longer be
                ' in front.
                result = CStr(MsgBox("エラーが起きました。" & vbCrLf & vbCrLf & _
                                     "リストにある項目をクリックして、このエラーが出たときには、以下のような要因が考えられます。" & vbCrLf & vbCrLf & _
                                     "①リストを得たときに開いていたInDesignドキュメントが最前面に開かれていない場合" & vbCrLf & vbCrLf & _
                                     "②上記以外のケースで、あふれ箇所のあるページを表示する処理の途中で原因不明のエラーが起きているケース" & vbCrLf & vbCrLf & _
                                     "などが考えられます。" & vbCrLf & vbCrLf & _
                                     "あふれ箇所の画面表示処理は正しく行われません。", MsgBoxStyle.Critical))
                errFlag = 1
                MenuStrip1.Enabled = True
                Exit Sub
            End If
        Finally
            ' Runs on every exit from the Try. A flag still at 1 here means a non-COM exception
            ' during a lookup, or a cell search that ended without a match; both show the "object
            ' not found" message.
            If selectErrFlag = 1 Then
                result = CStr(MsgBox("エラーが起きました。" & vbCrLf & vbCrLf & _
                                     "リストにある項目をクリックして、このエラーが出たときには、以下のような要因が考えられます。" & vbCrLf & vbCrLf & _
                                     "①リストを得た後にInDesignドキュメントに変更が加えられて、あふれていたオブジェクトが発見できない場合" & vbCrLf & vbCrLf & _
                                     "②上記以外のケースで、あふれ箇所のあるページを表示する処理の途中で原因不明のエラーが起きているケース" & vbCrLf & vbCrLf & _
                                     "などが考えられます。" & vbCrLf & vbCrLf & _
                                     "あふれ箇所の画面表示処理は正しく行われません。", MsgBoxStyle.Critical))
                errFlag = 1
                selectErrFlag = 0
                MenuStrip1.Enabled = True
            End If
        End Try
        ' errFlag, set in each error branch, keeps the completion label and the button reset below
        ' from running.
        If errFlag = 1 Then Exit Sub                     'エラーを表示した時は完了表示をしない
        Label2.Text = "あふれ箇所表示完了..."
        Label2.ForeColor = Color.Blue
        Me.Refresh()
        MenuStrip1.Enabled = True
        Button1.Enabled = True
        Button2.Enabled = False
    End Sub

#End Region

    ''' <summary>
    ''' Checks every cell of every table in a Tables collection for overflow, then recurses into
    ''' tables held inside those cells. The first pass records hits through 配列収め, advances
    ''' checkCount and the progress bar for each cell, and calls 処理の中断 after each row. The second
    ''' pass calls allTableCheck on each cell's Tables. A stop returns with stopFlag left at 1 for
    ''' the caller to see.
    ''' </summary>
    Public Function allTableCheck(ByVal chkFunctable As Object) As String

        'テーブル内のセルのあふれチェック

        '引数　チェックされるテーブル全体

        Dim tableNo As Object
        Dim rowNo As Object
        Dim cellNo As Object
        Dim myRows As Object
        Dim myCells As Object
        Dim checkTable As Object

        If chkFunctable.Count <> 0 Then
            For tableNo = 1 To chkFunctable.Count                       'テーブルをすべて処理
                myRows = chkFunctable(tableNo).rows                     'テーブルの行を取得
                For rowNo = 1 To myRows.Count                              '行数分だけ繰り返し （１行目セル１ 、１行目セル２、・・・・・、１列目セルｘ）
                    myCells = myRows(rowNo).cells
                    For cellNo = 1 To myCells.Count
                        ' A cell is recorded only when it overflows, has characters, and its
                        ' character count differs from the length of its Contents.
                        If myCells(cellNo).Overflows = True And myCells(cellNo).Characters.Count <> 0 Then     'あふれが存在するかどうか、且つキャラクタがある場合
                            If myCells(cellNo).Characters.Count <> Len(myCells(cellNo).Contents) Then
                                myItem = myCells(cellNo)
                                ' idNo and parentIdNo are shared fields that 配列収め reads directly
                                ' for "Cell" hits, so they must be set before the call. parentIdNo
                                ' is the ID two Parent steps up, the value the grid click later
                                ' passes to Tables.ItemByID.
                                idNo = CInt(myItem.ID)
                                parentIdNo = myItem.Parent.parent.ID
                                ' The preview is the first 12 characters of the cell's first text,
                                ' stored in the shared tempStr that 配列収め formats.
                                tempStr = Mid(myCells(cellNo).Texts(1).Contents, 1, 12)
                                配列収め("Cell", idNo, parentIdNo, tempStr)
                            End If
                        End If

                        ' Every cell counts, overflowing or not, including cells of nested tables
                        ' reached in the second pass.
                        checkCount = checkCount + 1
                        progressPercent = CInt((checkCount / allCount) * 100)
                        If progressPercent > 100 Then
                            progressPercent = 100
                        End If
                        ProgressBar1.Value = progressPercent
                        ProgressBar1.Update()
                        Label1.Text = progressPercent & "% チェック完了..."
                        Label1.Update()
                    Next cellNo
                    '------------------------------------------------------------------------------------
                    '--------------------中止チェック----------------------------
                    '------------------------------------------------------------------------------------
                    処理の中断()
                    ' The stop is checked once per row, not once per cell, so a long row finishes
                    ' before a pending Button2 click is seen.
                    If stopFlag = 1 Then
                        Label2.Text = "処理を中断しました"
                        Label2.ForeColor = Color.Black
                        ProgressBar1.Value = 100
                        ' stopFlag is left at 1, so each outer level of the recursion and then
                        ' Button1_Click also return.
                        Exit Function
                    End If
                Next rowNo
            Next tableNo                                               '次のテーブルへ

            ' Example: a one-cell table whose cell holds a 2 x 2 table. The first pass checks the
            ' outer cell, and this pass calls allTableCheck on the inner Tables, which checks its
            ' 4 cells and looks inside them in turn.
            For tableNo = 1 To chkFunctable.Count                   'テーブルをすべて処理
                myRows = chkFunctable(tableNo).rows
                For rowNo = 1 To myRows.Count                          '行数分だけ繰り返し （１行目セル１ 、１行目セル２、・・・・・、１列目セルｘ）
                    myCells = myRows(rowNo).cells
                    For cellNo = 1 To myCells.Count
                        If myCells(cellNo).Tables.Count <> 0 Then     'セル内にテーブルが存在するかどうか
                            checkTable = myCells(cellNo).Tables
                            If checkTable.Count <> 0 Then
                                allTableCheck(checkTable)     'また新しい「すべてのテーブルのあふれチェック」関数をコール
                                ' A stop inside the nested call ends this level too.
                                If stopFlag = 1 Then Exit Function
                            End If
                        End If
                    Next cellNo
                Next rowNo
            Next tableNo
        End If

    End Function



    ''' <summary>
    ''' Records one overflow as the key "parentId,id" in myArray and as "Type-preview" in
    ''' myArrayDisp. An objectType of "" means a text frame, whose item is found from the caller's
    ''' i, x and pageFlag, with parent ID 0. For "Cell", idNo and parentIdNo must already be set by
    ''' the caller.
    ''' </summary>
    Public Sub 配列収め(ByVal objectType As Object, ByVal objectId As Object, ByVal parentId As Object, ByVal preview As Object)

        '                            -----------------------------------------------------------------------------------------
        '                            -----------------------------------------重複のチェック-------------------------------------
        '                            -----------------------------------------------------------------------------------------
        If overflowC > 0 Then
            ' The duplicate check runs only once at least one hit exists. For a frame ("") the key
            ' is rebuilt from the shared i, x and pageFlag; for "Cell" the caller's idNo and
            ' parentIdNo are used as they stand.
            Select Case objectType
                Case ""
                    If pageFlag = 1 Then
                        myItem = myDocument.Spreads.Item(i).AllPageItems(x)
                    Else
                        myItem = myDocument.MasterSpreads.Item(i).AllPageItems(x)
                    End If

                    myParentItem = Nothing                                 'myItemの親オブジェクトを取得
                    idNo = CInt(myItem.ID)                                 'オブジェクトのIDを取得
                    parentIdNo = 0                                         '親オブジェクトのIDが存在しない
                Case Else
            End Select

            ' Linear search over every stored key, including element 0. A key already present
            ' returns without adding anything, so the same object does not appear in two rows.
            For e = 0 To UBound(myArray, 1)             '　現在記録されている行だけ繰り返し
                If myArray(e) = parentIdNo & "," & idNo Then      　　  '既に記録されているオブジェクトＩＤと今回出てきたオブジェクトＩＤが同じならチェック終了
                    Exit Sub
                End If
            Next e

        End If
        '                                --------------------------------------------------------------------------------
        '                                -------------------------------------------収め-------------------------------
        '                                --------------------------------------------------------------------------------
        sv = ""
        ' overflowC and ac move together here and are reset together in Button1_Click, so the grid
        ' gets one row per stored entry.
        overflowC = overflowC + 1
        ac = ac + 1                                   '    配列に追加
        ' Each hit grows all three arrays by one with ReDim Preserve. Element 0 is not written
        ' here, so entries run from 1 to ac.
        ReDim Preserve myArray(ac)                    '   配列の要素数を変更（再設定）
        ReDim Preserve myArrayDisp(ac)                '   配列の要素数を変更（再設定）
        ReDim Preserve myArrayTable(ac)

        ' The frame lookup is repeated because the duplicate check above is skipped for the first
        ' hit, while overflowC is still 0.
        Select Case objectType
            Case ""                   'テキストフレーム又はテーブルの場合
                If pageFlag = 1 Then
                    myItem = myDocument.Spreads.Item(i).AllPageItems(x)
                Else
                    myItem = myDocument.MasterSpreads.Item(i).AllPageItems(x)
                End If
                myParentItem = Nothing                                 'myItemの親オブジェクトを取得
                idNo = CInt(myItem.ID)                                 'オブジェクトのIDを取得
                parentIdNo = 0                                         '親オブジェクトのIDが存在しない
            Case Else
        End Select
        '                               --------------------------------------------------------------------------------
        '                               -----------------------親オブジェクトの種類のチェック即ち表/テキストフレーム-----------
        '                               --------------------------------------------------------------------------------
        tempType = TypeName(myItem)                    '親オブジェクトのタイプを記録

        '                               --------------------------------------------------------------------------------
        '                               --------------------IDと座標の記述---------------------------------------------
        '                               --------------------------------------------------------------------------------
        myArray(ac) = parentIdNo & "," & idNo               　　                     'xの値が１行目として記録されて行くIDを記録

        ' Line breaks in the preview are shown as ¶ so each hit fits on one grid line. The shared
        ' tempStr is what gets formatted, not the preview argument.
        tempStr = Replace(tempStr, vbCr, "¶")
        tempStr = Replace(tempStr, vbLf, "¶")
        ' The key stored above is "parentId,id", for example "0,245" for a frame or "17,302" for a
        ' cell, and the grid click splits it at the comma. The dash runs here differ by type, but
        ' Button1_Click collapses both to one dash before splitting type from preview.
        If parentIdNo = 0 Then
            myArrayDisp(ac) = "TextFrame " & "----" & tempStr    '　親オブジェクトがない場合はテキストフレームモード　
        Else
            myArrayDisp(ac) = "Cell " & "---------" & tempStr   '　親オブジェクトがある場合はセルモード　
        End If

        tempFlag = 0


    End Sub

    ''' <summary>
    ''' Within a Tables collection, finds the table with ID tempStrParentId and, inside it, the cell
    ''' with ID tempStrId. It selects the first match and sets exitFlag and the completion label.
    ''' </summary>
    Public Function allTableCheck表示用(ByVal chkFunctable As Object) As String

        Dim tableNo As Object
        Dim tableCells As Object
        Dim selCell As InDesign.Cell
        Dim selTable As InDesign.Table

        If chkFunctable.Count <> 0 Then
            'テストフレーム上のテーブル
            For tableNo = 1 To chkFunctable.Count
                tableCells = chkFunctable(tableNo).Cells
                selTable = chkFunctable.itembyid(CInt(tempStrParentId))
                selCell = CType(selTable.Cells.ItemByID(CInt(tempStrId)), InDesign.Cell)
                If Not (selCell Is Nothing) Then
                    selCell.Select(InDesign.idSelectionOptions.idReplaceWith)
                    exitFlag = 1
                    Label2.Text = "あふれ箇所表示完了..."
                    Label2.ForeColor = Color.Blue
                    Refresh()
                    Exit For                                       '最後のオブジェクトが終了したら抜ける
                End If
            Next tableNo
        End If


    End Function

    ''' <summary>
    ''' Makes the spread or page holding the current selection the active one in the first layout
    ''' window, and sets masterFlag and pageOffset. It climbs Parent from the first selected item
    ''' until it reaches a Spread, Page, MasterSpread or Document. The tests that follow run in
    ''' order, so a later one can overwrite the masterFlag set by an earlier one.
    ''' </summary>
    Public Sub マスター表示の判定()

        parentItem = mySelection(1).Parent
        Do While ((TypeName(parentItem)) <> "Spread" And TypeName(parentItem) <> "Page" And _
                  TypeName(parentItem) <> "MasterSpread" And TypeName(parentItem) <> "Document")
            parentItem = parentItem.Parent
        Loop

        If TypeName(parentItem) = "MasterSpread" Then          'マスタースプレッドであれば
            ' A master spread is activated through MasterSpreads.Item with its Index plus 1.
            myDocument.LayoutWindows.Item(1).activespread = (myDocument.MasterSpreads.Item(parentItem.index + 1))
        End If

        If TypeName(parentItem) = "MasterSpread" Or pageOffset = 0 Then                'マスタースプレッドであれば
            masterFlag = 1
        Else
            masterFlag = 0
        End If

        If TypeName(parentItem) = "Document" Then
            masterFlag = 0
        End If
        ' An active page with DocumentOffset 0 sets masterFlag to 1 and overrides the tests above;
        ' the Spread and Page branches below may change it again.
        CheckPage = myDocument.LayoutWindows.Item(1).activepage
        If CheckPage.DocumentOffset = 0 Then
            masterFlag = 1  'ページオフセットが０のノドPageは存在しない？
        End If

        If TypeName(parentItem) = "Spread" Then                'スプレッドであれば

            ' For a spread, pageOffset takes its Index. An Index of 0 switches to the master
            ' spread at the parent's Index; any other value shows Spreads.Item(Index + 1).
            pageOffset = parentItem.Index
            If pageOffset = 0 Then
                parentItem = parentItem.Parent

                myDocument.LayoutWindows.Item(1).ActiveSpread = myDocument.MasterSpreads.Item(parentItem.Index)
                masterFlag = 1
            Else
                myDocument.LayoutWindows.Item(1).ActiveSpread = myDocument.Spreads.Item(parentItem.Index + 1)
                masterFlag = 0
            End If

        End If

        If TypeName(parentItem) = "Page" Then                   'ページであれば
            ' For a page, pageOffset takes its DocumentOffset, and 0 switches to a master spread
            ' through the page's parent. Otherwise the page at pageOffset + 1 is activated only
            ' while masterFlag is 1, and the flag is then cleared.
            pageOffset = parentItem.DocumentOffset
            If pageOffset = 0 Then       'ドキュメントが片ページ始まりであれば
                parentItem = parentItem.Parent
                myDocument.LayoutWindows.Item(1).activespread = myDocument.MasterSpreads.Item(parentItem.index + 1)
                masterFlag = 1
            Else
                If masterFlag = 1 Then
                    myDocument.LayoutWindows.Item(1).activepage = myDocument.Pages.Item(pageOffset + 1)
                    masterFlag = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called from inside the scan loops. DoEvents lets a pending Button2 click set stopFlag first.
    ''' On Yes stopFlag stays 1 and the controls are restored, so the caller ends the
    ''' run. On No the flag is cleared and the scan goes on.
    ''' </summary>
    Public Sub 処理の中断()
        Windows.Forms.Application.DoEvents()
        If stopFlag = 1 Then
            ' The question is asked only when Button2_Click has set stopFlag during the DoEvents
            ' call above.
            result = CStr(MsgBox("チェックを中断しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question))
            If result = vbYes Then                  'はいを選んだ場合
                result = CStr(MsgBox("中断しました。", MsgBoxStyle.Information))

                Button1.Enabled = True                   'ボタン使用可能
                Button2.Enabled = False
                ProgressBar1.Value = 0
                Me.Update()
                MenuStrip1.Enabled = True               'メニュー項目有効化
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                If RadioButton2.Checked = True Then
                    CheckBox1.Enabled = True
                    CheckBox2.Enabled = True
                End If
                Button1.Enabled = True
                Button2.Enabled = False
                ' exitFlag is set to 1 as well, alongside the stopFlag the callers test.
                exitFlag = 1
                Exit Sub
            Else
                ' On No, Button2 is enabled again because Button2_Click had disabled it, and
                ' Button1 goes back to locked while the scan continues.
                Button1.Enabled = False
                Button2.Enabled = True
                stopFlag = 0
                exitFlag = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverses the locking done at the start of Button1_Click. The checkboxes are unlocked only in
    ''' selective mode, so full mode keeps both boxes checked and locked.
    ''' </summary>
    Public Sub フォームの表示を戻す()
        MenuStrip1.Enabled = True                'メニュー項目有効化
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        If RadioButton2.Checked = True Then
            CheckBox1.Enabled = True
            CheckBox2.Enabled = True
        End If

        Button1.Enabled = True                   'ボタン使用可能
        Button2.Enabled = False

    End Sub


#Region "メニュー部分"

    '				-----------------------------				-------------------------		--------------------------
    '				-----------------------------				-------------------------		---------------------------------

    Private Sub 総合ヘルプToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 総合ヘルプToolStripMenuItem.Click
        'ヘルプ表示ボタン

        menuSelect = 1
        ' menuSelect is set to 1 before the help form opens; the form is shown modally and
        ' disposed once it closes.
        Dim Form6Obj As New Form6
        Form6Obj.ShowDialog()
        Form6Obj.Dispose()

    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        'バージョン情報

        Dim AboutBox1Obj As New AboutBox1
        AboutBox1Obj.ShowDialog()
        AboutBox1Obj.Dispose()

    End Sub

    Private Sub ユーザー情報ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim LoginForm1Obj As New LoginForm1
        LoginForm1Obj.ShowDialog()

    End Sub


    ''' <summary>
    ''' A kidou of 14 only gets a notice; any other value opens the registration form modally.
    ''' </summary>
    Private Sub 正規登録ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 正規登録ToolStripMenuItem.Click
        '正規ユーザーの処理
        If kidou = 14 Then    '
            result = CStr(MsgBox("既に正規登録は完了しています。", MsgBoxStyle.Information))
            Exit Sub
        Else
            Dim LoginForm1Obj As New LoginForm1
            LoginForm1Obj.ShowDialog()
            LoginForm1Obj.Dispose()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Writes a registration ID file. mFlag is 1 for a first issue after the instructions are
    ''' accepted, and 2 for a reissue when kidou is 14. The ID comes from usermakeString, given the
    ''' MAC address of the network adapter whose DNSHostName matches this computer's host name, with
    ''' kL, aV and tp as the other arguments. The file goes into the current directory, which is
    ''' opened in the shell after a first issue.
    ''' </summary>
    Private Sub 登録用ID発行ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登録用ID発行ToolStripMenuItem.Click
        Dim strComputerName As String   'ホスト名格納用
        Dim 発行作業説明 As String

        mFlag = 0

        発行作業説明 = "■■正規登録用ユーザーIDの発行とシリアルナンバー発行の手順に関して■■" & vbCrLf & vbCrLf & vbCrLf & _
                           "OverflowChecker.exeのあるフォルダに 【正規登録用ユーザーID.txt】 が作成されます。" & vbCrLf & vbCrLf & _
                           "【正規登録用ユーザーID.txt】が作成されたフォルダが開かれます。" & vbCrLf & vbCrLf & _
                           "【正規登録用ユーザーID.txt】をメールに添付して、弊社まで送信してください。" & vbCrLf & vbCrLf & _
                           "※ 送信方法は【OverflowChecker免責.txt】に記載しております。" & vbCrLf & vbCrLf & vbCrLf & _
                           "折り返し弊社よりシリアルナンバーをお送りいたします。" & vbCrLf & vbCrLf & _
                           "-------------------------------------------------------------------------------" & vbCrLf & vbCrLf & _
                           "正規登録用ユーザーIDの発行を行いますか？"

        If kidou = 14 Then    '
            result = CStr(MsgBox("既に正規登録は済んでいます。" & vbCrLf & vbCrLf & "再度IDを発行いたしますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo))
            If result = vbYes Then                  'はいを選んだ場合
                result = CStr(MsgBox("正規登録用のIDを再度発行いたします。" & vbCrLf & vbCrLf & _
                                     "IDのファイルは、OverflowChecker.exe のあるフォルダに " & vbCrLf & vbCrLf & _
                                     "正規登録用ユーザーID.txt" & "　" & "というファイル名で、自動的に保存されます。", MsgBoxStyle.Information))
                mFlag = 2
            Else
                result = CStr(MsgBox("IDの再発行はキャンセルされました。", MsgBoxStyle.Exclamation))
                Exit Sub
            End If

        Else
            result = CStr(MsgBox(発行作業説明, MsgBoxStyle.OkCancel + MsgBoxStyle.Question))
            If result = vbCancel Then             'Cancel
                result = CStr(MsgBox("IDの発行はキャンセルされました。", MsgBoxStyle.Exclamation))
                Exit Sub
            End If
            mFlag = 1
        End If

        If mFlag = 1 Or mFlag = 2 Then

            ' No Try covers the DNS and WMI calls, so a failure there leaves the handler with an
            ' exception before any file is written.
            strComputerName = System.Net.Dns.GetHostName()                             'ホスト名（コンピューター名）を取得
            ipentry = System.Net.Dns.GetHostEntry(strComputerName)                     'IP取得
            ipAddress = ipentry.AddressList(0)

            'MacAddress取得
            Dim WmiNac As System.Management.ManagementObject
            Dim WmiNacs As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
            Dim WmiNacCol As System.Management.ManagementObjectCollection = WmiNacs.Get()

            For Each WmiNac In WmiNacCol
                ' If several adapters match, the last one wins; if none matches, macAdd keeps
                ' whatever value it held before.
                If WmiNac("DNSHostName") = strComputerName Then
                    macAdd = WmiNac("MacAddress")
                End If
            Next WmiNac

            kL = 4
            aV = 10
            tp = "ID"
            funcResult = usermakeString(macAdd, kL, aV, tp)
            '
            Dim PathString As String
            PathString = System.IO.Directory.GetCurrentDirectory()
            ' An existing file is overwritten only after OK. Cancel is the default button and ends
            ' the handler without writing.
            If System.IO.File.Exists(PathString & "\正規登録用ユーザーID.txt") Then
                result = CStr(MsgBox("既に　【正規登録用ユーザーID.txt】　がOverflowChecker.exeのあるフォルダに存在します。" & vbCrLf & vbCrLf & _
                                     "上書きをして、再度　【正規登録用ユーザーID.txt】　を発行しますか？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2))
                If result = vbCancel Then             'Cancel
                    result = CStr(MsgBox("IDの発行はキャンセルされました。", MsgBoxStyle.Exclamation))
                    Exit Sub
                End If
            End If
            ' False means overwrite, and UnicodeEncoding writes UTF-16 little-endian with a byte
            ' order mark.
            Dim Writer As New System.IO.StreamWriter(PathString & "\正規登録用ユーザーID.txt", False, New System.Text.UnicodeEncoding)
            Writer.Write(funcResult)
            Writer.Close()

            Select Case mFlag
                Case 1
                    ' Passing a folder path to Process.Start opens that folder in the shell's file
                    ' browser.
                    System.Diagnostics.Process.Start(PathString)
                Case 2
                    result = CStr(MsgBox("IDの再発行処理は終わりました", MsgBoxStyle.Information))
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The user-information form opens only when kidou is 14; any other value gets the "not
    ''' registered" notice.
    ''' </summary>
    Private Sub ユーザー情報ToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ユーザー情報ToolStripMenuItem1.Click
        If kidou = 14 Then
            Dim Form4Obj As New Form4
            Form4Obj.ShowDialog()
            Form4Obj.Dispose()
        Else
            result = CStr(MsgBox("正規ユーザー登録は完了していません。", MsgBoxStyle.Exclamation))
            Exit Sub
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Only raises the flag. The scan sees it the next time 処理の中断 runs DoEvents and asks for
    ''' confirmation, so the current item or table row finishes first.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button1.Enabled = True                   'ボタン使用可能
        Button2.Enabled = False
        stopFlag = 1
    End Sub
End Class
