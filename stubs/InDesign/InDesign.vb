' Stand-in for InDesign CS2 and its scripting interop (namespace InDesign); InDesign itself is not on these
' machines. It is not InDesign: it loads the frontmost document from the XML file that the setting
' INDESIGN_DOCUMENT names (read again by each New Application) and answers the scripting calls that Form1
' makes, no more. Each selection, zoom and active page or spread change is printed to standard output.
' Document file: <Document name pageWidth pageHeight> holds <MasterSpread id name> and <Spread id>, which hold
' <Page id name> and page items; page items are <TextFrame id fits next bounds> (its own text, "fits"
' characters fit) and <Group id>; a frame or a <Cell id fits> holds <Table id> of <Row> of <Cell>.

Public Enum idSelectionOptions
    idReplaceWith
End Enum

Public Enum idZoomOptions
    idFitSpread
    idShowPasteboard
End Enum

Public Class Application
    Private ReadOnly document As Document

    Public Sub New()
        Dim path As String = Environment.GetEnvironmentVariable("INDESIGN_DOCUMENT")
        If path <> "" AndAlso IO.File.Exists(path) Then document = New Document(path)
    End Sub

    Public ReadOnly Property ActiveDocument() As Document
        Get
            If document Is Nothing Then Throw New COMException("No document is open.")
            Return document
        End Get
    End Property

    ''' <summary>
    ''' A fixed value in this stub; InDesign reports the version of the copy that is running.
    ''' </summary>
    Public ReadOnly Property Version() As String = "4.0"

    ''' <summary>The program only holds it; nothing reads its members.</summary>
    Public ReadOnly Property DocumentPreferences() As Object = New Object()

    Public ReadOnly Property LayoutWindows() As Objects
        Get
            Return ActiveDocument.LayoutWindows
        End Get
    End Property
End Class

''' <summary>
''' A 1-based scripting collection; index 0 gives the first item. IDs are looked up in idScope, which is
''' document-wide for tables and text frames.
''' </summary>
Public Class Objects
    Private ReadOnly list As IList(Of ScriptObject)
    Private ReadOnly idScope As IList(Of ScriptObject)

    Friend Sub New(ByVal list As IList(Of ScriptObject), Optional ByVal idScope As IList(Of ScriptObject) = Nothing)
        Me.list = list
        Me.idScope = If(idScope, list)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return list.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Object) As Object
        Get
            If TypeOf index Is String Then
                For Each o As Object In list
                    If o.Name = index Then Return o
                Next
                Throw NotFound()
            End If
            Dim n As Integer = CInt(index)
            If n = 0 Then n = 1
            If n < 1 Or n > list.Count Then Throw NotFound()
            Return list(n - 1)
        End Get
    End Property

    Public Function ItemByID(ByVal id As Integer) As Object
        For Each o As ScriptObject In idScope
            If o.ID = id Then Return o
        Next
        Throw NotFound()
    End Function

    Private Shared Function NotFound() As COMException
        Return New COMException("The object does not exist.", 30475)
    End Function
End Class

Public MustInherit Class ScriptObject
    Protected Sub New(ByVal id As Integer, ByVal parent As Object)
        Me.ID = id
        Me.Parent = parent
    End Sub

    Public ReadOnly Property ID() As Integer
    Public ReadOnly Property Parent() As Object

    Friend Shared Function IdOf(ByVal el As XmlElement) As Integer
        Return CInt(Val(el.GetAttribute("id")))
    End Function
End Class

