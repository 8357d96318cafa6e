''' <summary>
''' Lets the user build a tree of text nodes in a TreeView, reorder and delete them, and save or
''' load the tree as a binary file. Saving walks each root depth-first through CreateList, which
''' flattens every node into the shared GlobeNodes list as a text and depth pair, and SaveNodes
''' serializes that list. Loading deserializes the list through NodeBinder, and showNodes rebuilds
''' the tree from the depth sequence. The list must therefore be in pre-order, with each parent
''' before its children. The iLevel field carries the current depth across the recursive calls.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Holds sNode values in tree pre-order; it is filled on save, replaced by the deserialized
    ''' list on load, and read by showNodes.
    ''' </summary>
    Dim GlobeNodes As New ArrayList
    ''' <summary>
    ''' Depth of the node CreateList is visiting; it starts at 0, so each root is written with level
    ''' 0.
    ''' </summary>
    Private iLevel As Integer

    <Serializable()>
    Structure sNode
        Public node As String
        Public level As Integer
    End Structure

    ''' <summary>
    ''' Limits deserialization to the ArrayList and sNode type names; any other type name in the
    ''' file raises a SerializationException.
    ''' </summary>
    Private Class NodeBinder
        Inherits Runtime.Serialization.SerializationBinder

        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            ' Returning Nothing lets the formatter bind the allowed type in its default way.
            If typeName = GetType(ArrayList).FullName OrElse typeName = GetType(sNode).FullName Then
                Return Nothing
            End If
            Throw New Runtime.Serialization.SerializationException("Unexpected type in node file: " & typeName)
        End Function
    End Class

    Private Sub BtnAddNode_Click(sender As Object, e As EventArgs) Handles btnAddNode.Click
        Dim NodeText As String = tbxInput.Text
        If tvwRoadmap.SelectedNode Is Nothing Then
            tvwRoadmap.Nodes.Add(NodeText, NodeText)
        Else
            tvwRoadmap.SelectedNode.Nodes.Add(NodeText, NodeText)
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Application.Exit()

    End Sub

    Private Sub btnDeleteNode_Click(sender As Object, e As EventArgs) Handles btnDeleteNode.Click
        If tvwRoadmap.SelectedNode IsNot Nothing Then tvwRoadmap.SelectedNode.Remove()
    End Sub

    ''' <summary>
    ''' Moves the selected node one place up among its siblings; a first child stays where it is.
    ''' </summary>
    Private Sub BtnNodeUp_Click(sender As Object, e As EventArgs) Handles btnNodeUp.Click
        Dim n As TreeNode = tvwRoadmap.SelectedNode
        If n Is Nothing Then Exit Sub
        Dim nPos As Integer = n.Index - 1

        If nPos >= 0 Then
            Dim coll As TreeNodeCollection
            If n.Parent Is Nothing Then
                coll = tvwRoadmap.Nodes
            Else
                coll = n.Parent.Nodes
            End If

            ' Removing first shifts later siblings down, so inserting at the old index minus one
            ' puts n before its former previous sibling, for example index 2 goes to 1.
            coll.Remove(n)
            coll.Insert(nPos, n)
        End If
        tvwRoadmap.SelectedNode = n
    End Sub

    ''' <summary>
    ''' Moves the selected node one place down among its siblings; a last child stays where it is.
    ''' </summary>
    Private Sub BtnNodeDown_Click(sender As Object, e As EventArgs) Handles btnNodeDown.Click
        Dim n As TreeNode = tvwRoadmap.SelectedNode
        If n Is Nothing Then Exit Sub
        ' After n is removed, its next sibling drops into n's old index, so inserting at Index
        ' plus one places n just after that sibling.
        Dim nPos As Integer = n.Index + 1

        If n.NextNode IsNot Nothing Then
            Dim coll As TreeNodeCollection
            If n.Parent Is Nothing Then
                coll = tvwRoadmap.Nodes
            Else
                coll = n.Parent.Nodes
            End If

            coll.Remove(n)
            coll.Insert(nPos, n)
        End If
        tvwRoadmap.SelectedNode = n
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BtnWrite_Click(sender As Object, e As EventArgs) Handles btnWriteXML.Click


        SaveFileDialog1.DefaultExt = "XML"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim FileName As String = SaveFileDialog1.FileName
            ' Clears entries left from an earlier save or load before the tree is flattened again.
            GlobeNodes.Clear()
            ' Every root is written in turn; an empty tree writes an empty list.
            For Each root As TreeNode In tvwRoadmap.Nodes
                CreateList(root, FileName)
            Next
            SaveNodes(FileName)
        End If

    End Sub

    Private Sub btnLoadXML_Click(sender As Object, e As EventArgs) Handles btnLoadXML.Click
        OpenFileDialog1.DefaultExt = "XML"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            tvwRoadmap.Nodes.Clear()
            tvwRoadmap.SelectedNode = Nothing
            Dim FileName As String = OpenFileDialog1.FileName
            GlobeNodes.Clear()
            LoadNodes(tvwRoadmap, FileName)
        End If
        tvwRoadmap.Refresh()
    End Sub

    ''' <summary>
    ''' Appends node, then recursively its children, to GlobeNodes. For roots A(B,C) and D this
    ''' yields (A,0),(B,1),(C,1),(D,0).
    ''' </summary>
    Public Sub CreateList(ByVal node As TreeNode, ByVal fName As String)
        Dim n As New sNode
        Application.DoEvents()
        Dim tn As TreeNode
        n.level = iLevel
        n.node = node.Text
        GlobeNodes.Add(n)
        If node.Nodes.Count > 0 Then
            ' iLevel is raised before the children and lowered after them, so it ends where it started.
            iLevel = iLevel + 1
            For Each tn In node.Nodes
                CreateList(tn, fName)
            Next
            iLevel = iLevel - 1
        End If
        ' Writes the whole list so far to fName after each node is added.
        SaveNodes(fName)
    End Sub

    Public Sub LoadNodes(ByVal TV As TreeView, ByVal fName As String)
        tvwRoadmap.Nodes.Clear()
        ' FileMode.Open requires the file to exist; otherwise File.Open throws.
        Using fs As System.IO.FileStream = System.IO.File.Open(fName, IO.FileMode.Open)
            Dim b As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            b.Binder = New NodeBinder()
            ' Replaces GlobeNodes entirely with the list read from the file.
            GlobeNodes = CType(b.Deserialize(fs), ArrayList)
        End Using
        showNodes(TV)
    End Sub
    ''' <summary>
    ''' Rebuilds the tree from the depth sequence, with t as the last node added and lvl as its
    ''' depth. Tracing (A,0),(B,1),(C,1),(D,0): A becomes a root, and B becomes A's child with lvl
    ''' set to 1. C is added under B's parent, A. For D, the loop climbs to A and then to Nothing
    ''' with lvl at -1, so D becomes a root.
    ''' </summary>
    Public Sub showNodes(ByVal TV As TreeView)
        Dim t As TreeNode = Nothing
        Dim lvl As Integer = 0
        For i As Integer = 0 To GlobeNodes.Count - 1
            Dim n As sNode = CType(GlobeNodes(i), sNode)
            If n.level = lvl Then
                ' A root, or no node yet, means the sibling belongs in the TreeView's top-level
                ' collection.
                If t Is Nothing OrElse t.Parent Is Nothing Then
                    t = TV.Nodes.Add(n.node)
                Else
                    t = t.Parent.Nodes.Add(n.node)
                End If
            ElseIf n.level > lvl Then
                t = t.Nodes.Add(n.node)
                lvl = n.level
            Else
                ' Climbs one parent for each level until t sits one level above the new entry;
                ' reaching Nothing means the entry goes among the roots.
                Do While n.level <= lvl
                    t = t.Parent
                    lvl = lvl - 1
                Loop
                t = If(t Is Nothing, TV.Nodes, t.Nodes).Add(n.node)
                lvl = n.level
            End If
            TV.ExpandAll()
            Application.DoEvents()
        Next
    End Sub
    Public Sub SaveNodes(ByVal fName As String)
        ' File.Create overwrites any existing file at fName.
        Dim fs As System.IO.FileStream = System.IO.File.Create(fName)
        Dim b As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        b.Serialize(fs, GlobeNodes)
        fs.Close()
    End Sub

    Private Sub tbxInput_KeyUp(ByVal sender As Object,
 ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbxInput.KeyUp
        ' Pressing Enter adds the typed text as a child of the selected node, or as a root when
        ' nothing is selected, then clears the box.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Dim NodeText As String = tbxInput.Text
            If tvwRoadmap.SelectedNode Is Nothing Then
                tvwRoadmap.Nodes.Add(NodeText, NodeText)
            Else
                tvwRoadmap.SelectedNode.Nodes.Add(NodeText, NodeText)
            End If
            tvwRoadmap.ExpandAll()
            tbxInput.Text = ""
        End If
    End Sub

    Private Sub tbxInput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbxInput.KeyPress

        ' Marks the Enter character as handled so the TextBox does not act on it.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub

    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        tvwRoadmap.Nodes.Clear()
        tvwRoadmap.SelectedNode = Nothing
        tvwRoadmap.Refresh()
    End Sub

    Private Sub pnlCircularView_Paint(sender As Object, e As PaintEventArgs) Handles pnlCircularView.Paint
        Dim iHeight As Integer = 100
        Dim iRadius As Integer = 150

        ' Places the arcs' bounding box 150 pixels left of and above the panel centre; a
        ' 400-pixel-wide panel gives iX = 50.
        Dim iX As Integer = CInt(pnlCircularView.Width / 2 - iRadius)

        Dim iY As Integer = CInt(pnlCircularView.Height / 2 - iRadius)

        ' Both arcs share the same top-left corner. Sweeping from 0 to -90 degrees draws the
        ' quarter from the right edge to the top of each bounding ellipse, one 100 pixels square
        ' and one 150.
        e.Graphics.DrawArc(Pens.Blue, iX, iY, iHeight, iHeight, 0, -90)
        e.Graphics.DrawArc(Pens.Blue, iX, iY, iRadius, iRadius, 0, -90)
    End Sub
End Class
