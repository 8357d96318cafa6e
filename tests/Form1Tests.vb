' Drives Form1 as a user does: a shown window, controls found by name, buttons clicked.
Public Class Form1Tests
    ''' <summary>
    ''' Showing the form creates its handle and child controls, so clicks and key events behave as
    ''' they do for a user.
    ''' </summary>
    Private Shared Function Open() As RoadmapTool.Form1
        Dim f As New RoadmapTool.Form1()
        f.Show()
        Return f
    End Function

    Private Shared Function Find(Of T As Control)(f As Form, name As String) As T
        ' Controls.Find searches nested containers too, and the first match is used; an unknown
        ' name gives an empty array, so indexing it throws IndexOutOfRangeException.
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function Tree(f As Form) As TreeView
        Return Find(Of TreeView)(f, "tvwRoadmap")
    End Function

    Private Shared Sub Click(f As Form, name As String)
        Find(Of Button)(f, name).PerformClick()
    End Sub

    Private Shared Sub Add(f As Form, text As String)
        Find(Of TextBox)(f, "tbxInput").Text = text
        ' Only controls are touched, so Form1's own handlers decide whether the new node becomes a
        ' root or a child.
        Click(f, "btnAddNode")
    End Sub

    ' A path in a new, empty folder: Mono's file dialog can hang on Save or Cancel while it still
    ' previews the files of a full folder.
    Private Shared Function NewFile() As String
        Return IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName, "roadmap.xml")
    End Function

    ' Answers the next file dialog that f shows with file, by its Save/Open button or, unless ok, Cancel.
    Private Shared Sub Answer(f As Form, dialog As String, file As String, ok As Boolean)
        ' The dialog is read through a non-public instance property named by dialog; a wrong name
        ' makes GetProperty return Nothing, and GetValue then throws NullReferenceException.
        Dim d = CType(f.GetType().GetProperty(dialog, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), FileDialog)
        d.InitialDirectory = IO.Path.GetDirectoryName(file)
        d.FileName = file
        ' The timer must start before the click that shows the dialog, because ShowDialog blocks;
        ' its ticks then run inside the dialog's message loop every 50 ms until a modal form
        ' appears.
        Dim t As New Timer() With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim o = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal)
                               If o Is Nothing Then Return
                               t.Stop()
                               ' The answer is pressed once and the timer stops, so each Answer
                               ' covers exactly one dialog.
                               CType(If(ok, o.AcceptButton, o.CancelButton), Button).PerformClick()
                           End Sub
        t.Start()
    End Sub

    ' The tree as text: A{B{D},C} is A with children B (child D) and C.
    Private Shared Function Shape(nodes As TreeNodeCollection) As String
        ' A leaf gets no braces, and an empty collection joins to an empty string, which is how an
        ' empty tree compares.
        Return String.Join(",", nodes.Cast(Of TreeNode)().Select(
            Function(n) n.Text & If(n.Nodes.Count > 0, "{" & Shape(n.Nodes) & "}", "")))
    End Function

    ' Builds A, B and C as roots with nothing selected.
    Private Shared Function OpenWithRoots() As RoadmapTool.Form1
        Dim f = Open()
        For Each t In {"A", "B", "C"}
            Add(f, t)
        Next
        ' Clearing the selection makes the next Add create a root, as the first test shows.
        Tree(f).SelectedNode = Nothing
        Return f
    End Function

    <Fact>
    Public Sub AddNodeMakesARootOrAChildOfTheSelectedNode()
        Dim f = Open()
        Add(f, "A")
        ' Selecting A before the second Add is what makes B its child rather than a second root.
        Tree(f).SelectedNode = Tree(f).Nodes(0)
        Add(f, "B")
        Assert.Equal("A{B}", Shape(Tree(f).Nodes))
    End Sub

    <Fact>
    Public Sub EnterInTheInputAddsTheNodeAndEmptiesTheBox()
        Dim f = Open()
        Dim box = Find(Of TextBox)(f, "tbxInput")
        box.Text = "A"
        ' OnKeyUp is protected, so reflection invokes it to raise KeyUp as an Enter release would,
        ' with no need for focus.
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(box, {New KeyEventArgs(Keys.Enter)})
        Assert.Equal("A", Shape(Tree(f).Nodes))
        Assert.Equal("", box.Text)
    End Sub

    <Fact>
    Public Sub DeleteNodeRemovesTheSelectedNodeWithItsChildren()
        Dim f = OpenWithRoots()
        ' With nothing selected, delete is asserted to change nothing.
        Click(f, "btnDeleteNode")
        Assert.Equal("A,B,C", Shape(Tree(f).Nodes))
        Tree(f).SelectedNode = Tree(f).Nodes(0)
        ' D becomes A's child, so removing A checks that the whole subtree goes with it.
        Add(f, "D")
        Click(f, "btnDeleteNode")
        Assert.Equal("B,C", Shape(Tree(f).Nodes))
    End Sub

    <Fact>
    Public Sub NodeUpMovesOnePlaceUpAndStopsAtTheFirst()
        Dim f = OpenWithRoots()
        ' Nothing is selected here, so no node moves.
        Click(f, "btnNodeUp")
        Assert.Equal("A,B,C", Shape(Tree(f).Nodes))
        Dim b = Tree(f).Nodes(1)
        Tree(f).SelectedNode = b
        Click(f, "btnNodeUp")
        Assert.Equal("B,A,C", Shape(Tree(f).Nodes))
        ' B is now first, so this second Up must leave the order alone and keep the same node
        ' object selected.
        Click(f, "btnNodeUp")
        Assert.Equal("B,A,C", Shape(Tree(f).Nodes))
        Assert.Same(b, Tree(f).SelectedNode)
    End Sub

    <Fact>
    Public Sub NodeDownMovesOnePlaceDownAndStopsAtTheLast()
        Dim f = OpenWithRoots()
        Click(f, "btnNodeDown")
        Assert.Equal("A,B,C", Shape(Tree(f).Nodes))
        Dim b = Tree(f).Nodes(1)
        Tree(f).SelectedNode = b
        Click(f, "btnNodeDown")
        Assert.Equal("A,C,B", Shape(Tree(f).Nodes))
        Assert.Same(b, Tree(f).SelectedNode)
        ' B is now last, so Down changes nothing.
        Click(f, "btnNodeDown")
        Assert.Equal("A,C,B", Shape(Tree(f).Nodes))
        Assert.Same(b, Tree(f).SelectedNode)
    End Sub

    <Fact>
    Public Sub ClearModelEmptiesTheTreeAndTheNextNodeIsARoot()
        Dim f = OpenWithRoots()
        Tree(f).SelectedNode = Tree(f).Nodes(0)
        Add(f, "D")
        ' The selection still points at D when Clear is clicked, yet Fresh is asserted to land as
        ' a root.
        Tree(f).SelectedNode = Tree(f).Nodes(0).Nodes(0)
        Click(f, "btnClear")
        Assert.Equal(0, Tree(f).Nodes.Count)
        Add(f, "Fresh")
        Assert.Equal("Fresh", Shape(Tree(f).Nodes))
    End Sub

    <Fact>
    Public Sub WrittenTreeLoadsBackTheSame()
        Dim f = Open()
        Add(f, "A")
        ' a is kept as a reference; selecting a.Nodes(0), which is B, puts D under B, giving
        ' A{B{D},C},E,F.
        Dim a = Tree(f).Nodes(0)
        Tree(f).SelectedNode = a
        Add(f, "B")
        Add(f, "C")
        Tree(f).SelectedNode = a.Nodes(0)
        Add(f, "D")
        Tree(f).SelectedNode = Nothing
        Add(f, "E")
        Add(f, "F")
        Dim file = NewFile()
        Answer(f, "SaveFileDialog1", file, True)
        Click(f, "btnWriteXML")

        Dim g = Open()
        Add(g, "Old")
        ' g already holds Old; the cancelled load must keep it, and the accepted load must replace
        ' it rather than append.
        Answer(g, "OpenFileDialog1", file, False)
        Click(g, "btnLoadXML")
        Assert.Equal("Old", Shape(Tree(g).Nodes))
        Answer(g, "OpenFileDialog1", file, True)
        Click(g, "btnLoadXML")
        Assert.Equal("A{B{D},C},E,F", Shape(Tree(g).Nodes))
    End Sub

    <Fact>
    Public Sub AnEmptyTreeIsWrittenAndLoadsBackEmpty()
        Dim file = NewFile()
        Dim f = Open()
        Answer(f, "SaveFileDialog1", file, True)
        Click(f, "btnWriteXML")

        ' Roots A, B and C are present, so loading the empty file must remove them.
        Dim g = OpenWithRoots()
        Answer(g, "OpenFileDialog1", file, True)
        Click(g, "btnLoadXML")
        Assert.Equal(0, Tree(g).Nodes.Count)
    End Sub

    <Fact>
    Public Sub LoadingAFileOfAnotherTypeThrows()
        Dim file = IO.Path.GetTempFileName()
        Using s = IO.File.Create(file)
            ' The file holds a binary-serialized List(Of String), not a written tree; LoadNodes is
            ' called directly, so no dialog is involved.
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(s, New List(Of String) From {"A"})
        End Using
        Dim f = Open()
        Assert.Throws(Of Runtime.Serialization.SerializationException)(Sub() f.LoadNodes(Tree(f), file))
    End Sub

    <Fact>
    Public Sub CircularViewDrawsBlueArcs()
        Dim f = Open()
        Dim panel = Find(Of Panel)(f, "pnlCircularView")
        Using bmp As New Bitmap(panel.Width, panel.Height)
            panel.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            Dim blue = Color.Blue.ToArgb()
            ' Each index i maps to x = i Mod width and y = i \ width; for example, width 100 and i
            ' = 250 give pixel (50, 2). Only an exact Color.Blue ARGB match counts, even with the
            ' tree empty.
            Assert.Contains(Enumerable.Range(0, bmp.Width * bmp.Height),
                            Function(i) bmp.GetPixel(i Mod bmp.Width, i \ bmp.Width).ToArgb() = blue)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Dim f = Open()
        Click(f, "btnExit")
        ' Takes the quit message that Exit posts, which would end the next test's dialog.
        Application.DoEvents()
        Assert.DoesNotContain(f, Application.OpenForms.Cast(Of Form)())
    End Sub
End Class