Public Class Document
    Friend ReadOnly tables As New List(Of ScriptObject)
    Private ReadOnly frames As New List(Of ScriptObject)
    Private ReadOnly pageList As New List(Of ScriptObject)
    Private ReadOnly allItems As New List(Of ScriptObject)
    Private ReadOnly spreadList As New List(Of ScriptObject)
    Private ReadOnly masterList As New List(Of ScriptObject)
    Private ReadOnly selected As New List(Of Object)
    Private ReadOnly pageWidth As Double
    Private ReadOnly pageHeight As Double

    Friend Sub New(ByVal path As String)
        Spreads = New Objects(spreadList)
        MasterSpreads = New Objects(masterList)
        Pages = New Objects(pageList)
        TextFrames = New Objects(frames)
        AllPageItems = New Objects(allItems)
        Dim xml As New XmlDocument()
        xml.Load(path)
        Name = xml.DocumentElement.GetAttribute("name")
        pageWidth = Val(xml.DocumentElement.GetAttribute("pageWidth"))
        pageHeight = Val(xml.DocumentElement.GetAttribute("pageHeight"))
        For Each el As XmlNode In xml.DocumentElement.ChildNodes
            Dim spread As Spread
            If el.Name = "MasterSpread" Then
                spread = New MasterSpread(el, Me, masterList.Count)
                masterList.Add(spread)
            ElseIf el.Name = "Spread" Then
                spread = New Spread(el, Me, spreadList.Count)
                spreadList.Add(spread)
            Else
                Continue For
            End If
            ReadItems(el, spread, spread)
        Next
        For Each frame As TextFrame In frames
            If frame.nextId <> "" Then
                frame.nextFrame = TextFrames.ItemByID(CInt(frame.nextId))
                frame.nextFrame.previousFrame = frame
            End If
        Next
        LayoutWindows = New Objects(New ScriptObject() {New LayoutWindow(Me)})
    End Sub

    ''' <summary>Reads the pages and page items under el in file order, nested ones included.</summary>
    Private Sub ReadItems(ByVal el As XmlElement, ByVal parent As ScriptObject, ByVal spread As Spread)
        For Each child As XmlNode In el.ChildNodes
            Select Case child.Name
                Case "Page"
                    Dim master As Boolean = TypeOf spread Is MasterSpread
                    Dim position As Integer = spread.pageList.Count
                    Dim page As New Page(child, spread, If(master, position, pageList.Count), _
                                         New Double() {0, pageWidth * position, pageHeight, pageWidth * (position + 1)})
                    spread.pageList.Add(page)
                    If Not master Then pageList.Add(page)
                    ReadItems(child, page, spread)
                Case "TextFrame"
                    Dim frame As New TextFrame(child, parent, Me)
                    frames.Add(frame)
                    spread.items.Add(frame)
                    allItems.Add(frame)
                Case "Group"
                    Dim group As New Group(ScriptObject.IdOf(child), parent)
                    spread.items.Add(group)
                    allItems.Add(group)
                    ReadItems(child, group, spread)
            End Select
        Next
    End Sub

    Public ReadOnly Property Name() As String
    Public ReadOnly Property Index() As Integer = 0
    Public ReadOnly Property LayoutWindows() As Objects

    Public ReadOnly Property Spreads() As Objects
    Public ReadOnly Property MasterSpreads() As Objects
    Public ReadOnly Property Pages() As Objects
    Public ReadOnly Property TextFrames() As Objects
    Public ReadOnly Property AllPageItems() As Objects

    ''' <summary>The selected objects, as a 1-based array.</summary>
    Public ReadOnly Property Selection() As Object
        Get
            Dim result As Array = Array.CreateInstance(GetType(Object), New Integer() {selected.Count}, New Integer() {1})
            For n As Integer = 0 To selected.Count - 1
                result.SetValue(selected(n), n + 1)
            Next
            Return result
        End Get
    End Property

    Friend Sub SelectObjects(ByVal objects As IEnumerable)
        selected.Clear()
        Dim names As New List(Of String)
        For Each o As Object In objects
            selected.Add(o)
            names.Add(TypeName(o) & " " & o.ID)
        Next
        Console.WriteLine("InDesign: select " & String.Join(", ", names))
    End Sub
End Class

