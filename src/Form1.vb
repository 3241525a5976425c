Imports System.Xml
Imports System.Xml.Serialization
''' <summary>
''' Form1 keeps a skill tree in TreeView1 as VisionNode items and changes it through its button
''' handlers: add, edit, delete, raise by 1, by 10 or to the maximum, set, and reset. The raise,
''' reset and set handlers follow each change with CalcTree, so parent levels are recomputed as
''' averages of their children. Saving and loading copy the tree to MyNode objects and pass them
''' through XmlSerializer. TextBox6 keeps a running XP total, TextBox1 is a points pool used when
''' CheckBox1 is checked, and TextBox2 shows the cost of the next step for the selected node.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' The indent marker used by WriteNodesToRtb, repeated once for each tree depth.
    ''' </summary>
    Dim charToAppend As String = "*"

    ''' <summary>
    ''' MyNode mirrors VisionNode in a form XmlSerializer can write. Its public read/write
    ''' properties skill, ulevel, alevel and Nodes become elements, and each nested Nodes list gives
    ''' the file its tree depth.
    ''' </summary>
    <Serializable()> _
    Public Class MyNode   'properties, fields, method in class
        ''' <summary>
        ''' Holds the name behind skill. A MyNode built by the parameterless constructor keeps this
        ''' empty until the setter fills it.
        ''' </summary>
        Private _skill As String
        ''' <summary>
        ''' Stored as Integer while the properties below expose String, so each get turns the number
        ''' into text and each set parses text back into a number.
        ''' </summary>
        Private _ulevel, _alevel As Integer

        ''' <summary>
        ''' The name element, which BuildTreeNodes passes to the VisionNode constructor.
        ''' </summary>
        Property skill() As String
            Get
                Return _skill
            End Get
            Set(ByVal value As String)
                _skill = value
            End Set
        End Property

        ''' <summary>
        ''' The property is typed String over an Integer field. XML therefore stores the number as
        ''' text, and on load the text is converted back. A value that is not numeric fails there.
        ''' </summary>
        Property ulevel() As String
            Get
                ' Implicit Integer-to-String conversion, so a stored 10 comes out as the text
                ' "10".
                Return _ulevel
            End Get
            Set(ByVal value As String)
                ' Implicit String-to-Integer conversion, so "7" is stored as 7.
                _ulevel = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same String-over-Integer pattern as ulevel, for the actual level.
        ''' </summary>
        Property alevel() As String
            Get
                Return _alevel
            End Get
            Set(ByVal value As String)
                _alevel = value
            End Set
        End Property

        ''' <summary>
        ''' Initialised here, so a node from either constructor starts with an empty list and
        ''' BuildTreeNodes can read Nodes.Count on a leaf.
        ''' </summary>
        Private _nodes As New List(Of MyNode)

        ''' <summary>
        ''' BuildMyNodes replaces the list only for nodes that have children, so a leaf keeps the
        ''' empty list from the field initializer.
        ''' </summary>
        Property Nodes() As List(Of MyNode)
            Get
                Return _nodes
            End Get
            Set(ByVal value As List(Of MyNode))
                _nodes = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to create each MyNode while it
        ''' reads.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' BuildMyNodes uses this when it copies a VisionNode. Me.New() runs first, and then the
        ''' three fields are filled directly, without going through the String properties.
        ''' </summary>
        Public Sub New(ByVal skill As String, ByVal ulevel As Integer, ByVal alevel As Integer)
            Me.New()
            _skill = skill
            _ulevel = ulevel
            _alevel = alevel
        End Sub
    End Class

    ''' <summary>
    ''' This is a TreeView node that carries a skill. Every setter redraws Text as "Name - UserLevel
    ''' / ActualLevel", for example "Fighting - 10 / 0", so the display stays in step with the
    ''' fields.
    ''' </summary>
    Public Class VisionNode
        Inherits TreeNode

        ''' <summary>
        ''' These public fields hold the data, and Text is only a picture of them. The Set and Skill
        ''' methods below redraw Text, so writing a field directly leaves Text stale until SetText
        ''' runs.
        ''' </summary>
        Public SkillName As String
        ''' <summary>
        ''' ActualLevel is the current level. UserLevel is the ceiling, and the raise handlers only
        ''' go ahead while UserLevel - ActualLevel is above 0.
        ''' </summary>
        Public ActualLevel, UserLevel As Integer

        ''' <summary>
        ''' Declared without an As clause, so it returns the Integer boxed as Object.
        ''' </summary>
        Function ReturnUserLevel()
            Return UserLevel
        End Function

        Function ReturnActualLevel()
            Return ActualLevel
        End Function

        ''' <summary>
        ''' No ceiling is checked here, because the callers test UserLevel - ActualLevel first.
        ''' Example: "Light - 10 / 3" becomes "Light - 10 / 4".
        ''' </summary>
        Sub SkillPlusOne()
            ActualLevel = ActualLevel + 1
            Me.Text = SkillName & " - " & UserLevel & " / " & ActualLevel
        End Sub

        ''' <summary>
        ''' Adds the levels in one step, with no ceiling check. Button2_Click_1 passes the gap to
        ''' UserLevel and Button8 passes 10. A negative value lowers the skill.
        ''' </summary>
        Sub SkillPlusX(ByVal levels As Integer)
            ActualLevel = ActualLevel + levels
            Me.Text = SkillName & " - " & UserLevel & " / " & ActualLevel
        End Sub

        ''' <summary>
        ''' No floor is checked here.
        ''' </summary>
        Sub SkillMinusOne()
            ActualLevel = ActualLevel - 1
            Me.Text = SkillName & " - " & UserLevel & " / " & ActualLevel
        End Sub

        ''' <summary>
        ''' Redraws Text from the current fields without changing them, for use after a field has
        ''' been written directly.
        ''' </summary>
        Sub SetText()
            Me.Text = SkillName & " - " & UserLevel & " / " & ActualLevel
        End Sub

        ''' <summary>
        ''' Overwrites ActualLevel. CalcTree uses this to store each parent's average, and Button20
        ''' and the edit handler use it for typed values.
        ''' </summary>
        Sub SetActualLevel(ByVal alevel As Integer)
            ActualLevel = alevel
            Me.Text = SkillName & " - " & UserLevel & " / " & ActualLevel
        End Sub

        ''' <summary>
        ''' Renames the skill and redraws Text. The levels stay the same.
        ''' </summary>
        Sub SetSkillName(ByVal skill As String)
            SkillName = skill
            Me.Text = SkillName & " - " & UserLevel & " / " & ActualLevel
        End Sub

        ''' <summary>
        ''' Changes only the ceiling. ActualLevel keeps its value even if it is now above UserLevel.
        ''' </summary>
        Sub SetUserLevel(ByVal ulevel As Integer)
            UserLevel = ulevel
            Me.Text = SkillName & " - " & UserLevel & " / " & ActualLevel
        End Sub

        ''' <summary>
        ''' ActualLevel goes to 0 but UserLevel is kept, so the ceiling survives a reset.
        ''' </summary>
        Sub ResetSkill()
            ActualLevel = 0
            Me.Text = SkillName & " - " & UserLevel & " / " & ActualLevel
        End Sub

        ''' <summary>
        ''' The levels are Integers. Callers that pass strings such as "10" or TextBox text rely on
        ''' implicit conversion, and text that is not numeric throws.
        ''' </summary>
        Public Sub New(ByVal skill As String, ByVal ulevel As Integer, ByVal alevel As Integer)
            ' Call the base class constructor
            MyBase.New
            ' The fields are set before Text is built, so the node shows the right label from the
            ' moment it is added to a tree.
            SkillName = skill
            UserLevel = ulevel
            ActualLevel = alevel
            Me.Text = SkillName & " - " & UserLevel & " / " & ActualLevel
        End Sub
    End Class


    ''' <summary>
    ''' This copies the visible tree into MyNode objects, recursing into the children. The For Each
    ''' casts every node to VisionNode, so a plain TreeNode in the tree throws InvalidCastException.
    ''' </summary>
    Private Function BuildMyNodes(ByVal treeNodes As TreeNodeCollection) As List(Of MyNode)
        ' Each call makes a new list, so each level of the recursion returns only its own
        ' siblings.
        Dim myNodes As New List(Of MyNode)
        Dim myNode As MyNode
        For Each objNode As VisionNode In treeNodes
            ' Only the three data fields are copied. Text is not saved, and BuildTreeNodes
            ' rebuilds it from the fields on load.
            myNode = New MyNode(objNode.SkillName, objNode.UserLevel, objNode.ActualLevel)
            ' The recursion goes as deep as the tree. A leaf keeps the empty list from MyNode's
            ' field initializer.
            If objNode.Nodes.Count > 0 Then myNode.Nodes = BuildMyNodes(objNode.Nodes)
            ' The node is added after its children are filled, and the loop keeps the TreeView's
            ' sibling order in the saved list.
            myNodes.Add(myNode)
        Next
        Return myNodes
    End Function

    ''' <summary>
    ''' This is the reverse of BuildMyNodes. The children are attached before the node is added to
    ''' the result, and their order is kept.
    ''' </summary>
    Private Function BuildTreeNodes(ByVal myNodes As List(Of MyNode)) As List(Of VisionNode)
        ' Each call makes a new list holding just this level's siblings, and the recursive call
        ' below fills their children.
        Dim treeNodes As New List(Of VisionNode)
        Dim treeNode As VisionNode
        For Each myNode As MyNode In myNodes
            ' ulevel and alevel return the stored Integers as text, and the text is converted back
            ' to Integer for the constructor, so the values come through unchanged.
            treeNode = New VisionNode(myNode.skill, myNode.ulevel, myNode.alevel)
            treeNode.SkillName = myNode.skill
            ' The children are converted recursively and passed as an array, because
            ' TreeNodeCollection.AddRange takes an array.
            If myNode.Nodes.Count > 0 Then treeNode.Nodes.AddRange(BuildTreeNodes(myNode.Nodes).ToArray)
            treeNodes.Add(treeNode)
        Next
        Return treeNodes
    End Function

    ''' <summary>
    ''' Returns every descendant of parentNode, depth-first and parent before child, without
    ''' parentNode itself. A leaf gives an empty list.
    ''' </summary>
    Public Function GetChildren(ByVal parentNode As TreeNode) As List(Of TreeNode)
        ' The caller gets the list, and GetAllChildren only appends to it.
        Dim listOfNodes As New List(Of TreeNode)
        GetAllChildren(parentNode, listOfNodes)
        Return listOfNodes
    End Function
    ''' <summary>
    ''' Appends to the list it is given instead of returning one, so a single list collects the
    ''' whole subtree across the recursion. Example: for Simple, the list holds Light, 1 Handed, 2
    ''' Handed and Ranged in that order.
    ''' </summary>
    Public Sub GetAllChildren(ByVal parentNode As TreeNode, ByVal nodes As List(Of TreeNode))
        For Each node As TreeNode In parentNode.Nodes
            ' Each node is added before its own children are visited, which gives the parent-first
            ' order.
            nodes.Add(node)
            GetAllChildren(node, nodes)
        Next
    End Sub

    ''' <summary>
    ''' Walks from the given node up to the root, setting each ancestor's ActualLevel to the
    ''' rounded-up average of its direct children's ActualLevel values. A parent is always
    ''' recomputed before the grandparent, so each level averages values that are already up to
    ''' date.
    ''' </summary>
    Public Sub CalcTree(ByVal objNode As VisionNode)
        ' Holds the parent as a VisionNode. Parent is typed TreeNode, so assigning it here is an
        ' implicit cast.
        Dim objtempnode As VisionNode
        Dim intnodevalue As Integer
        ' The loop stops once it reaches a root node, whose Parent is Nothing. A root node on its
        ' own changes nothing.
        While objNode.Parent IsNot Nothing
            ' Reset for each step up, because the sum belongs to one parent only.
            intnodevalue = 0
            ' childnode is late-bound and read as a VisionNode, so every child of a parent must be
            ' a VisionNode.
            For Each childnode In objNode.Parent.Nodes
                intnodevalue = intnodevalue + childnode.ActualLevel
            Next
            ' Count is never zero here, because objNode is one of the parent's children. Example:
            ' children at 3, 4 and 4 give 11 / 3 = 3.67, which rounds up to 4. Equal children
            ' always give back that same value.
            intnodevalue = Math.Ceiling(intnodevalue / objNode.Parent.Nodes.Count)
            ' Example from setskillstree: raising Light under Simple from 0 to 1 gives Simple
            ' ceil(1/4) = 1. Fighting then gets ceil(1/4) = 1, with Simple at 1 and Martial,
            ' Exotic and Unarmed at 0. Base Level gets ceil(1/5) = 1. Because of the rounding up,
            ' one raised leaf lifts every ancestor to at least 1.
            objtempnode = objNode.Parent
            objtempnode.SetActualLevel(intnodevalue)
            ' objNode is ByVal, so moving it up the tree does not change the caller's variable.
            objNode = objNode.Parent
        End While
    End Sub


    ''' <summary>
    ''' Writes the whole tree to a fixed path with XmlSerializer, with no dialog.
    ''' SaveToolStripMenuItem_Click does the same for a chosen file.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myNodes As List(Of MyNode)
        Dim outFile As IO.StreamWriter
        Dim outSerializer As XmlSerializer
        ' The MyNode copy is what gets written, and VisionNode Text is rebuilt from it on load.
        myNodes = BuildMyNodes(Me.TreeView1.Nodes)
        outFile = New IO.StreamWriter("c:\TreeNodes.xml")
        ' The serializer is built for List(Of MyNode), so the file's root is the list and each
        ' entry is a MyNode with its nested Nodes.
        outSerializer = New XmlSerializer(myNodes.GetType())
        outSerializer.Serialize(outFile, myNodes)
        ' Close flushes the writer, and the file is only complete after it runs.
        outFile.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myNodes As List(Of MyNode)
        Dim treeNodes As List(Of VisionNode)
        Dim inFile As IO.StreamReader
        Dim inSerializer As XmlSerializer
        ' The reader is opened before the Try, so only errors raised while deserializing reach the
        ' message box below.
        inFile = New IO.StreamReader("c:\TreeNodes.xml")
        ' This empty list only gives its type to the serializer, and the result then replaces it.
        myNodes = New List(Of MyNode)
        inSerializer = New XmlSerializer(myNodes.GetType())
        ' Deserialize returns Object, which is cast to the list here. A file containing a DTD
        ' is refused, and no external resources are resolved.
        Try
            myNodes = inSerializer.Deserialize(XmlReader.Create(inFile, New XmlReaderSettings() With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing}))
        Catch ex As InvalidOperationException
            ' XmlSerializer reports XML that is malformed or does not match as
            ' InvalidOperationException. Exiting here leaves the current tree untouched, and
            ' Finally still closes the file.
            MsgBox(ex.Message)
            Exit Sub
        Finally
            inFile.Close()
        End Try
        ' The tree is cleared only after a successful read and then rebuilt from the MyNode list.
        Me.TreeView1.Nodes.Clear()
        treeNodes = BuildTreeNodes(myNodes)
        Me.TreeView1.Nodes.AddRange(treeNodes.ToArray)
        ' Expands every level so the loaded tree is shown in full.
        Me.TreeView1.ExpandAll()
    End Sub

    ''' <summary>
    ''' Adds a new root skill from TextBox3 to TextBox5. A root has no parent, so there is nothing
    ''' for CalcTree to average.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' All three fields are required, and TextBox4 and TextBox5 must be numbers because the
        ' constructor converts them to Integer.
        If Me.TextBox3.Text = "" Or Not IsNumeric(Me.TextBox4.Text) Or Not IsNumeric(Me.TextBox5.Text) Then
            MessageBox.Show("Please Complete All Fields", "Add Node", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

            ' TextBox4 and TextBox5 hold text but the VisionNode parameters are Integer, so "12"
            ' becomes 12 here. The IsNumeric checks above turn away text that cannot be converted.
            Me.TreeView1.Nodes.Add(New VisionNode(Me.TextBox3.Text, Me.TextBox4.Text, Me.TextBox5.Text))

    End Sub


    ''' <summary>
    ''' Writes the tree out as text in RichTextBox1, replacing what was there.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.RichTextBox1.Clear()
        ' Starting at level 0 means root lines get no marker.
        WriteNodesToRtb(Me.TreeView1.Nodes, 0)
    End Sub

    ''' <summary>
    ''' Writes one line per node, prefixed by charToAppend once per depth level. For example, a node
    ''' at depth 2 becomes "**Simple - 10 / 0".
    ''' </summary>
    Private Sub WriteNodesToRtb(ByVal nodes As TreeNodeCollection, _
                            ByVal level As Integer)
        Dim node As VisionNode
        ' The loop variable is a VisionNode, so each item is cast as it is read.
        For Each node In nodes
            ' The loop runs zero times when level is 0. At depth 3 it appends three markers,
            ' giving for example "***Light - 10 / 0".
            For i As Integer = 1 To level
                RichTextBox1.AppendText(charToAppend)

            Next
            RichTextBox1.AppendText(node.Text & vbCrLf)
            If node.Nodes.Count > 0 Then
                ' level + 1 carries the depth down, and siblings keep the same level.
                WriteNodesToRtb(node.Nodes, level + 1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds a child under the selected node. The fields are checked the same way as in Button3.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' GetNodeCount(True) counts nodes at every depth, so zero means the tree is empty.
        If Me.TreeView1.GetNodeCount(True) = 0 Or Me.TreeView1.SelectedNode Is Nothing Then
            Exit Sub
        End If

        ' Returning here leaves the tree unchanged when a field is empty or not numeric.
        If Me.TextBox3.Text = "" Or Not IsNumeric(Me.TextBox4.Text) Or Not IsNumeric(Me.TextBox5.Text) Then
            MessageBox.Show("Please Complete All Fields", "Add Node", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The new skill becomes a child of the selected node.
        Me.TreeView1.SelectedNode.Nodes.Add(New VisionNode(Me.TextBox3.Text, Me.TextBox4.Text, Me.TextBox5.Text))
        ' Only the selected branch is expanded, so the new child is visible. The parent's
        ' ActualLevel is not averaged again here, so it can differ from its children's average
        ' until a later CalcTree passes through this branch.
        Me.TreeView1.SelectedNode.ExpandAll()

    End Sub

    ''' <summary>
    ''' Raises the selected skill by one level. When CheckBox1 is checked the cost is charged to the
    ''' pool, and otherwise it is only added to the XP total.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        TreeView1.Update()

        Dim node As TreeNode
        Dim objcost As Object
        Dim objNode As VisionNode
        Dim intlevel As Object
        ' SelectedNode is a TreeNode, and this implicit cast assumes every node in TreeView1 is a
        ' VisionNode.
        Dim objSelectedNode As VisionNode = Me.TreeView1.SelectedNode

        If objSelectedNode Is Nothing Then
            Exit Sub
        End If

        ' Level counts from zero: a root is 0 and its children are 1.
        intlevel = Me.TreeView1.SelectedNode.Level

        ' Cost depends on tree depth. The base is 8 at depth 0, 4 at depth 1, 2 at depth 2 and 1
        ' deeper down, times (ActualLevel + 1). Example: a depth-1 skill at level 3 costs 4 + 3 *
        ' 4 = 16.
        Select Case intlevel
            Case 0
                objcost = 8 + (objSelectedNode.ActualLevel * 8)
            Case 1
                objcost = 4 + (objSelectedNode.ActualLevel * 4)
            Case 2
                objcost = 2 + (objSelectedNode.ActualLevel * 2)
            Case Else
                objcost = 1 + (objSelectedNode.ActualLevel * 1)
        End Select

        objNode = Me.TreeView1.SelectedNode

        If Me.TreeView1.GetNodeCount(True) = 0 Then
            MessageBox.Show("There are no skills", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' CheckBox1 switches between points mode, where TextBox1 is a pool that must cover the
        ' cost, and free mode, where only the XP total grows.
        If CheckBox1.Checked = True Then

            ' A pool that is not numeric stops the raise with a message, and nothing changes.
            If Not IsNumeric(Me.TextBox1.Text) Then
                MessageBox.Show("Please enter a number of points", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ElseIf Me.TextBox1.Text - objcost < 0 Then
                ' Example: a pool of 10 against a depth-1 skill at level 3 (cost 16) gives 10 - 16
                ' = -6, so the raise is refused. When none of the branches matches, such as a
                ' skill already at UserLevel, nothing happens and no message is shown.
                MessageBox.Show("Not enough points", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ElseIf objNode.UserLevel - objNode.ActualLevel > 0 And objNode.Nodes.Count = 0 Then


                ' CalcTree runs after the increment so that every ancestor's average includes the
                ' new value.
                objNode.SkillPlusOne()
                CalcTree(objNode)
                ' The text minus the numeric cost gives a number, which is written back as text.
                ' Example: a pool of 20 and a cost of 16 leave "4".
                Me.TextBox1.Text = Me.TextBox1.Text - objcost

            ' The points pool is locked once points have been spent. Button9 unlocks it again.
            Me.TextBox1.ReadOnly = True

                ' TextBox6 holds the running XP total. Under VB's + a numeric string is added as a
                ' number, which relies on Form1_Load having set it to 0.
                Me.TextBox6.Text = (Me.TextBox6.Text + objcost)

            ElseIf objNode.UserLevel - objNode.ActualLevel > 0 And objNode.Nodes.Count > 0 Then
                ' A group raise lifts every descendant but is charged once, at the selected node's
                ' cost. Only the selected node's room below UserLevel is checked.
                Dim listOfNodes As List(Of TreeNode) = Me.GetChildren(TreeView1.SelectedNode)


                ' GetChildren lists descendants parent-first. An inner descendant is raised when
                ' it is visited, but its own children come after it, and their CalcTree calls
                ' overwrite it with their average. So inner nodes end up averaged and only leaves
                ' keep the raw +1.
                For Each node In listOfNodes
                    ' Each TreeNode from GetChildren is cast to VisionNode here.
                    objNode = node
                    objNode.SkillPlusOne()
                    CalcTree(objNode)

                Next
                ' Charged once after the loop, at the cost worked out before any level changed.
                Me.TextBox1.Text = Me.TextBox1.Text - objcost

            Me.TextBox1.ReadOnly = True

                Me.TextBox6.Text = (Me.TextBox6.Text + objcost)

            End If

        ElseIf objNode.UserLevel - objNode.ActualLevel > 0 And objNode.Nodes.Count = 0 Then


            ' Free mode: the pool is not checked and nothing is deducted.
            objNode.SkillPlusOne()

            Me.TextBox6.Text = (Me.TextBox6.Text + objcost)

            ' Runs after the increment, so the ancestors average the new value.
            CalcTree(objNode)

        ElseIf objNode.UserLevel - objNode.ActualLevel > 0 And objNode.Nodes.Count > 0 Then
            ' Example: selecting Simple (depth 2) with four leaves at 0 raises each leaf to 1.
            ' Simple ends at ceil(4/4) = 1, and the XP total grows by 2 + 0 * 2 = 2.
            Dim listOfNodes As List(Of TreeNode) = Me.GetChildren(TreeView1.SelectedNode)


            For Each node In listOfNodes
                objNode = node
                objNode.SkillPlusOne()
                CalcTree(objNode)


            Next


            Me.TextBox1.ReadOnly = True

            Me.TextBox6.Text = (Me.TextBox6.Text + objcost)
        End If

        ' The cost is worked out again after the raise, so TextBox2 shows the price of the next
        ' step. For a group, the selected node's level here comes from CalcTree.
        Select Case intlevel
            Case 0
                objcost = 8 + (objSelectedNode.ActualLevel * 8)
            Case 1
                objcost = 4 + (objSelectedNode.ActualLevel * 4)
            Case 2
                objcost = 2 + (objSelectedNode.ActualLevel * 2)
            Case Else
                objcost = 1 + (objSelectedNode.ActualLevel * 1)
        End Select

        ' Example: a depth-2 skill raised from 0 to 1 shows 2 + 1 * 2 = 4 here.
        Me.TextBox2.Text = objcost
        TreeView1.EndUpdate()

    End Sub

    ''' <summary>
    ''' Removes the selected node together with its subtree. Its former ancestors keep their old
    ''' averages.
    ''' </summary>
    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.TreeView1.SelectedNode.Remove()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        ' Unlocks the points pool that the raise handlers lock.
        Me.TextBox1.ReadOnly = False
        ' The XP total goes back to 0 even when only one branch of the tree is reset.
        Me.TextBox6.Text = "0"

        Dim objNode As VisionNode

        ' The implicit cast to VisionNode happens before the Nothing check, and an empty selection
        ' gives Nothing here.
        objNode = Me.TreeView1.SelectedNode

        If Me.TreeView1.SelectedNode Is Nothing Then
            Exit Sub
        End If

        If Me.TreeView1.GetNodeCount(True) = 0 Then
            Exit Sub
        End If

        TreeView1.Update()

        ' A leaf is set to 0 and its ancestors are averaged again. For a group, every descendant
        ' is zeroed, and CalcTree then sets the selected node to 0 as the average of zeros.
        If objNode.Nodes.Count = 0 Then

            objNode.ResetSkill()
            ' CalcTree averages the ancestors again after the zero. Example: resetting the only
            ' raised leaf under Simple (1 of 4) gives Simple ceil(0/4) = 0.
            CalcTree(objNode)
            TreeView1.EndUpdate()

        ElseIf objNode.Nodes.Count > 0 Then
            ' Gets the descendants parent-first, so each is zeroed and then its ancestors are
            ' recomputed.
            Dim listOfNodes As List(Of TreeNode) = Me.GetChildren(TreeView1.SelectedNode)


            For Each node In listOfNodes
                objNode = node
                objNode.ResetSkill()
                CalcTree(objNode)
                TreeView1.EndUpdate()

            Next

        End If

        ' Shows 0 instead of the cost formula. Selecting a node again makes AfterSelect show the
        ' real next cost, for example 2 for a depth-2 skill at 0.
        Me.TextBox2.Text = "0"

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Loads a tree from an XML file chosen in OpenFD. The current tree is replaced only if the
    ''' file deserializes.
    ''' </summary>
    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        Dim FileName As String
        Dim MyDialog As DialogResult

        ' The dialog starts in the user's Documents folder.
        OpenFD.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        OpenFD.Title = "Open a Character Tree File"
        OpenFD.Filter = "XML Files(*.xml)|*.xml"
        ' ShowDialog blocks until the user closes the dialog.
        MyDialog = OpenFD.ShowDialog()

        ' Only Cancel is tested, so any other result goes on to load the file.
        If MyDialog = Windows.Forms.DialogResult.Cancel Then
            MsgBox("Cancel Button Clicked")
        Else
            FileName = OpenFD.FileName
            ' Shows the chosen path before loading.
            MsgBox(FileName)


            Dim myNodes As List(Of MyNode)
            Dim treeNodes As List(Of VisionNode)
            Dim inFile As IO.StreamReader
            Dim inSerializer As XmlSerializer
            ' The tree is cleared only once the file has been read, so a file that is not a skill
            ' tree leaves the tree as it was.
            inFile = New IO.StreamReader(OpenFD.FileName)
            ' This empty list only gives its type to the serializer.
            myNodes = New List(Of MyNode)
            inSerializer = New XmlSerializer(myNodes.GetType())
            Try
                ' Reads with the same XmlReaderSettings as Button2_Click.
                myNodes = inSerializer.Deserialize(XmlReader.Create(inFile, New XmlReaderSettings() With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing}))
            Catch ex As InvalidOperationException
                MsgBox(ex.Message)
                Exit Sub
            Finally
                inFile.Close()
            End Try
            Me.TreeView1.Nodes.Clear()
            ' Rebuilds the VisionNode tree from the MyNode list, keeping the saved order.
            treeNodes = BuildTreeNodes(myNodes)
            Me.TreeView1.Nodes.AddRange(treeNodes.ToArray)
            Me.TreeView1.ExpandAll()

        End If
    End Sub

    ''' <summary>
    ''' Saves the tree to a file chosen in SaveFD, as the same List(Of MyNode) XML that
    ''' LoadToolStripMenuItem_Click reads.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim FileName As String
        Dim MyDialog As DialogResult

        ' StreamWriter below replaces an existing file rather than appending, so the prompt is the
        ' only guard against overwriting.
        SaveFD.OverwritePrompt = True
        SaveFD.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        SaveFD.Title = "Save a Character Tree File"
        SaveFD.Filter = "XML Files(*.xml)|*.xml"
        ' The file is written only when the dialog returns something other than Cancel.
        MyDialog = SaveFD.ShowDialog()

        If MyDialog = Windows.Forms.DialogResult.Cancel Then
            MsgBox("Cancel Button Clicked")
        Else
            FileName = SaveFD.FileName
            MsgBox(FileName)

            Dim myNodes As List(Of MyNode)
            Dim outFile As IO.StreamWriter
            Dim outSerializer As XmlSerializer
            ' The tree is copied before the file is opened, so if a node cannot be cast to
            ' VisionNode, an existing file is left untouched.
            myNodes = BuildMyNodes(Me.TreeView1.Nodes)
            outFile = New IO.StreamWriter(FileName)
            outSerializer = New XmlSerializer(myNodes.GetType())
            outSerializer.Serialize(outFile, myNodes)
            ' Close flushes the XML to disk.
            outFile.Close()

        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected skill and everything under it. The guard does nothing when the tree is
    ''' empty or nothing is selected.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Me.TreeView1.GetNodeCount(True) = 0 Or Me.TreeView1.SelectedNode Is Nothing Then
            Exit Sub
        End If

        Me.TreeView1.SelectedNode.Remove()
    End Sub

    ''' <summary>
    ''' Loads the built-in tree with a single root, replacing the current one.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Me.TreeView1.Nodes.Clear()
        ' setskillstree addresses everything through Nodes(0), so the tree has to be empty first
        ' for its root to be that node.
        setskillstree()
        ' The XP total starts again with the new tree.
        Me.TextBox6.Text = "0"
    End Sub

    ''' <summary>
    ''' Clears only the text dump, not the tree.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

        Me.RichTextBox1.Clear()

    End Sub

    ''' <summary>
    ''' Applies the name and both levels from TextBox3 to TextBox5 to the selected node only. Its
    ''' descendants stay as they are.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim objNode As VisionNode

        objNode = Me.TreeView1.SelectedNode

        If Me.TreeView1.GetNodeCount(True) = 0 Then
            Exit Sub
        End If

        ' VB's Or evaluates every operand. Here that does no harm, because none of the TextBox
        ' checks uses objNode.
        If objNode Is Nothing Or Me.TextBox3.Text = "" Or Not IsNumeric(Me.TextBox4.Text) Or Not IsNumeric(Me.TextBox5.Text) Then
            MessageBox.Show("Select a Skill to edit", "Edit Node", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Each setter redraws the node's Text. Parent levels are not recomputed by this edit.
        objNode.SetSkillName(TextBox3.Text)
        ' The text is converted to Integer here, and IsNumeric above turns away text that cannot
        ' be converted.
        objNode.SetUserLevel(TextBox4.Text)
        objNode.SetActualLevel(TextBox5.Text)
        objNode.SetText()
        ' The fields are cleared after the edit, so a second click without a new selection shows
        ' the message.
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""

    End Sub

    ''' <summary>
    ''' Runs once when the form loads.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gives the XP total a numeric start, so the later + additions convert it to a number.
        Me.TextBox6.Text = 0
    End Sub


    ''' <summary>
    ''' Each line finds its parent by index among the nodes already added. Inserting or moving a
    ''' line shifts the indices used by every later line in that branch.
    ''' </summary>
    Sub setskillstree()

        ' The single root, Base Level, sits at Nodes(0) and every category hangs below it.
        ' Categories such as Fighting are therefore at depth 1 and cost 4 + ActualLevel * 4.
        Me.TreeView1.Nodes.Add(New VisionNode("Base Level", "10", "0"))
        ' Fighting is Nodes(0).Nodes(0). Magic, Faith, Covert and General become Nodes(1) to
        ' Nodes(4) as they are added.
        Me.TreeView1.Nodes(0).Nodes.Add(New VisionNode("Fighting", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Simple", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Light", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("1 Handed", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("2 Handed", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Ranged", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Martial", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Light", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("1 Handed", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("2 Handed", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Ranged", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Exotic", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(2).Nodes.Add(New VisionNode("Light", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(2).Nodes.Add(New VisionNode("1 Handed", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(2).Nodes.Add(New VisionNode("2 Handed", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(2).Nodes.Add(New VisionNode("Ranged", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Unarmed", "10", "0"))
        ' Magic is the second child added to Base Level, so the lines that follow reach it as
        ' Nodes(1).
        Me.TreeView1.Nodes(0).Nodes.Add(New VisionNode("Magic", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Spells", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Abjuration", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Conjuration", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Divination", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Evocation", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Illusion", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Necromany", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Transmutation", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Items", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(1).Nodes.Add(New VisionNode("Rod", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(1).Nodes.Add(New VisionNode("Staff", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(1).Nodes.Add(New VisionNode("Scroll", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(1).Nodes.Add(New VisionNode("Potions", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes.Add(New VisionNode("Faith", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes.Add(New VisionNode("Spells", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Air", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Animal", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Chaos", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Death", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Destruction", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Earth", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Evil", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Fire", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Good", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Healing", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Knowledge", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Law", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Luck", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Magic", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Plant", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Protection", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Strength", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Sun", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Travel", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Trickery", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Water", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes.Add(New VisionNode("Items", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(1).Nodes.Add(New VisionNode("Rod", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(1).Nodes.Add(New VisionNode("Staff", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(1).Nodes.Add(New VisionNode("Scroll", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(2).Nodes(1).Nodes.Add(New VisionNode("Potions", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes.Add(New VisionNode("Covert", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(3).Nodes.Add(New VisionNode("Stealth", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(3).Nodes(0).Nodes.Add(New VisionNode("Hide", "10", "0"))
        ' Urban and Wilderness sit at depth 4 under Hide, where the cost base is 1.
        Me.TreeView1.Nodes(0).Nodes(3).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Urban", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(3).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Wilderness", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(3).Nodes(0).Nodes.Add(New VisionNode("Move Quietly", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(3).Nodes.Add(New VisionNode("Thieving", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(3).Nodes(1).Nodes.Add(New VisionNode("Lock Pick", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(3).Nodes(1).Nodes.Add(New VisionNode("Pick Pocket", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(3).Nodes(1).Nodes.Add(New VisionNode("Sleight of Hand", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(3).Nodes.Add(New VisionNode("Disable Device/Trap", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(3).Nodes(2).Nodes.Add(New VisionNode("Magical", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(3).Nodes(2).Nodes.Add(New VisionNode("Non Magical", "10", "0"))
        ' General is Nodes(0).Nodes(4), and its groups Appraisal to Survival take indices 0 to 8
        ' in order.
        Me.TreeView1.Nodes(0).Nodes.Add(New VisionNode("General", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes.Add(New VisionNode("Appraisal", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(0).Nodes.Add(New VisionNode("Weapon", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(0).Nodes.Add(New VisionNode("Armour", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(0).Nodes.Add(New VisionNode("Misc", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes.Add(New VisionNode("Social", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(1).Nodes.Add(New VisionNode("Bluff", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(1).Nodes.Add(New VisionNode("Charm", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(1).Nodes.Add(New VisionNode("Intimidate", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(1).Nodes.Add(New VisionNode("Disguise", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes.Add(New VisionNode("Lore", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(2).Nodes.Add(New VisionNode("Animal", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(2).Nodes.Add(New VisionNode("Plant", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(2).Nodes.Add(New VisionNode("Religion", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(2).Nodes.Add(New VisionNode("History", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(2).Nodes.Add(New VisionNode("Weather", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(2).Nodes.Add(New VisionNode("Poison", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(2).Nodes.Add(New VisionNode("Sailing", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(2).Nodes.Add(New VisionNode("History", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes.Add(New VisionNode("Movement", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(3).Nodes.Add(New VisionNode("Acrobatics", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(3).Nodes.Add(New VisionNode("Swimming", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(3).Nodes.Add(New VisionNode("Riding", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(3).Nodes.Add(New VisionNode("Climbing", "10", "0"))
        ' Index 2 under Movement is Riding (Acrobatics 0, Swimming 1, Riding 2, Climbing 3), so
        ' Land and Air become children of Riding.
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(3).Nodes(2).Nodes.Add(New VisionNode("Land", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(3).Nodes(2).Nodes.Add(New VisionNode("Air", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes.Add(New VisionNode("Performance", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(4).Nodes.Add(New VisionNode("Instrument", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(4).Nodes.Add(New VisionNode("Singing", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(4).Nodes.Add(New VisionNode("Acting", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(4).Nodes.Add(New VisionNode("Arts", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes.Add(New VisionNode("Perception", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(5).Nodes.Add(New VisionNode("Search", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(5).Nodes.Add(New VisionNode("Taste", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(5).Nodes.Add(New VisionNode("Touch", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(5).Nodes.Add(New VisionNode("Hearing", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(5).Nodes.Add(New VisionNode("Smell", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes.Add(New VisionNode("Reading", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(6).Nodes.Add(New VisionNode("Decipher Script", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(6).Nodes.Add(New VisionNode("Modern Languages", "10", "0"))
        ' Index 1 under Reading is Modern Languages, added just above.
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(6).Nodes(1).Nodes.Add(New VisionNode("Language 1", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(6).Nodes(1).Nodes.Add(New VisionNode("Language 2", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(6).Nodes.Add(New VisionNode("Ancient languages", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(6).Nodes(2).Nodes.Add(New VisionNode("Language 1", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(6).Nodes(2).Nodes.Add(New VisionNode("Language 2", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes.Add(New VisionNode("Crafting", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(7).Nodes.Add(New VisionNode("Weapons", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(7).Nodes.Add(New VisionNode("Armour", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(7).Nodes.Add(New VisionNode("Misc", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes.Add(New VisionNode("Survival", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(8).Nodes.Add(New VisionNode("Environment 1", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(8).Nodes.Add(New VisionNode("Environment 2", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(4).Nodes(8).Nodes.Add(New VisionNode("Environment 3", "10", "0"))
        ' Expands every level before the view is scrolled back to the root.
        Me.TreeView1.ExpandAll()
        ' Scrolls the view back to the first root after ExpandAll.
        Me.TreeView1.Nodes(0).EnsureVisible()

    End Sub

    ''' <summary>
    ''' Runs after each selection change and assumes the selected node is a VisionNode.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        Dim intlevel As Object
        Dim objcost As Object
        Dim objNode As VisionNode

        ' The implicit cast from TreeNode to VisionNode happens here.
        objNode = Me.TreeView1.SelectedNode
        ' AfterSelect keeps the cost display and the edit fields in step with the chosen node.
        intlevel = Me.TreeView1.SelectedNode.Level
        Select Case intlevel
            Case 0
                objcost = 8 + (objNode.ActualLevel * 8)
            Case 1
                objcost = 4 + (objNode.ActualLevel * 4)
            Case 2
                objcost = 2 + (objNode.ActualLevel * 2)
            Case Else
                objcost = 1 + (objNode.ActualLevel * 1)
        End Select

        ' Example: a depth-1 skill at level 2 shows 4 + 2 * 4 = 12.
        Me.TextBox2.Text = objcost


        ' These fields are what Button3, Button6, Button20 and the edit handler read. Clicking
        ' Button6 without changing them adds a copy of the selected skill as its child.
        Me.TextBox3.Text = objNode.SkillName
        Me.TextBox4.Text = objNode.UserLevel
        Me.TextBox5.Text = objNode.ActualLevel
    End Sub

    ''' <summary>
    ''' Sets UserLevel and ActualLevel from TextBox4 and TextBox5, on the selected skill alone or on
    ''' the skill and its whole subtree.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click

        Dim objNode As VisionNode

        objNode = Me.TreeView1.SelectedNode

        ' TextBox3 is not checked, because this handler leaves the name unchanged.
        If Me.TreeView1.SelectedNode Is Nothing Or Not IsNumeric(Me.TextBox4.Text) Or Not IsNumeric(Me.TextBox5.Text) Then
            Exit Sub
        End If

        If Me.TreeView1.GetNodeCount(True) = 0 Then
            Exit Sub
        End If

        TreeView1.Update()

        If objNode.Nodes.Count = 0 Then

            ' The text boxes are converted to Integer here. Text that is not numeric was turned
            ' away above.
            objNode.SetUserLevel(Me.TextBox4.Text)
            objNode.SetActualLevel(Me.TextBox5.Text)
            ' The ancestors are averaged again to include the typed ActualLevel.
            CalcTree(objNode)
            TreeView1.EndUpdate()

        ElseIf objNode.Nodes.Count > 0 Then
            Dim listOfNodes As List(Of TreeNode) = Me.GetChildren(TreeView1.SelectedNode)
            ' The selected node is set first. Each descendant then gets the same values, and the
            ' CalcTree calls make every averaged ancestor in the branch equal to TextBox5's value.
            objNode.SetUserLevel(Me.TextBox4.Text)
            objNode.SetActualLevel(Me.TextBox5.Text)
            For Each node In listOfNodes
                objNode = node
                objNode.SetUserLevel(Me.TextBox4.Text)
                objNode.SetActualLevel(Me.TextBox5.Text)
                CalcTree(objNode)
                TreeView1.EndUpdate()
            Next
        End If

    End Sub

    ''' <summary>
    ''' Raises the selected skill straight to its UserLevel. It only works in free mode.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TreeView1.Update()

        Dim node As TreeNode
        Dim objcost As Object
        Dim objNode As VisionNode
        Dim intlevel As Object
        Dim intlevelstomax As Integer
        Dim objSelectedNode As VisionNode = Me.TreeView1.SelectedNode

        If objSelectedNode Is Nothing Then
            Exit Sub
        End If

        ' Level counts from zero and picks the cost base in the Select Case below.
        intlevel = Me.TreeView1.SelectedNode.Level
        ' The gap to UserLevel is taken from the selected node before anything changes. The same
        ' amount is then added to every descendant, whatever each one's own level is.
        intlevelstomax = (objSelectedNode.UserLevel - objSelectedNode.ActualLevel)

        Select Case intlevel
            Case 0
                objcost = 8 + (objSelectedNode.ActualLevel * 8)
            Case 1
                objcost = 4 + (objSelectedNode.ActualLevel * 4)
            Case 2
                objcost = 2 + (objSelectedNode.ActualLevel * 2)
            Case Else
                objcost = 1 + (objSelectedNode.ActualLevel * 1)
        End Select

        objNode = Me.TreeView1.SelectedNode

        If Me.TreeView1.GetNodeCount(True) = 0 Then
            MessageBox.Show("There are no skills", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Raising a skill to its maximum is refused while points are being used, because no points
        ' are deducted here.
        If CheckBox1.Checked = True Then
            MessageBox.Show("Unable to use this if allocating points", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            ' Example: a leaf at 3 with UserLevel 10 gets +7 and ends at 10.
            If objNode.UserLevel - objNode.ActualLevel > 0 And objNode.Nodes.Count = 0 Then
                
                objNode.SkillPlusX(intlevelstomax)
                ' Only a single-step cost is added to the total, even though the skill may jump
                ' several levels.
                Me.TextBox6.Text = (Me.TextBox6.Text + objcost)
                CalcTree(objNode)

            ElseIf objNode.UserLevel - objNode.ActualLevel > 0 And objNode.Nodes.Count > 0 Then
                Dim listOfNodes As List(Of TreeNode) = Me.GetChildren(TreeView1.SelectedNode)


                For Each node In listOfNodes
                    objNode = node
                    ' Example: Simple at 0 with UserLevel 10 gives +10 to each of its four leaves,
                    ' and the CalcTree calls leave Simple at ceil(40/4) = 10.
                    objNode.SkillPlusX(intlevelstomax)
                    CalcTree(objNode)

                Next
                Me.TextBox1.ReadOnly = True

                ' The amount added is the selected node's single-step cost from before the raise.
                Me.TextBox6.Text = (Me.TextBox6.Text + objcost)

            End If
        End If

        Select Case intlevel
            Case 0
                objcost = 8 + (objSelectedNode.ActualLevel * 8)
            Case 1
                objcost = 4 + (objSelectedNode.ActualLevel * 4)
            Case 2
                objcost = 2 + (objSelectedNode.ActualLevel * 2)
            Case Else
                objcost = 1 + (objSelectedNode.ActualLevel * 1)
        End Select

        ' Shows the single-step cost at the selected node's new level.
        Me.TextBox2.Text = objcost
        TreeView1.EndUpdate()

    End Sub

    ''' <summary>
    ''' Raises the selected skill by exactly 10, in free mode only. The room check below looks at
    ''' the selected node only.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        TreeView1.Update()

        Dim node As TreeNode
        Dim objcost As Object
        Dim objNode As VisionNode
        Dim intlevel As Object
        Dim objSelectedNode As VisionNode = Me.TreeView1.SelectedNode

        If objSelectedNode Is Nothing Then
            Exit Sub
        End If

        intlevel = Me.TreeView1.SelectedNode.Level

        Select Case intlevel
            Case 0
                objcost = 8 + (objSelectedNode.ActualLevel * 8)
            Case 1
                objcost = 4 + (objSelectedNode.ActualLevel * 4)
            Case 2
                objcost = 2 + (objSelectedNode.ActualLevel * 2)
            Case Else
                objcost = 1 + (objSelectedNode.ActualLevel * 1)
        End Select

        objNode = Me.TreeView1.SelectedNode

        If Me.TreeView1.GetNodeCount(True) = 0 Then
            MessageBox.Show("There are no skills", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If CheckBox1.Checked = True Then
            MessageBox.Show("Unable to use this if allocating points", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            ' +10 is refused unless the selected node has at least 10 levels of room below
            ' UserLevel.
            If objNode.UserLevel - objNode.ActualLevel < 10 Then
                MessageBox.Show("Unable to add 10", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If objNode.UserLevel - objNode.ActualLevel > 0 And objNode.Nodes.Count = 0 Then

                ' Example: a leaf at 0 with UserLevel 10 passes the check and becomes 10. A leaf
                ' at 1 is refused, because 10 - 1 = 9.
                objNode.SkillPlusX(10)
                Me.TextBox6.Text = (Me.TextBox6.Text + objcost)
                CalcTree(objNode)

            ElseIf objNode.UserLevel - objNode.ActualLevel > 0 And objNode.Nodes.Count > 0 Then
                Dim listOfNodes As List(Of TreeNode) = Me.GetChildren(TreeView1.SelectedNode)


                For Each node In listOfNodes
                    objNode = node
                    ' Each descendant gets +10 whatever its own room, and the selected node ends
                    ' up as their average.
                    objNode.SkillPlusX(10)
                    CalcTree(objNode)

                Next
                Me.TextBox1.ReadOnly = True

                ' The XP total grows by one single-step cost, not ten.
                Me.TextBox6.Text = (Me.TextBox6.Text + objcost)

            End If
        End If

        Select Case intlevel
            Case 0
                objcost = 8 + (objSelectedNode.ActualLevel * 8)
            Case 1
                objcost = 4 + (objSelectedNode.ActualLevel * 4)
            Case 2
                objcost = 2 + (objSelectedNode.ActualLevel * 2)
            Case Else
                objcost = 1 + (objSelectedNode.ActualLevel * 1)
        End Select

        Me.TextBox2.Text = objcost
        TreeView1.EndUpdate()
    End Sub


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Show is non-modal, so Form1 stays usable while the box is open.
        My.Forms.AboutBox1.Show()


    End Sub


    ''' <summary>
    ''' Loads a different tree with six roots instead of one. Its top categories sit at depth 0 and
    ''' cost 8 + ActualLevel * 8.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        ' Clearing first makes Nodes(0) to Nodes(5) refer to the six roots added below.
        Me.TreeView1.Nodes.Clear()
        Me.TreeView1.Nodes.Add(New VisionNode("Fighting", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes.Add(New VisionNode("Offensive", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Melee", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Sharp", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Blunt", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Unarmed", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Range", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Thrown", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Bow", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Projectile", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Ranged", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Special", "10", "0"))
        ' Defensive is the second child of Fighting, so the lines below reach it as
        ' Nodes(0).Nodes(1).
        Me.TreeView1.Nodes(0).Nodes.Add(New VisionNode("Defensive", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Dodging", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Range", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Melee", "10", "0"))
        Me.TreeView1.Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Parry", "10", "0"))
        ' Magic is the second root, so the lines below reach it as Nodes(1).
        Me.TreeView1.Nodes.Add(New VisionNode("Magic", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes.Add(New VisionNode("Spells", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Offensive", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Target", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Area", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Defensive", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Self", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Target", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Area", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Special", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes.Add(New VisionNode("Items", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(1).Nodes.Add(New VisionNode("Rod", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(1).Nodes.Add(New VisionNode("Staff", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(1).Nodes.Add(New VisionNode("Wand", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(1).Nodes.Add(New VisionNode("Potion", "10", "0"))
        Me.TreeView1.Nodes(1).Nodes(1).Nodes.Add(New VisionNode("Scroll", "10", "0"))
        Me.TreeView1.Nodes.Add(New VisionNode("Faith", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes.Add(New VisionNode("Spells", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Offensive", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Target", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Area", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Defensive", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Self", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Target", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Area", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(0).Nodes.Add(New VisionNode("Special", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes.Add(New VisionNode("Items", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(1).Nodes.Add(New VisionNode("Rod", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(1).Nodes.Add(New VisionNode("Staff", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(1).Nodes.Add(New VisionNode("Wand", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(1).Nodes.Add(New VisionNode("Potion", "10", "0"))
        Me.TreeView1.Nodes(2).Nodes(1).Nodes.Add(New VisionNode("Scroll", "10", "0"))
        Me.TreeView1.Nodes.Add(New VisionNode("Covert", "10", "0"))
        Me.TreeView1.Nodes(3).Nodes.Add(New VisionNode("Hiding", "10", "0"))
        Me.TreeView1.Nodes(3).Nodes.Add(New VisionNode("Stealth", "10", "0"))
        Me.TreeView1.Nodes(3).Nodes.Add(New VisionNode("Thieving", "10", "0"))
        ' Index 2 under Covert is Thieving (Hiding 0, Stealth 1).
        Me.TreeView1.Nodes(3).Nodes(2).Nodes.Add(New VisionNode("Sleight-of-hand", "10", "0"))
        Me.TreeView1.Nodes(3).Nodes(2).Nodes.Add(New VisionNode("Pickpocket", "10", "0"))
        Me.TreeView1.Nodes(3).Nodes(2).Nodes.Add(New VisionNode("Lockpick", "10", "0"))
        Me.TreeView1.Nodes.Add(New VisionNode("Mental", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes.Add(New VisionNode("Corporeal", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(0).Nodes.Add(New VisionNode("bio", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Self", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(0).Nodes(0).Nodes.Add(New VisionNode("Target", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(0).Nodes.Add(New VisionNode("Kinetic", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Self", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Target", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(0).Nodes(1).Nodes.Add(New VisionNode("Other", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes.Add(New VisionNode("Incorporeal", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(1).Nodes.Add(New VisionNode("Perception", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Visual", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Audio", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(1).Nodes(0).Nodes.Add(New VisionNode("Tactile", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(1).Nodes.Add(New VisionNode("Thoughts", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(1).Nodes(1).Nodes.Add(New VisionNode("Expressing", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(1).Nodes(1).Nodes.Add(New VisionNode("Perceiving", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(1).Nodes.Add(New VisionNode("Psi", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(1).Nodes(2).Nodes.Add(New VisionNode("Offensive", "10", "0"))
        Me.TreeView1.Nodes(4).Nodes(1).Nodes(2).Nodes.Add(New VisionNode("Defensive", "10", "0"))
        Me.TreeView1.Nodes.Add(New VisionNode("Occult", "10", "0"))
        Me.TreeView1.Nodes(5).Nodes.Add(New VisionNode("Methods", "10", "0"))
        Me.TreeView1.Nodes(5).Nodes(0).Nodes.Add(New VisionNode("Brewing", "10", "0"))
        Me.TreeView1.Nodes(5).Nodes(0).Nodes.Add(New VisionNode("Dancing", "10", "0"))
        Me.TreeView1.Nodes(5).Nodes(0).Nodes.Add(New VisionNode("Chanting", "10", "0"))
        Me.TreeView1.Nodes(5).Nodes.Add(New VisionNode("Spells", "10", "0"))
        Me.TreeView1.Nodes(5).Nodes(1).Nodes.Add(New VisionNode("Cursing", "10", "0"))
        Me.TreeView1.Nodes(5).Nodes(1).Nodes.Add(New VisionNode("Summoning", "10", "0"))
        Me.TreeView1.Nodes(5).Nodes(1).Nodes.Add(New VisionNode("Enchanting", "10", "0"))
        Me.TreeView1.Nodes(5).Nodes(1).Nodes.Add(New VisionNode("Charming", "10", "0"))
        Me.TreeView1.Nodes(5).Nodes(1).Nodes.Add(New VisionNode("Healing", "10", "0"))


        Me.TreeView1.ExpandAll()
        ' Scrolls the view back to the first root after ExpandAll.
        Me.TreeView1.Nodes(0).EnsureVisible()

    End Sub

End Class
