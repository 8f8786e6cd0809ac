''' <summary>
''' Shows a help window with a tree of topics and a rich-text page that is rebuilt whenever a topic
''' is chosen. Selecting a node, or clicking the node already selected, stores the node's Name in
''' tempNodeName and calls ツリービューセット. That method's Select Case clears the box and writes the
''' topic's heading, body text, pasted pictures and colored key phrases. While a page is being
''' built, rtfFlag is 0 and the box is writable. Afterwards the box is made read-only and rtfFlag
''' becomes 1, which makes the SelectionChanged handler collapse any selection of a picture on its
''' own. Pictures reach the box by putting a resource on the system clipboard and calling Paste at
''' the caret.
''' </summary>
Public Class Form6
    ''' <summary>
    ''' State shared by ツリービューセット and RichTextBox1_SelectionChanged. It is 0 while a page is being
    ''' written, and also before any page has been built. It is 1 once a page is finished. Only at 1
    ''' does the selection handler collapse a selected picture, so the many selections the code
    ''' makes during a rebuild are never undone.
    ''' </summary>
    Dim rtfFlag As Integer

    ''' <summary>
    ''' Fires after the selection moves, whether by mouse or by keyboard. The node's Name, not its
    ''' displayed Text, is what ツリービューセット matches against its Case labels. A node whose Name has no
    ''' matching Case therefore leaves the previous page on screen.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' ツリービューセット takes no argument and reads the topic only from tempNodeName, so this
        ' assignment must come before the call.
        tempNodeName = e.Node.Name
        ツリービューセット()

    End Sub

    ''' <summary>
    ''' Rebuilds the page only for a click on the selected node. A click on a different node's
    ''' expand sign or a right-click leaves the selection, and so the shown page, as they are; a
    ''' click that selects a node gets its page from AfterSelect.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ' This is a reference comparison. When no node is selected, SelectedNode is Nothing, so
        ' the click returns here without rebuilding.
        If e.Node IsNot TreeView1.SelectedNode Then Exit Sub
        ' Each matching Case starts by clearing the box, so clicking the selected node again
        ' redraws its page from scratch rather than adding to it.
        tempNodeName = e.Node.Name
        ツリービューセット()
    End Sub

    ''' <summary>
    ''' Sets up the first page shown: every branch of the tree open and the logo picture at the
    ''' start of the box, the same content the 総合Parent case writes. rtfFlag is left at 0 here, so
    ''' until ツリービューセット has run once the selection handler leaves a selected picture as it is.
    ''' </summary>
    Private Sub Form6_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ExpandAll opens every level, so every child topic node is visible as soon as the window
        ' appears.
        TreeView1.ExpandAll()
        ' Keeps the selection handler inactive while the logo is pasted below.
        Me.rtfFlag = 0

        ' Places the caret at offset 0 with nothing selected, so Paste inserts at the very start
        ' instead of replacing a selection.
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0

        ' The clipboard is the path into the box. SetDataObject replaces whatever the system
        ' clipboard held with the logo image, and Paste inserts the clipboard content at the
        ' caret. The False argument means the image is not kept on the clipboard after the
        ' application exits.
        Clipboard.SetDataObject(My.Resources.ロゴ1_help用20110607, False)
        ' Paste inserts the image as an embedded object. This is the kind of selection that
        ' RichTextBox1_SelectionChanged later collapses.
        RichTextBox1.Paste()

    End Sub

    ''' <summary>
    ''' Runs on every selection change, including the many made by code while a page is built. The
    ''' rtfFlag test limits its effect to finished pages.
    ''' </summary>
    Private Sub RichTextBox1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.SelectionChanged
        ' When rtfFlag is 0, every selection change passes through untouched.
        If Me.rtfFlag = 1 Then
            ' SelectionTypes is a set of flags, so this equality holds only when the selection is
            ' an embedded object with no text, as after clicking a pasted picture. A drag across
            ' both text and a picture sets other flags as well and is left alone.
            If RichTextBox1.SelectionType = RichTextBoxSelectionTypes.Object Then
                ' A zero length keeps the caret at the selection's start and drops the picture's
                ' selection, so the picture does not stay selected.
                RichTextBox1.SelectionLength = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds RichTextBox1 for the topic whose node Name is held in tempNodeName. Child cases use
    ''' one of two layouts. In the first, the heading is assigned through Text and then selected and
    ''' styled. In the second, the caret is styled first and each piece is inserted through
    ''' SelectedText, which lets pictures sit between text pieces. In both, formatStart keeps a
    ''' running character offset for caret moves, and formatRange is the offset from which Find
    ''' looks for phrases to color.
    ''' </summary>
    Public Sub ツリービューセット()
        Dim setString As String
        Dim formatRange As Integer
        Dim formatStart As Integer
        Dim formatLength As Integer

        ' The box is writable only during the rebuild; the last step of this method sets ReadOnly
        ' back to True.
        RichTextBox1.ReadOnly = False

        ' Set to 0 before any selection is made, so RichTextBox1_SelectionChanged does not
        ' collapse the selections this method creates, including those next to pasted pictures.
        Me.rtfFlag = 0

        ' Reset on each call because every Case computes these offsets from the start of an empty
        ' box.
        formatRange = 0
        formatLength = 0
        formatStart = 0


        ' There is no Case Else. A name that matches no label leaves the current page unchanged,
        ' although the box still ends read-only with rtfFlag at 1. Labels are compared as exact
        ' strings, so they must match the node Names on the tree character for character.
        Select Case tempNodeName
            ' The top node's page is the logo picture alone, built the same way as in Form6_Load.
            Case "総合Parent"
                RichTextBox1.Clear()
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0
                ' False here matches Form6_Load: the logo is not kept on the system clipboard
                ' after the application exits.
                Clipboard.SetDataObject(My.Resources.ロゴ1_help用20110607, False)
                RichTextBox1.Paste()

            ' Each group node other than the top one shows an empty page, because its case only
            ' clears the box.
            Case "概要Parent"
                RichTextBox1.Clear()

            Case "ヘルプParent"
                RichTextBox1.Clear()

            Case "操作Parent"
                RichTextBox1.Clear()

            Case "起動Parent"
                RichTextBox1.Clear()

            Case "処理Parent"
                RichTextBox1.Clear()

            Case "登録Parent"
                RichTextBox1.Clear()

            Case "動作Parent"
                RichTextBox1.Clear()

            Case "バージョンParent"
                RichTextBox1.Clear()

            Case "案内Parent"
                RichTextBox1.Clear()

            Case "サポートParent"
                RichTextBox1.Clear()

            ' First layout, which recurs in most Child cases below. The steps are: clear the box,
            ' write the heading by assigning Text, select the heading and style it, append the
            ' body after it, then color chosen phrases with Find.
            Case "概要Child_01"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■OverflowCheckerとは■" & vbCrLf & vbCrLf

                ' Len counts each vbCrLf as two characters. For a heading of 20 visible characters
                ' followed by two vbCrLf, formatStart becomes 24.
                formatStart = Len(setString)
                ' Assigning Text replaces the whole content, so the heading's own color and font
                ' have to be applied afterwards by selecting it.
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                ' Selecting from 0 for formatStart characters covers the heading and its trailing
                ' line breaks, so the blue bold style below falls on the whole heading block.
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                ' A new Font object is created on each rebuild. Every heading in this method uses
                ' the same bold 11-point font.
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある
                ' formatStart is now one more than Len of everything written, which is past the
                ' last character. The control places the caret at the end of the text, so the body
                ' goes after the heading.
                RichTextBox1.SelectionStart = formatStart
                ' With a zero-length selection, the SelectedText assignment below inserts text
                ' rather than replacing any.
                RichTextBox1.SelectionLength = 0

                ' The body is one long literal joined with vbCrLf. Its Len is used below, so
                ' editing the wording changes both the caret offset and the search start
                ' automatically.
                setString = "　OverflowCheckerとはInDesignデータのテキストオーバーフローを発見し、あふれている箇所を即座に表示させるためのアプリケーションです。" & vbCrLf & vbCrLf & vbCrLf & "　■主な機能■" & vbCrLf & vbCrLf & "　１．オーバーフローの検出" & vbCrLf & vbCrLf & "　２．オーバーフロー箇所の個数の表示" & vbCrLf & vbCrLf & "　３．オーバーフローしているアイテムの種類の表示" & vbCrLf & vbCrLf & "　４．オーバーフローアイテムの内容プレビューを表示する" & vbCrLf & vbCrLf & "　５．オーバーフローアイテムをクリック１つで即座に画面表示する" & vbCrLf & vbCrLf & "　という機能を持つアプリケーションです。" & vbCrLf & vbCrLf & vbCrLf & "　DTP業界の仕事は多くが短納期で、作業を１分１秒でも短縮したいと考える人は多いと思います。 " & vbCrLf & vbCrLf & "　OverflowCheckerは単にオーバーフローの検出という目的だけでなく、以下のようなケースで特に威力を発揮します。" & vbCrLf & vbCrLf & vbCrLf & "　■OverflowChecker向きの主な作業■" & vbCrLf & vbCrLf & "　①大量ページの表組み作成時" & vbCrLf & vbCrLf & "　②表のテキスト差し替え等の比較的オーバーフローが発生しやすい作業" & vbCrLf & vbCrLf & "　③InDesignデータで使われているオブジェクトの色や構造の関係で、目視でオーバーフロー位置が発見しにくい場合" & vbCrLf & vbCrLf & "　④短納期で、なおかつ大量データを扱う場合に、目視でオーバーフロー位置を探す時間的な余裕がとれない場合" & vbCrLf & vbCrLf & vbCrLf & "　などの時に、即座にオーバーフロー位置を発見・表示することができるため、オーバーフローの修正にかかる時間を大幅に削減できます。"

                ' Assigning SelectedText with an empty selection inserts the body at the caret.
                RichTextBox1.SelectedText = setString
                ' formatStart becomes heading length + 1 + body length. For example, a
                ' 24-character heading and a 500-character body give 525.
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0

                '必ず必要。ここまでで文字列の長さが全体の長さになっているので、エンドの文字列の長さを引いておく
                formatRange = formatStart - Len(setString)
                ' formatRange, just computed as formatStart minus the body length, equals heading
                ' length + 1. In the example, 525 - 500 = 25, so every Find below starts past the
                ' heading and cannot match text inside it. The caret is then sent to 0 because
                ' each Find moves the selection itself.
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0


                ' Find searches from formatRange to the end of the text and selects the first
                ' match. The SelectionColor that follows therefore colors only that match, and
                ' later occurrences of the same phrase keep their color. Each Find starts again
                ' from formatRange, so their order does not matter.
                RichTextBox1.Find("■主な機能■", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Blue

                ' Key phrases are red or magenta, while headings and section titles are blue. This
                ' scheme is used throughout the method.
                RichTextBox1.Find("作業を１分１秒でも短縮したい", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Red

                RichTextBox1.Find("■OverflowChecker向きの主な作業■", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Blue

                ' Each of these four magenta finds marks the key phrase of one numbered item in
                ' the second list of the body.
                RichTextBox1.Find("表組み作成", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("表のテキスト差し替え", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("目視でオーバーフロー位置が発見しにくい場合", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("目視でオーバーフロー位置を探す時間的な余裕がとれない場合", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                ' This is the last find of this case. Its phrase lies in the closing paragraph,
                ' after every phrase colored above.
                RichTextBox1.Find("即座にオーバーフロー位置を発見・表示", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Red

            ' Same first layout as the case above. The heading is styled by selection, the body is
            ' appended past the heading, and the search starts at heading length + 1.
            Case "概要Child_02"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■OverflowCheckerの動作に関して■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0

                setString = "　１．オーバーフローの有無を確認しようとするInDesignデータに対しては、一切の変更は加えません。" & vbCrLf & vbCrLf & "　２．オーバーフローの位置を表示する際に、そのオブジェクトが判るように選択状態にします。" & vbCrLf & vbCrLf & "　　テキストフレームでは、テキストフレームを選択します。" & vbCrLf & vbCrLf & "　　表では、セルを選択します。"

                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0

                '必ず必要。ここまでで文字列の長さが全体の長さになっているので、エンドの文字列の長さを引いておく
                formatRange = formatStart - Len(setString)
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0


                ' Red marks the first numbered statement and magenta the second. The search again
                ' begins one past the heading.
                RichTextBox1.Find("InDesignデータに対しては、一切の変更は加えません", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Red

                RichTextBox1.Find("選択状態にします", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("●●●●●", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("●●●●●", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("●●●●●", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("●●●●●", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("●●●●●", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("●●●●●", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta


            ' First layout again, with two magenta phrases in the body and the search starting one
            ' past the heading.
            Case "起動Child_01"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■InDesignの起動との関係■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0

                setString = "　InDesignが起動していない状態でOverflowCheckerを起動すると、InDesignが自動起動されます。" & vbCrLf & vbCrLf & "　InDesignが起動してから、あふれをチェックしたいファイルを開いて、OverflowCheckerの実行ボタンを押してください。"

                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0

                '必ず必要。ここまでで文字列の長さが全体の長さになっているので、エンドの文字列の長さを引いておく
                formatRange = formatStart - Len(setString)
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                ' Both phrases occur once in the body, so the first match from formatRange is the
                ' only one.
                RichTextBox1.Find("InDesignが自動起動されます", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("あふれをチェックしたいファイルを開いて", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' A variant of the first layout. formatStart is increased by the body length before
            ' the body is inserted, and the caret is placed at that total.
            Case "起動Child_02"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■OverflowCheckerの複数起動に関して■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                ' After this step formatStart is heading length + 1, one past the end of the text
                ' written so far.
                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　OverflowCheckerは同時に複数起動出来ない仕様となっています。" & vbCrLf & vbCrLf & "　複数起動しようとするとアラートが出ますが、これはOverflowCheckerの仕様です。"
                ' Adding the body length first makes formatStart larger still. For a heading of
                ' Len 22 and a body of Len 60, it is 22 + 1 + 60 = 83.
                formatStart = formatStart + Len(setString)

                ' 83 is beyond the text's end, so the control puts the caret at the end and the
                ' body is appended after the heading, as in the cases above.
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                ' Subtracting the body length brings the search start back to heading length + 1:
                ' in the example, 83 - 60 = 23.
                formatRange = formatStart - Len(setString)
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("複数起動出来ない", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' First layout, with the caret placed before the body length is added. formatStart
            ' then reaches heading + 1 + body, and formatRange returns to heading + 1.
            Case "処理Child_01"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■処理の手順は？■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　処理手順に関しては、簡単な手順でチェックできるように作られています。" & vbCrLf & vbCrLf & "　①InDesignでチェックしたいファイルを開いてください。" & vbCrLf & "                   ↓" & vbCrLf & "　②OverflowCheckerを起動してください。" & vbCrLf & "                   ↓" & vbCrLf & "　③OverflowCheckerの処理モードを確認してください（完全チェックまたは選択チェック）。" & vbCrLf & "                   ↓" & vbCrLf & "　④OverflowCheckerの【実行】ボタンを押してください。" & vbCrLf & "                   " & vbCrLf & "　これだけでチェックが出来るようになっています。" & vbCrLf & vbCrLf & "　また、複数のInDesignファイルを開いているときには、チェックの対象となるのは、最前面にあるファイルとなります。"

                ' As in the other cases, heading length + 1 is past the end, so the caret sits at
                ' the end of the heading.
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                ' The two steps below cancel out to heading length + 1, the offset where the Find
                ' calls start.
                formatStart = formatStart + Len(setString)
                formatRange = formatStart - Len(setString)
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                ' The whole sentence about which file is checked is colored magenta first.
                RichTextBox1.Find("チェックの対象となるのは、最前面にあるファイルとなります", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                ' The shorter phrase lies inside the sentence just colored. Finding it again and
                ' setting only SelectionFont gives it a 9-point underlined font while it keeps the
                ' magenta color, because a font change does not alter color.
                RichTextBox1.Find("最前面にあるファイル", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 9, FontStyle.Underline)

            ' Second layout: Text is never assigned. The caret in the empty box is given blue and
            ' the bold heading font. Each later piece is inserted through SelectedText, taking the
            ' color set at the caret just before it. A picture is pasted between text pieces.
            Case "処理Child_02"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0
                ' These two settings on an empty selection give the heading, inserted next, its
                ' blue bold style.
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                setString = " ■処理モードとは■" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                ' formatStart starts from the heading length alone. In this layout no extra 1 is
                ' added, because each later step adds the exact length of what it inserted.
                formatStart = Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0

                ' Two full-width spaces indent the picture, and formatStart grows by their count,
                ' 2.
                RichTextBox1.SelectedText = "　　"
                formatStart = formatStart + 2

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0

                ' True keeps this picture on the system clipboard after the application exits,
                ' unlike the False used for the logo.
                Clipboard.SetDataObject(My.Resources.処理モード, True)
                RichTextBox1.Paste()
                ' The pasted picture is counted as 2 in the running offset. Every later caret move
                ' builds on this fixed step, so any change to what is pasted here must keep the
                ' following offsets in step.
                formatStart = formatStart + 2

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                ' In this layout the color is set after each caret move and before each insertion,
                ' so the two line breaks below are inserted in black.
                RichTextBox1.SelectionColor = Color.Black

                ' vbCrLf & vbCrLf is four characters to Len, hence the step of 4.
                RichTextBox1.SelectedText = vbCrLf & vbCrLf
                formatStart = formatStart + 4


                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0

                RichTextBox1.SelectionColor = Color.Black
                setString = "　処理モードに関しては以下の２つがあります。" & vbCrLf & vbCrLf

                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0

                ' The two mode names are inserted in red and their descriptions in black. The
                ' color changes alternate with caret moves to the running offset.
                RichTextBox1.SelectionColor = Color.Red
                setString = "　①完全チェック" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                setString = "　　→全てのテキストフレームと表をチェックします。" & vbCrLf & vbCrLf

                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0

                ' The second mode name is red, like the first.
                RichTextBox1.SelectionColor = Color.Red

                setString = "　②選択チェックモード" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                ' This final paragraph is the longest piece, and its Len is used below to find
                ' where it began.
                setString = "　　→テキストフレームのみ、または、表のみを選択してチェックします。" & vbCrLf & vbCrLf & "※このモードは、表の行数・セル数・テキストフレーム数がかなり多いデータの場合や、大量ページのデータをチェックするときに　CPUの処理能力が低いマシンなどで、あふれチェックの時間がかなりかかるときに、「このデータの表は行が固定の高さでは無いので、　あふれが出る可能性はほとんど無いから、見なくてもいい…」などのケースで、チェックするものを絞っていい場合に使うモードです。" & vbCrLf & vbCrLf & "　しかし、チェックモレを防ぐためには、通常は①の完全処理モードでチェックしてください。" & vbCrLf & vbCrLf & "※OverflowCheckerは、初期値で【完全チェック】モードになっています。" & vbCrLf & vbCrLf

                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                ' formatRange is the running offset at which this last paragraph was inserted, so
                ' the Find below searches from that paragraph onward.
                formatRange = formatStart - Len(setString)
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("初期値で【完全チェック】モードになっています", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Second layout with three pictures. Each picture is preceded by an indent of
            ' full-width spaces and followed by two line breaks, with a paragraph of text between
            ' pictures.
            Case "処理Child_03"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                setString = " ■あふれをどのように表示するのか？■" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                setString = "　OverflowCheckerでは、あふれが発見されると、表の領域に、そのオブジェクトの情報を表示します。" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                ' Three full-width spaces here, so formatStart grows by 3. The indent before the
                ' second picture uses two.
                RichTextBox1.SelectedText = "　　　"
                formatStart = formatStart + 3

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                ' Each picture goes through the clipboard, with True so it stays there after the
                ' application exits.
                Clipboard.SetDataObject(My.Resources.オブジェクト表示前, True)
                RichTextBox1.Paste()
                ' As in the case above, each pasted picture adds a fixed 2 to the running offset.
                formatStart = formatStart + 2

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black
                RichTextBox1.SelectedText = vbCrLf & vbCrLf
                formatStart = formatStart + 4

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                setString = "　あふれが発見された場合にはOverflowCheckerの【実行ボタン】の下の【表】にオブジェクトの種類と、プレビューの文字列が表示されます。" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = "　　"
                formatStart = formatStart + 2

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                Clipboard.SetDataObject(My.Resources.オブジェクト表示後, True)
                RichTextBox1.Paste()
                formatStart = formatStart + 2

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black
                RichTextBox1.SelectedText = vbCrLf & vbCrLf
                formatStart = formatStart + 4

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                setString = "　表のどちらかのセルをクリックすることでオブジェクトを画面表示させることができます。" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = "　　　"
                formatStart = formatStart + 3

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                Clipboard.SetDataObject(My.Resources.オブジェクト表示へ, True)
                ' This is the last piece of the page, so the running offset is not advanced after
                ' it.
                RichTextBox1.Paste()

                ' formatRange 0 makes each Find search from the very start of the text.
                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0


                ' Each of the three phrases is colored at its first occurrence only.
                RichTextBox1.Find("あふれが発見", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("【表】にオブジェクトの種類と、プレビューの文字列が表示されます", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("セルをクリックすることでオブジェクトを画面表示させる", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Second layout with one picture after the explanatory text. A full-width space and
            ' two line breaks close the page.
            Case "処理Child_03_補足"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                setString = " ■内容のプレビューに関して■" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                ' The body contains 制御文字 more than once, which matters for the Find on that word
                ' below.
                setString = "　あふれが検出されたオブジェクトの先頭の文字列がプレビューの表示ウィンドウに表示されます。" & vbCrLf & vbCrLf & "　しかし、改ページなどの分割文字などの制御文字等に関しては、通常の改行文字とは違い　【1397778242】　のようなDecimal（10進型）表記になるものがあります。" & vbCrLf & vbCrLf & "　分割文字以外も、制御文字に関してはそのような表示になるものがあることをご了承ください。" & vbCrLf & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0

                RichTextBox1.SelectedText = "　　　"
                formatStart = formatStart + 3

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                ' The picture goes through the clipboard like the others. The fixed step of 2
                ' after it keeps the running offset for the text that follows.
                Clipboard.SetDataObject(My.Resources.デシマル2, True)
                RichTextBox1.Paste()
                formatStart = formatStart + 2
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                RichTextBox1.SelectedText = vbCrLf & vbCrLf
                formatStart = formatStart + 4
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                ' The closing piece is a full-width space and two line breaks, so the page ends
                ' with blank lines.
                setString = "　" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                ' The search starts at 0 and covers the whole text.
                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("先頭の文字列", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                ' Only the first occurrence of 制御文字 at or after formatRange is colored. The later
                ' one in the body keeps its color.
                RichTextBox1.Find("制御文字", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("Decimal（10進型）表記", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' First layout, except that formatStart is reset to the body's own Len just before the
            ' caret move. The body is longer than the heading, so that offset is past the end and
            ' the caret again lands at the end. The same form recurs in every Child case below
            ' except 登録Child_02.
            Case "処理Child_04"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■あふれチェックに時間がかかるときは...■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　表の行数・列数がかなり多いデータや、テキストフレームの数が極端に多いデータなどの場合は、チェックに時間がかかるケースもあります。" & vbCrLf & vbCrLf & "　これは、チェックするマシンのCPUに依存しますので、重いデータをチェックする場合には、極力高速のCPUのマシンをお使いください。"
                ' This overwrites the heading-based total. From here, formatStart holds only the
                ' body length and is used for this caret move alone.
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                ' The body is inserted after the heading. The search below does not use
                ' formatStart.
                RichTextBox1.SelectedText = setString

                ' A search start of 0 lets Find look at the heading too. Each phrase colored here
                ' occurs in the body.
                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("チェックするマシンのCPUに依存します", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("極力高速のCPUのマシンをお使いください", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04: the body is appended at the end, the search starts at 0,
            ' and two magenta phrases are colored.
            Case "処理Child_05"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■フォームの描画が乱れてしまったときには■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　表の行数・列数がかなり多いデータや、テキストフレームの数が極端に多いデータなどのチェックの場合に、チェック動作中にOverflowCheckerのフォームの前面で別のアプリケーションなどの描画をさせるとOverflowCheckerのフォームの描画が乱れてしまうことがあります。" & vbCrLf & vbCrLf & "　しかし、チェックは継続していますので、そのまま続行してください。" & vbCrLf & vbCrLf & "　チェックが終われば、描画は元に戻ります。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("フォームの描画が乱れてしまうことがあります", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("チェックが終われば、描画は元に戻ります", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04, with one sentence of body and one magenta phrase.
            Case "処理Child_06"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■処理を中断したいときには■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　データ量が重く、チェックに時間がかかりすぎている場合に、途中で処理を中断したいときには、OverflowCheckerの【中断】ボタンを押してください。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("OverflowCheckerの【中断】ボタンを押してください", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04. Two phrases are magenta, one from each paragraph.
            Case "処理Child_07"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■ページ外にあるオブジェクトに関して■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　このバージョンのOverflowCheckerでは、完全にページ外にあるオブジェクトに関しても、あふれ検出の対象としています。" & vbCrLf & vbCrLf & "　ご試用頂き、ご要望を頂いた場合には、次期開発のバージョンで、あふれ検出の対象をページ内にあるオブジェクトのみに限定するオプションを追加することも可能です。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("完全にページ外にあるオブジェクトに関しても、あふれ検出の対象としています", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("ページ内にあるオブジェクトのみに限定する", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04. A single magenta phrase comes from the first paragraph.
            Case "登録Child_01"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■試用は何回まで起動可能？■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                ' The body is three paragraphs separated by blank lines. The colored phrase is in
                ' the first.
                setString = "　OverflowCheckerの試用モードは、10回まで起動可能です。" & vbCrLf & vbCrLf & "　OverflowCheckerを起動させたままで、あふれチェック対象のInDesignのファイルは何ファイルでも切り替えられます。" & vbCrLf & vbCrLf & "　10回まで試用して頂き、継続して使用してくださる方は、ユーザー登録をよろしくお願いいたします。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("試用モードは、10回まで起動可能です", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Second layout for the longest page. There are three numbered section titles in blue,
            ' their text in black, two pictures of menu steps, and one picture of the entry form.
            ' Each picture is pasted with the clipboard flag False.
            Case "登録Child_02"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                ' The heading is inserted with the blue bold style set on the empty box just
                ' above.
                setString = " ■正規登録方法■" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                ' This paragraph lists the three steps. The titles that follow repeat the same
                ' numbering in blue.
                setString = "　OverflowCheckerの正規登録方法は、以下のような流れとなります。" & vbCrLf & "　１．ユーザーIDの発行" & vbCrLf & "　２．ベクターでのライセンスキーのご購入" & vbCrLf & "　３．上記のユーザーIDとライセンスキーを使っての正規登録" & vbCrLf & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                ' Blue is set only for the section title line. The caret move after the title
                ' switches back to black before the explanation.
                RichTextBox1.SelectionColor = Color.Blue

                setString = "１．ユーザーIDの発行手順" & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                setString = "　OverflowCheckerのメニューから【ユーザー登録(R)】→【登録用ID発行】と選択してください。" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                ' This indent is two full-width spaces, matching the step of 2 added to
                ' formatStart.
                RichTextBox1.SelectedText = "　　"
                formatStart = formatStart + 2

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                ' False means this picture is not kept on the system clipboard after the
                ' application exits.
                Clipboard.SetDataObject(My.Resources.ユーザー登録メニュー01_2, False)
                RichTextBox1.Paste()
                formatStart = formatStart + 2

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black
                RichTextBox1.SelectedText = vbCrLf & vbCrLf
                formatStart = formatStart + 4

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                ' A paragraph ending in three line breaks leaves a blank gap before the next blue
                ' section title.
                setString = "　ユーザーIDは【OverflowChecker.exe】のあるフォルダの中に【正規登録用ユーザーID.txt】というファイル名で保存されます。" & vbCrLf & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Blue

                setString = "２．ベクターレジサービスでのライセンスキーのご購入" & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                setString = "　ベクター利用者連絡欄に【正規登録用ユーザーID.txt】内の番号を貼り付けてください。" & vbCrLf & "　【正規登録用ユーザーID.txt】は正規登録の際に必要となりますので、大切に保管してください。" & vbCrLf & vbCrLf & "　ライセンスキー購入代金のお支払" & vbCrLf & "　ベクターよりお支払の案内メールが送付されますので、ご希望の決済方法をご選択ください。" & vbCrLf & "　決済完了後、ベクターよりライセンスキーが発行されます。" & vbCrLf & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Blue

                setString = "３．上記のユーザーIDとライセンスキーを使っての正規登録" & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                setString = "　OverflowCheckerのメニューから【ユーザー登録(R)】→【正規登録】と選択してください。" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = "　　"
                formatStart = formatStart + 2

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                ' The second menu picture follows the same indent, paste and line-break steps as
                ' the first.
                Clipboard.SetDataObject(My.Resources.ユーザー登録メニュー03_2, False)
                RichTextBox1.Paste()
                formatStart = formatStart + 2

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black
                RichTextBox1.SelectedText = vbCrLf & vbCrLf
                formatStart = formatStart + 4

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                setString = "　以下の登録用のフォームが現れます。" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = "　　"
                formatStart = formatStart + 2

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                ' The entry-form picture is the third and last pasted in this case.
                Clipboard.SetDataObject(My.Resources.ユーザー登録メニュー04_5, False)
                RichTextBox1.Paste()
                formatStart = formatStart + 2

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black
                RichTextBox1.SelectedText = vbCrLf & vbCrLf
                formatStart = formatStart + 4

                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectionColor = Color.Black

                setString = "　ユーザーID とベクターより発行されたライセンスキー（シリアル番号） をフォームに入力してOKを押してください。" & vbCrLf & vbCrLf
                RichTextBox1.SelectedText = setString
                formatStart = formatStart + Len(setString)


                ' Only the search for the ID label starts at offset 580. Any occurrence of that
                ' label before 580 is skipped, and the first one at or after it is colored.
                formatRange = 580
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("ユーザーID", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                ' The search start returns to 0 for the last two phrases, which are each colored
                ' at their first occurrence in the whole text.
                formatRange = 0

                RichTextBox1.Find("ベクターより発行されたライセンスキー（シリアル番号）", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("フォームに入力してOKを押して", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04. Two magenta phrases come from the requirement lines.
            Case "動作Child_01"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■必須環境■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "●OS:Windows XP（開発環境のOSとしては、Windows XP SP2を使用しています）" & vbCrLf & vbCrLf & "●InDesignのバージョン：CS2" & vbCrLf & vbCrLf & "●Microsoft .NetFramework2.0 SP2以降がインストールされている環境で実行してください。" & vbCrLf & vbCrLf & "　.NetFrameworkの環境が要件を満たしていない場合は、Microsoft Updateで.NetFrameworkをUpdateしてください。" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find(".NetFramework2.0 SP2以降", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("Microsoft Updateで.NetFrameworkをUpdate", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04, with a single magenta phrase.
            Case "動作Child_02"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■インストールなどに関して■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　セットアップなどは必要ありません。" & vbCrLf & vbCrLf & "　OverflowCheckerのフォルダを、好きな場所に置いてください。" & vbCrLf & vbCrLf & "　また、セットアップを行わないので、レジストリは一切変更しませんので、レジストリ変更を気にされる方はご安心ください。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("レジストリは一切変更しません", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04. The short two-paragraph body has one magenta phrase.
            Case "動作Child_03"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■アンインストールに関して■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　アンインストールの必要はありません。" & vbCrLf & vbCrLf & "　OverflowCheckerのフォルダをそのまま削除してください。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("フォルダをそのまま削除", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04. The body lists two file names, and the closing sentence is
            ' magenta.
            Case "動作Child_04"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■必須ファイル構成■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　①OverflowChecker.exe" & vbCrLf & vbCrLf & "　②Interop.InDesign.dll" & vbCrLf & vbCrLf & "　の２ファイルが同じフォルダの中にあり、同一階層にある必要があります。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("２ファイルが同じフォルダの中にあり、同一階層にある必要があります", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04. Three magenta phrases are each colored at their first
            ' occurrence.
            Case "動作Child_05"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■画面解像度に関して■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　OverflowChecker.exeを動作させるための推奨の画面解像度は 1600×1200 程度以上の解像度です。" & vbCrLf & vbCrLf & "　1280×1024 程度までは可能だとは思いますが、それより低い解像度 （1024×768 や 800×600 など） になるとOverflowCheckerのフォームが大きく感じると思います。" & vbCrLf & vbCrLf & "　OverflowCheckerは構造上、フォームのサイズは固定になっていますので、低解像度で画面表示をされる方などで、フォームの大きさが気になる方がおられましたら、メールでお知らせください。" & vbCrLf & vbCrLf & "　低解像度向けのOverflowChecker.exeをお送りいたします。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("推奨の画面解像度は 1600×1200 程度", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("フォームのサイズは固定になっています", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("低解像度向けのOverflowChecker.exe", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04, with one magenta sentence.
            Case "バージョンChild_01"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■バージョンアップ時の対応に関して■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　OverflowCheckerのバージョンアップの際には、再度OverflowChecker.exeをお送りいたします。" & vbCrLf & vbCrLf & "　お使いいただいているOverflowChecker.exeをそのまま上書きしてください。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("お使いいただいているOverflowChecker.exeをそのまま上書きしてください", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04, with two magenta phrases.
            Case "バージョンChild_02"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■別のInDesignバージョン用の開発に関して■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　このOverflowCheckerはCS2用ですが、今後別のバージョン用のプログラムも開発予定です。" & vbCrLf & vbCrLf & "　OverflowCheckerをお使いいただき、気に入っていただけた方には、別のバージョン用のOverflowCheckerの試用もご検討ください。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("今後別のバージョン用のプログラムも開発予定", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("別のバージョン用のOverflowCheckerの試用もご検討ください", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04, with two magenta phrases.
            Case "案内Child_01"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■弊社開発の組版効率化ツールのご案内■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　弊社では、OverflowChecker以外にも各種の組版効率化ツールを作成しています。" & vbCrLf & vbCrLf & "　今後、順次サイトにアップロードしていきますので、よろしくお願いいたします。" & vbCrLf & vbCrLf & "　また、ツールの開発依頼にも対応いたしますので、お気軽にメールでご相談ください。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("各種の組版効率化ツールを作成しています", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("ツールの開発依頼にも対応いたしますので、お気軽にメールでご相談ください", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

            ' Same form as 処理Child_04, with two magenta phrases.
            Case "サポートChild_01"
                RichTextBox1.Clear()
                RichTextBox1.SelectionColor = Color.Black
                setString = " ■サポート体制に関して■" & vbCrLf & vbCrLf
                formatStart = Len(setString)
                RichTextBox1.Text = setString

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = formatStart
                RichTextBox1.SelectionColor = Color.Blue
                RichTextBox1.SelectionFont = New Font("MS UI Gothic", 11, FontStyle.Bold)

                formatStart = formatStart + 1 '開始位置は初期値が0だから、次の文字列の開始位置は1を足す必要がある

                setString = "　OverflowCheckerのサポートに関しましては、メールでのサポートのみとさせて頂きます。ご了承ください。" & vbCrLf & vbCrLf & "　折り返し、弊社よりご回答いたします。" & vbCrLf & vbCrLf & "　ご意見・ご要望など、今後の開発の参考にさせていただきたいと思いますので、よろしくお願いいたします。" & vbCrLf & vbCrLf & "　サポート用のメールアドレスに関しては、利用規定をご参照ください。"
                formatStart = Len(setString)
                RichTextBox1.SelectionStart = formatStart
                RichTextBox1.SelectionLength = 0
                RichTextBox1.SelectedText = setString

                formatRange = 0
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0

                RichTextBox1.Find("メールでのサポートのみとさせて頂きます", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

                RichTextBox1.Find("利用規定をご参照ください", formatRange, RichTextBoxFinds.None)
                RichTextBox1.SelectionColor = Color.Magenta

        End Select

        ' Read-only again once the page is complete, including when no Case matched. The reader
        ' cannot edit the help text.
        RichTextBox1.ReadOnly = True

        ' From here on, a click that selects a pasted picture on its own is collapsed by
        ' RichTextBox1_SelectionChanged.
        Me.rtfFlag = 1

    End Sub
End Class