Public Class Spread
    Inherits ScriptObject
    Friend ReadOnly pageList As New List(Of ScriptObject)
    Friend ReadOnly items As New List(Of ScriptObject)

    Friend Sub New(ByVal el As XmlElement, ByVal document As Document, ByVal index As Integer)
        MyBase.New(IdOf(el), document)
        Me.Index = index
        Pages = New Objects(pageList)
        AllPageItems = New Objects(items)
    End Sub

    ''' <summary>Zero-based position among the document's spreads, or master spreads.</summary>
    Public ReadOnly Property Index() As Integer

    Public ReadOnly Property Pages() As Objects
    Public ReadOnly Property AllPageItems() As Objects
End Class

Public Class MasterSpread
    Inherits Spread

    Friend Sub New(ByVal el As XmlElement, ByVal document As Document, ByVal index As Integer)
        MyBase.New(el, document, index)
        Name = el.GetAttribute("name")
    End Sub

    Public ReadOnly Property Name() As String
End Class

Public Class Page
    Inherits ScriptObject

    Friend Sub New(ByVal el As XmlElement, ByVal spread As Spread, ByVal documentOffset As Integer, ByVal bounds As Double())
        MyBase.New(IdOf(el), spread)
        Name = el.GetAttribute("name")
        Me.DocumentOffset = documentOffset
        Me.Bounds = bounds
    End Sub

    Public ReadOnly Property Name() As String
    ''' <summary>Zero-based among the document's pages; among its master spread's pages for a master page.</summary>
    Public ReadOnly Property DocumentOffset() As Integer
    ''' <summary>Top, left, bottom, right.</summary>
    Public ReadOnly Property Bounds() As Double()
End Class

Public Class Group
    Inherits ScriptObject

    Friend Sub New(ByVal id As Integer, ByVal parent As Object)
        MyBase.New(id, parent)
    End Sub
End Class

''' <summary>What text frames and cells share: their own text, how many characters fit, their tables.</summary>
Public MustInherit Class TextHolder
    Inherits ScriptObject
    Protected ReadOnly document As Document
    Protected ReadOnly text As String
    Protected ReadOnly fits As Integer
    Private ReadOnly tableList As New List(Of ScriptObject)

    Protected Sub New(ByVal el As XmlElement, ByVal parent As Object, ByVal document As Document)
        MyBase.New(IdOf(el), parent)
        Me.document = document
        Tables = New Objects(tableList, document.tables)
        text = ""
        For Each node As XmlNode In el.ChildNodes
            If node.NodeType = XmlNodeType.Text Or node.NodeType = XmlNodeType.CDATA Then text &= node.Value
            If node.Name = "Table" Then tableList.Add(New Table(node, Me, document))
        Next
        ' No "fits" attribute means that any text fits.
        fits = If(el.GetAttribute("fits") = "", Integer.MaxValue, CInt(el.GetAttribute("fits")))
    End Sub

    Public ReadOnly Property Overflows() As Boolean
        Get
            ' Overflow is derived from text length against the file's "fits" count, while InDesign
            ' works it out from layout; for example, 12 characters with fits="10" overflow, and a
            ' missing "fits" never overflows.
            Return text.Length > fits
        End Get
    End Property

    Public ReadOnly Property Tables() As Objects

    ''' <summary>
    ''' The option is ignored and the selection is always replaced; InDesign's selection options
    ''' also include adding to or removing from the current selection, which this stub does not
    ''' offer.
    ''' </summary>
    Public Sub [Select](ByVal options As idSelectionOptions)
        document.SelectObjects(New Object() {Me})
    End Sub
End Class

Public Class TextFrame
    Inherits TextHolder
    Friend ReadOnly nextId As String
    Friend nextFrame As TextFrame
    Friend previousFrame As TextFrame

    Friend Sub New(ByVal el As XmlElement, ByVal parent As Object, ByVal document As Document)
        MyBase.New(el, parent, document)
        nextId = el.GetAttribute("next")
        Dim bounds As String() = (el.GetAttribute("bounds") & " 0 0 0 0").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        GeometricBounds = New Double() {Val(bounds(0)), Val(bounds(1)), Val(bounds(2)), Val(bounds(3))}
    End Sub

    ''' <summary>Top, left, bottom, right; the "bounds" attribute, else zeros.</summary>
    Public ReadOnly Property GeometricBounds() As Double()

    Public ReadOnly Property Contents() As String
        Get
            Return text
        End Get
    End Property

    Public ReadOnly Property NextTextFrame() As TextFrame
        Get
            Return nextFrame
        End Get
    End Property

    Public ReadOnly Property StartTextFrame() As TextFrame
        Get
            Dim frame As TextFrame = Me
            Do While frame.previousFrame IsNot Nothing
                frame = frame.previousFrame
            Loop
            Return frame
        End Get
    End Property

    Public ReadOnly Property EndTextFrame() As TextFrame
        Get
            Dim frame As TextFrame = Me
            Do While frame.nextFrame IsNot Nothing
                frame = frame.nextFrame
            Loop
            Return frame
        End Get
    End Property
End Class

Public Class Table
    Inherits ScriptObject
    Private ReadOnly rowList As New List(Of ScriptObject)
    Private ReadOnly cellList As New List(Of ScriptObject)

    Friend Sub New(ByVal el As XmlElement, ByVal parent As Object, ByVal document As Document)
        MyBase.New(IdOf(el), parent)
        Rows = New Objects(rowList)
        Cells = New Objects(cellList)
        document.tables.Add(Me)
        For Each child As XmlNode In el.ChildNodes
            If child.Name = "Row" Then
                Dim row As New Row(child, Me, document)
                rowList.Add(row)
                cellList.AddRange(row.cellList)
            End If
        Next
    End Sub

    Public ReadOnly Property Rows() As Objects
    Public ReadOnly Property Cells() As Objects
