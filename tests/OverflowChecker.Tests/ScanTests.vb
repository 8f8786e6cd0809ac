''' <summary>The main window: load, scan (実行), stop (中断) and show (a row's click), through Form1.</summary>
Public Class ScanTests

    <Fact>
    Public Sub MainWindowLoadsInFullCheckModeAndStartsInDesign()
        ' Dialogs is opened before the window starts, so any message shown while Form1 loads would
        ' land in its Texts, and none is expected.
        Using dialogs As New Dialogs()
            Using main As Form1 = StartMainWindow()
                Assert.Empty(dialogs.Texts)
                ' And here is not short-circuit, so all three flags are evaluated: full-check mode
                ' must be selected with both kind boxes ticked.
                Assert.True(main.RadioButton1.Checked And main.CheckBox1.Checked And main.CheckBox2.Checked)
                ' Or fails the test if any one of the three is enabled: the kind boxes and 中断
                ' start out disabled, while the select-mode test below expects CheckBox1 enabled
                ' after its scans.
                Assert.False(main.CheckBox1.Enabled Or main.CheckBox2.Enabled Or main.Button2.Enabled)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FullScanListsEachOverflowOnce()
        ' StartMainWindow uses a fresh profile, so the start counter is at its first start and a
        ' scan is allowed.
        Using main As Form1 = StartMainWindow()
            ' OpenDocument points INDESIGN_DOCUMENT at the written file, which makes it the
            ' document the scan reads.
            OpenDocument(SampleDocument())
            Using dialogs As New Dialogs()
                ' In full-check mode the scan starts without a question, and PerformClick returns
                ' only after the whole scan has ended.
                main.Button1.PerformClick()
                Assert.Empty(dialogs.Texts)
            End Using
            ' SampleRows lists cells before text frames, so this checks the order as well as the
            ' absence of duplicates.
            Assert.Equal(SampleRows, GridRows(main))
            Assert.Equal(100, main.ProgressBar1.Value)
            ' The 7 in the summary is the length of SampleRows.
            Assert.Equal("あふれ検出された数は　7　箇所でした。", main.Label6.Text)
            Assert.Equal("チェック終了", main.Label2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SelectModeChecksOnlyTheTickedKindsAfterItsQuestion()
        Using main As Form1 = StartMainWindow()
            OpenDocument(SampleDocument())
            main.RadioButton2.PerformClick()
            ' This sets the two kind boxes, answers the dialogs with the given result, clicks 実行
            ' and returns the texts shown during that one click.
            Dim scan = Function(frames As Boolean, tables As Boolean, answer As DialogResult) As List(Of String)
                           main.CheckBox1.Checked = frames
                           main.CheckBox2.Checked = tables
                           Using dialogs As New Dialogs(answer)
                               main.Button1.PerformClick()
                               Return dialogs.Texts
                           End Using
                       End Function

            ' With frames only, exactly one confirmation is asked and the five TextFrame rows
            ' remain, from index 2 on.
            Assert.Contains("このまま 【選択チェックモード】 でチェックを開始してもよろしいですか？", Assert.Single(scan(True, False, DialogResult.Yes)))
            Assert.Equal(SampleRows.Skip(2), GridRows(main))
            ' With tables only, just the first two, Cell rows remain.
            scan(False, True, DialogResult.Yes)
            Assert.Equal(SampleRows.Take(2), GridRows(main))
            scan(True, True, DialogResult.Yes)
            Assert.Equal(SampleRows, GridRows(main))

            ' With both boxes unticked, one warning answered OK is shown instead of the question.
            Assert.Contains("チェックボックスのチェックが全て外れています。", Assert.Single(scan(False, False, DialogResult.OK)))
            ' Answering No still shows just the one question, and the grid is left empty.
            Assert.Single(scan(True, True, DialogResult.No))
            Assert.Empty(GridRows(main))
            ' After a declined start, 実行, the kind boxes and the menu are enabled again.
            Assert.True(main.Button1.Enabled And main.CheckBox1.Enabled And main.MenuStrip1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ScanReportsNoOpenDocumentAndNoOverflow()
        Using main As Form1 = StartMainWindow()
            ' Clearing the variable leaves no document open for the first click.
            Environment.SetEnvironmentVariable("INDESIGN_DOCUMENT", Nothing)
            Using dialogs As New Dialogs()
                main.Button1.PerformClick()
                ' The later assertions require that this document's single frame is not reported
                ' as an overflow.
                OpenDocument("<Document name=""fits.indd""><Spread id=""1""><Page id=""2"" name=""1""><TextFrame id=""3"" fits=""4"">fits</TextFrame></Page></Spread></Document>")
                main.Button1.PerformClick()
                ' The texts keep the order of the two clicks.
                Assert.StartsWith("あふれチェックをしたいファイルを何か開いてから", dialogs.Texts(0))
                Assert.StartsWith("あふれはありませんでした。", dialogs.Texts(1))
            End Using
            Assert.Empty(GridRows(main))
            Assert.True(main.Button1.Enabled And main.MenuStrip1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsTheScanOnlyWhenAnsweredYes()
        Using main As Form1 = StartMainWindow()
            Dim frames As New Text.StringBuilder()
            ' Ids 1000 to 1299 give 300 overflowing frames, a scan long enough for the timer to
            ' click 中断 while it runs.
            For id As Integer = 1000 To 1299
                frames.Append("<TextFrame id=""" & id & """ fits=""1"">overflow " & id & "</TextFrame>")
            Next
            OpenDocument("<Document name=""long.indd""><Spread id=""1""><Page id=""2"" name=""1"">" & frames.ToString() & "</Page></Spread></Document>")

            ' Yes answers the stop question and OK closes the notice that follows.
            Using dialogs As New Dialogs(DialogResult.Yes, DialogResult.OK)
                ScanClickingStop(main)
                Assert.Equal(New String() {"チェックを中断しますか？", "中断しました。"}, dialogs.Texts)
            End Using
            Assert.Equal("処理を中断しました", main.Label2.Text)
            ' A stopped scan leaves no rows behind.
            Assert.Empty(GridRows(main))
            Assert.True(main.Button1.Enabled And Not main.Button2.Enabled)

            ' Answering No lets the scan run to its end, so 1299 − 1000 + 1 = 300 rows are listed.
            Using dialogs As New Dialogs(DialogResult.No)
                ScanClickingStop(main)
                Assert.Equal(New String() {"チェックを中断しますか？"}, dialogs.Texts)
            End Using
            Assert.Equal("チェック終了", main.Label2.Text)
            Assert.Equal(300, GridRows(main).Length)
        End Using
    End Sub

    ''' <summary>Runs a scan and clicks 中断 once while it runs.</summary>
    Private Shared Sub ScanClickingStop(ByVal main As Form1)
        ' A 1 ms timer can only tick while the scan handles window messages, because PerformClick
        ' blocks until the scan ends.
        Using clicker As New Timer() With {.Interval = 1}
            AddHandler clicker.Tick, Sub()
                                         ' An enabled Button2 marks a running scan; the timer is
                                         ' stopped before the click so that only one stop is
                                         ' requested, even if more ticks arrive while the question
                                         ' is open.
                                         If main.Button2.Enabled Then
                                             clicker.Stop()
                                             main.Button2.PerformClick()
                                         End If
                                     End Sub
            ' The timer has to be started before the click, since the click returns only when the
            ' scan is over.
            clicker.Start()
            main.Button1.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ClickingARowSelectsItsCellOrFrameAndShowsItsPage()
        Using main As Form1 = StartMainWindow()
            OpenDocument(SampleDocument())
            ' After a full scan, row 0 is the first cell and row 4 is the third text frame.
            main.Button1.PerformClick()
            Assert.Contains("InDesign: select Cell 201", InDesignOutput(Sub() ClickRow(main, 0)))
            Dim frame As String = InDesignOutput(Sub() ClickRow(main, 4))
            Assert.StartsWith("InDesign: select TextFrame 103", frame)
            ' The selection is printed first and the page activation last.
            Assert.EndsWith("InDesign: active page 2" & Environment.NewLine, frame)
            Assert.Equal("あふれ箇所表示完了...", main.Label2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ShowActivatesTheSpreadOrPageThatHoldsTheObject()
        Using main As Form1 = StartMainWindow()
            ' Frame 32 sits on master B's page, cell 46 in a table on page 4, and frame 47
            ' directly in spread 40 rather than on a page.
            OpenDocument("<Document name=""two.indd"" pageWidth=""100"" pageHeight=""200"">" & _
                "<MasterSpread id=""10"" name=""A-Master""><Page id=""11"" name=""A""/></MasterSpread>" & _
                "<MasterSpread id=""30"" name=""B-Master""><Page id=""31"" name=""B""><TextFrame id=""32"" fits=""1"">on master B</TextFrame></Page></MasterSpread>" & _
                "<Spread id=""20""><Page id=""21"" name=""1""/><Page id=""22"" name=""2""/></Spread>" & _
                "<Spread id=""40""><Page id=""41"" name=""3""/><Page id=""43"" name=""4""><TextFrame id=""44""><Table id=""45""><Row><Cell id=""46"" fits=""1"">on page four</Cell></Row></Table></TextFrame></Page>" & _
                "<TextFrame id=""47"" fits=""1"">on the second pasteboard</TextFrame></Spread></Document>")
            main.Button1.PerformClick()
            ' Cells come first, so row 0 is cell 46, shown by activating its page; frame 47 has no
            ' page, so its spread is activated; frame 32 activates its master spread.
            Assert.Contains("InDesign: active page 4", InDesignOutput(Sub() ClickRow(main, 0)))
            Assert.Contains("InDesign: active spread Spread 40", InDesignOutput(Sub() ClickRow(main, 1)))
            Assert.Contains("InDesign: active spread MasterSpread 30", InDesignOutput(Sub() ClickRow(main, 2)))
        End Using
    End Sub

    <Fact>
    Public Sub ShowReportsAnotherFrontDocumentOrAnObjectNoLongerThere()
        Using main As Form1 = StartMainWindow()
            ' The path is kept so that the document can be rewritten between clicks.
            Dim file As String = OpenDocument(SampleDocument())
            main.Button1.PerformClick()
            Using dialogs As New Dialogs()
                ' A different document name makes it another front document, and nothing is
                ' selected.
                IO.File.WriteAllText(file, SampleDocument().Replace("sample.indd", "other.indd"))
                Assert.DoesNotContain("select", InDesignOutput(Sub() ClickRow(main, 2)))
                ' Changing id 101 means the object behind row 2 can no longer be found.
                IO.File.WriteAllText(file, SampleDocument().Replace("id=""101""", "id=""199"""))
                ClickRow(main, 2)
                ' Removing table 200 removes the cell behind row 0.
                IO.File.WriteAllText(file, Text.RegularExpressions.Regex.Replace(SampleDocument(), "<Table id=""200"">.*</Table>", "", Text.RegularExpressions.RegexOptions.Singleline))
                ClickRow(main, 0)
                Environment.SetEnvironmentVariable("INDESIGN_DOCUMENT", Nothing)
                ClickRow(main, 2)

                ' Each of the four clicks shows one message, in click order.
                Assert.Equal(4, dialogs.Texts.Count)
                Assert.Contains("【最前面】で処理対象となっていたInDesignドキュメントと", dialogs.Texts(0))
                Assert.Contains("あふれていたオブジェクトが発見できない場合", dialogs.Texts(1))
                Assert.Contains("あふれていたオブジェクトが発見できない場合", dialogs.Texts(2))
                Assert.Contains("開いていたInDesignドキュメントが最前面に開かれていない場合", dialogs.Texts(3))
            End Using
        End Using
    End Sub

End Class
