''' <summary>
''' Starts the program as it joins its windows: Form5's load (the start counter) in a fresh temporary
''' APPDATA/USERPROFILE, then Form1 shown, as Form5_Shown opens it. The tests run one at a time.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestProgram

    ''' <summary>The rows that a full scan of the sample document lists: cells first, then text frames.</summary>
    Public ReadOnly SampleRows As String() = {"Cell |Cell text to", "Cell |nested cell ", "TextFrame |This text do", _
        "TextFrame |grouped¶fram", "TextFrame |end of the t", "TextFrame |on the paste", "TextFrame |Running head"}

    ''' <summary>Points APPDATA and USERPROFILE at fresh temporary folders, so that the next start is the first.</summary>
    Public Function NewProfile() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "oc-" & Path.GetRandomFileName())
        Directory.CreateDirectory(folder & "/appdata")
        Directory.CreateDirectory(folder & "/home")
        Environment.SetEnvironmentVariable("APPDATA", folder & "/appdata")
        Environment.SetEnvironmentVariable("USERPROFILE", folder & "/home")
        Return folder
    End Function

    ''' <summary>
    ''' Runs Form5's load, the start counter, as a start of the program does. The load names every running
    ''' process first, and Mono throws for one that ended meanwhile, such as the Indesign.exe that an earlier
    ''' test's Form1 started: the load is tried again then, as nothing was written yet.
    ''' </summary>
    Public Function LoadSplash() As Form5
        For attempt As Integer = 1 To 20
            Dim splash As New Form5
            Try
                GetType(Form).GetMethod("OnLoad", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(splash, New Object() {EventArgs.Empty})
                Return splash
            Catch ex As TargetInvocationException When TypeOf ex.InnerException Is InvalidOperationException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New TimeoutException("Form5's load kept failing.")
    End Function

    ''' <summary>A first start in a fresh profile, then the main window.</summary>
    Public Function StartMainWindow() As Form1
        NewProfile()
        LoadSplash().Dispose()
        Return ShowMainWindow()
    End Function

    ''' <summary>
    ''' Shows Form1, whose load starts Indesign.exe, and waits for that to end: the next start names every
    ''' process, and Mono cannot name one that ended in the meantime.
    ''' </summary>
    Public Function ShowMainWindow() As Form1
        Dim main As New Form1
        main.Show()
        Return main
    End Function

    ''' <summary>The sample document of the README's start command (stubs/sample.xml).</summary>
    Public Function SampleDocument() As String
        Return File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.xml"))
    End Function

    ''' <summary>Writes an InDesign stand-in document and makes it the frontmost one.</summary>
    Public Function OpenDocument(ByVal xml As String) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "oc-" & Path.GetRandomFileName() & ".xml")
        IO.File.WriteAllText(file, xml)
        Environment.SetEnvironmentVariable("INDESIGN_DOCUMENT", file)
        Return file
    End Function

    ''' <summary>What the InDesign stand-in printed while the action ran.</summary>
    Public Function InDesignOutput(ByVal action As Action) As String
        Dim previous As TextWriter = Console.Out
        Dim output As New StringWriter()
        Console.SetOut(output)
        Try
            action()
        Finally
            Console.SetOut(previous)
        End Try
        Return output.ToString()
    End Function

    ''' <summary>The grid's rows as "Type|preview" lines.</summary>
    Public Function GridRows(ByVal main As Form1) As String()
        Dim rows As New List(Of String)
        For Each row As DataGridViewRow In main.DataGridView1.Rows
            rows.Add(row.Cells(0).Value & "|" & row.Cells(1).Value)
        Next
        Return rows.ToArray()
    End Function

    ''' <summary>Clicks a grid row as the user does, through DataGridView1's CellClick.</summary>
    Public Sub ClickRow(ByVal main As Form1, ByVal row As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.DataGridView1, New Object() {New DataGridViewCellEventArgs(0, row)})
    End Sub

End Module