End Class

Public Class Row
    Inherits ScriptObject
    Friend ReadOnly cellList As New List(Of ScriptObject)

    Friend Sub New(ByVal el As XmlElement, ByVal table As Table, ByVal document As Document)
        MyBase.New(0, table)
        Cells = New Objects(cellList)
        For Each child As XmlNode In el.ChildNodes
            If child.Name = "Cell" Then cellList.Add(New Cell(child, Me, document))
        Next
    End Sub

    Public ReadOnly Property Cells() As Objects
End Class

Public Class Cell
    Inherits TextHolder

    Friend Sub New(ByVal el As XmlElement, ByVal row As Row, ByVal document As Document)
        MyBase.New(el, row, document)
    End Sub

    ''' <summary>The part of the text that fits.</summary>
    Public ReadOnly Property Contents() As String
        Get
            Return If(Overflows, text.Substring(0, fits), text)
        End Get
    End Property

    ''' <summary>All of the cell's characters.</summary>
    Public ReadOnly Property Characters() As Objects
        Get
            Dim list As New List(Of ScriptObject)
            For Each c As Char In text
                list.Add(New Text(c, Me))
            Next
            Return New Objects(list)
        End Get
    End Property

    ''' <summary>One Text holding all of the cell's text.</summary>
    Public ReadOnly Property Texts() As Objects
        Get
            Return New Objects(New ScriptObject() {New Text(text, Me)})
        End Get
    End Property
End Class

Public Class Text
    Inherits ScriptObject

    Friend Sub New(ByVal contents As String, ByVal parent As Object)
        MyBase.New(0, parent)
        Me.Contents = contents
    End Sub

    Public ReadOnly Property Contents() As String
End Class

Public Class LayoutWindow
    Inherits ScriptObject
    Private ReadOnly document As Document
    Private zoomValue As Double = 100
    Private page As Object
    Private spread As Object

    Friend Sub New(ByVal document As Document)
        MyBase.New(0, document)
        Me.document = document
        If document.Pages.Count > 0 Then page = document.Pages.Item(1)
        If page IsNot Nothing Then spread = page.Parent
    End Sub

    Public Property Selection() As Object
        Get
            Return document.Selection
        End Get
        Set(ByVal value As Object)
            document.SelectObjects(If(TypeOf value Is Array, value, New Object() {value}))
        End Set
    End Property

    Public Property ZoomPercentage() As Double
        Get
            Return zoomValue
        End Get
        Set(ByVal value As Double)
            ' Only the stored value changes and a line is printed; InDesign also redraws the
            ' window at that zoom.
            zoomValue = value
            Console.WriteLine("InDesign: zoom " & value & "%")
        End Set
    End Property

    Public Sub Zoom(ByVal options As idZoomOptions)
        ' Only prints; unlike InDesign it moves nothing and leaves ZoomPercentage as it was.
        Console.WriteLine("InDesign: zoom " & options.ToString())
    End Sub

    Public Property ActivePage() As Object
        Get
            Return page
        End Get
        Set(ByVal value As Object)
            page = value
            spread = value.Parent
            Console.WriteLine("InDesign: active page " & value.Name)
        End Set
    End Property

    Public Property ActiveSpread() As Object
        Get
            Return spread
        End Get
        Set(ByVal value As Object)
            spread = value
            If value.Pages.Count > 0 Then page = value.Pages.Item(1)
            Console.WriteLine("InDesign: active spread " & TypeName(value) & " " & value.ID)
        End Set
    End Property
End Class

''' <summary>Indesign.exe: Form1_Load starts it when no InDesign process runs. It tells which document
''' the stand-in serves and ends; it starts nothing.</summary>
Module Program
    Sub Main()
        Dim path As String = Environment.GetEnvironmentVariable("INDESIGN_DOCUMENT")
        Try
            Console.WriteLine("InDesign stand-in: frontmost document " & New Application().ActiveDocument.Name & " (" & path & ")")
        Catch ex As COMException
            Console.WriteLine("InDesign stand-in: no document open (INDESIGN_DOCUMENT: " & path & ")")
        End Try
    End Sub
End Module
