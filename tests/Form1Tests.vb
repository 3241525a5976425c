Imports System.IO
Imports Visions_of_the_Dragon

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds a new instance for each test, so every test starts from an empty Form1. Because of
''' the assembly attribute the tests run one at a time, so Answer only sees this test's dialogs.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Form1

    Public Sub New()
        ' Showing the form makes its controls visible, and PerformClick does nothing on a control
        ' that cannot be selected.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ' Selecting a node, as a click in the tree does, fills the fields and the cost.
    Private Function Pick(ByVal node As TreeNode) As Form1.VisionNode
        form.TreeView1.SelectedNode = node
        ' The return narrows a TreeNode to Form1.VisionNode, which fails at run time for a node of
        ' any other type.
        Return node
    End Function

    ''' <summary>
    ''' TextBox3, TextBox4 and TextBox5 hold the name, maximum and level that the add, edit and set
    ''' buttons read.
    ''' </summary>
    Private Sub Fill(ByVal name As String, ByVal max As String, ByVal initial As String)
        form.TextBox3.Text = name
        form.TextBox4.Text = max
        form.TextBox5.Text = initial
    End Sub

    ' New Tree without a parent, else Add Skill under the parent.
    Private Function Add(ByVal parent As TreeNode, ByVal name As String, ByVal max As String, ByVal initial As String) As Form1.VisionNode
        If parent Is Nothing Then
            Fill(name, max, initial)
            form.Button3.PerformClick()
            ' A new tree is appended, so it is the last top-level node.
            Return form.TreeView1.Nodes(form.TreeView1.Nodes.Count - 1)
        End If
        ' The parent is picked before Fill because selecting it loads its own values into the same
        ' fields.
        Pick(parent)
        Fill(name, max, initial)
        form.Button6.PerformClick()
        Return parent.Nodes(parent.Nodes.Count - 1)
    End Function

    ''' <summary>
    ''' Flattens depth-first, with each node's text before its descendants, which is the order the
    ''' assertions list.
    ''' </summary>
    Private Function Texts(ByVal nodes As TreeNodeCollection) As List(Of String)
        Dim result As New List(Of String)
        For Each node As TreeNode In nodes
            result.Add(node.Text)
            result.AddRange(Texts(node.Nodes))
        Next
        Return result
    End Function

    <Fact>
    Sub TemplatesReplaceTheTree()
        Add(Nothing, "Old", "10", "0")
        form.TextBox6.Text = "40"
        ' The template also resets TextBox6, which is why it was set to 40 first.
        form.Button10.PerformClick()
        Assert.Equal({"Base Level - 10 / 0"}, form.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal({"Fighting", "Magic", "Faith", "Covert", "General"}, form.TreeView1.Nodes(0).Nodes.Cast(Of Form1.VisionNode).Select(Function(n) n.SkillName))
        Assert.Equal("0", form.TextBox6.Text)

        form.Button13.PerformClick()
        Assert.Equal({"Fighting", "Magic", "Faith", "Covert", "Mental", "Occult"}, form.TreeView1.Nodes.Cast(Of Form1.VisionNode).Select(Function(n) n.SkillName))
        Assert.Equal("Sharp - 10 / 0", form.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes(0).Text)
    End Sub

    <Fact>
    Sub BuildsEditsAndDeletesSkills()
        Dim root = Add(Nothing, "Fighting", "10", "0")
        ' Nothing is selected after a top-level Add, so this Add Skill and the following delete
        ' are expected to leave the tree unchanged.
        Fill("Sword", "5", "3")
        form.Button6.PerformClick()
        form.Button5.PerformClick()
        Assert.Equal({"Select a Skill to edit"}, Answer(Sub() form.Button1.PerformClick()))
        Assert.Equal({"Fighting - 10 / 0"}, Texts(form.TreeView1.Nodes))

        Dim sword = Add(root, "Sword", "5", "3")
        Assert.Equal("Sword - 5 / 3", sword.Text)
        Assert.Same(root, sword.Parent)

        Pick(sword)
        ' The cost in TextBox2 is 16 for level 3 one level deep, against 12 for level 2 in the
        ' cost test.
        Assert.Equal({"Sword", "5", "3", "16"}, {form.TextBox3.Text, form.TextBox4.Text, form.TextBox5.Text, form.TextBox2.Text})

        Fill("Blade", "6", "2")
        ' The edit renames the selected node in place and then clears the fields.
        form.Button1.PerformClick()
        Assert.Equal("Blade - 6 / 2", sword.Text)
        Assert.Equal("", form.TextBox3.Text)

        form.Button5.PerformClick()
        Assert.Equal({"Fighting - 10 / 0"}, Texts(form.TreeView1.Nodes))
    End Sub

    <Fact>
    Sub RaisesSetsAndResetsWithParentsRecomputed()
        Dim root = Add(Nothing, "Fighting", "10", "0")
        Dim a = Add(root, "A", "20", "0")
        Dim b = Add(root, "B", "20", "0")

        Pick(a)
        ' A at 1 and B at 0 average 0.5, which rounds up to 1 for Fighting.
        form.Button7.PerformClick()
        Assert.Equal({"A - 20 / 1", "Fighting - 10 / 1", "4", "8"}, {a.Text, root.Text, form.TextBox6.Text, form.TextBox2.Text})

        ' A goes to 11, and the average of 11 and 0 is 5.5, which rounds up to 6.
        form.Button8.PerformClick()
        Assert.Equal({"A - 20 / 11", "Fighting - 10 / 6", "12"}, {a.Text, root.Text, form.TextBox6.Text})

        form.Button2.PerformClick()
        Assert.Equal({"A - 20 / 20", "Fighting - 10 / 10", "60"}, {a.Text, root.Text, form.TextBox6.Text})

        Pick(b)
        Fill("B", "30", "7")
        ' The set button writes both the maximum and the level, and Fighting becomes ceil((20 + 7)
        ' / 2) = 14.
        form.Button20.PerformClick()
        Assert.Equal({"B - 30 / 7", "Fighting - 10 / 14"}, {b.Text, root.Text})

        Pick(root)
        ' Resetting the root zeros the whole subtree but keeps each maximum, such as B's 30.
        form.Button9.PerformClick()
        Assert.Equal({"Fighting - 10 / 0", "A - 20 / 0", "B - 30 / 0"}, Texts(form.TreeView1.Nodes))
        Assert.Equal({"0", "0"}, {form.TextBox6.Text, form.TextBox2.Text})
    End Sub

    <Fact>
    Sub PointsPoolPaysForRaises()
        Dim skill = Add(Add(Nothing, "Fighting", "10", "0"), "Sword", "10", "0")
        ' With the checkbox on, raises are paid from the pool in TextBox1.
        form.CheckBox1.Checked = True
        Pick(skill)

        Assert.Equal({"Please enter a number of points"}, Answer(Sub() form.Button7.PerformClick()))
        form.TextBox1.Text = "ten"
        Assert.Equal({"Please enter a number of points"}, Answer(Sub() form.Button7.PerformClick()))
        form.TextBox1.Text = "10"
        ' The raise from 0 to 1 costs 4, which leaves 6 of 10, and the pool then locks.
        form.Button7.PerformClick()
        Assert.Equal({"Sword - 10 / 1", "6", "4"}, {skill.Text, form.TextBox1.Text, form.TextBox6.Text})
        Assert.True(form.TextBox1.ReadOnly)

        ' The refused raise changes neither the level nor the pool.
        Assert.Equal({"Not enough points"}, Answer(Sub() form.Button7.PerformClick()))
        Assert.Equal({"Sword - 10 / 1", "6"}, {skill.Text, form.TextBox1.Text})

        ' A reset unlocks the pool for a new amount.
        form.Button9.PerformClick()
        Assert.False(form.TextBox1.ReadOnly)
    End Sub

    <Fact>
    Sub WritesTheTreeAsTextAndClearsIt()
        Add(Add(Add(Nothing, "Fighting", "10", "0"), "Melee", "10", "0"), "Sharp", "10", "0")
        ' Each line is prefixed with one asterisk per level of depth.
        form.Button4.PerformClick()
        Assert.Equal({"Fighting - 10 / 0", "*Melee - 10 / 0", "**Sharp - 10 / 0"}, form.RichTextBox1.Lines.Take(3))
        form.Button11.PerformClick()
        Assert.Equal("", form.RichTextBox1.Text)
    End Sub

    <Fact>
    Sub SavesLoadsAndExits()
        form.Button13.PerformClick()
        Pick(form.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes(0))
        form.Button2.PerformClick()
        Dim saved = Texts(form.TreeView1.Nodes)
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")
        Try
            ' Answer types the path into the save dialog, and the path is then shown in a message
            ' box, which Answer records.
            Assert.Equal({file}, Answer(Sub() form.SaveToolStripMenuItem.PerformClick(), file))
            Assert.Contains("<skill>Sharp</skill>", IO.File.ReadAllText(file))

            ' The tree is replaced before loading, so the load must restore it.
            form.Button10.PerformClick()
            Assert.Equal({file}, Answer(Sub() form.LoadToolStripMenuItem.PerformClick(), file))
            Assert.Equal(saved, Texts(form.TreeView1.Nodes))
            Assert.Contains("Sharp - 10 / 10", saved)
        Finally
            ' The temp file is removed even when an assertion fails.
            IO.File.Delete(file)
        End Try

        form.ExitToolStripMenuItem.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Sub AboutShowsTitleAndVersion()
        form.AboutToolStripMenuItem.PerformClick()
        ' The About box is still open after the click returns, so it is not shown modally.
        Dim about = Application.OpenForms.OfType(Of AboutBox1).Single()
        Assert.Equal("About VisionsoftheDragon", about.Text)
        Assert.Equal("Version " & GetType(Form1).Assembly.GetName().Version.ToString(), about.LabelVersion.Text)
        about.OKButton.PerformClick()
        Assert.True(about.IsDisposed)
    End Sub

    ' The rules the jobs rest on.

    <Fact>
    Sub CostGrowsWithLevelAndFallsWithDepth()
        Dim costs As New List(Of String)
        Dim node As TreeNode = Nothing
        ' Each pass nests a level-2 skill under the previous one, giving 24, 12, 6 and 3, and then
        ' 3 again at depth 4.
        For depth = 0 To 4
            node = Add(node, "S" & depth, "10", "2")
            Pick(node)
            costs.Add(form.TextBox2.Text)
        Next
        Assert.Equal({"24", "12", "6", "3", "3"}, costs)
    End Sub

    <Fact>
    Sub ParentIsTheRoundedUpAverageUpToTheRoot()
        Dim root = Add(Nothing, "Root", "10", "0")
        Dim group = Add(root, "Group", "10", "0")
        Add(root, "Other", "10", "0")
        For Each level In {"3", "4", "4"}
            ' Each leaf is picked before Fill, since picking loads the leaf's own values into the
            ' fields.
            Pick(Add(group, "Leaf", "10", "0"))
            Fill("Leaf", "10", level)
            form.Button20.PerformClick()
        Next
        ' The leaves 3, 4 and 4 average 11 / 3 ≈ 3.67, which rounds up to 4 for Group, and Group 4
        ' with Other 0 gives Root 2.
        Assert.Equal({"Group - 10 / 4", "Root - 10 / 2"}, {group.Text, root.Text})
    End Sub

    <Fact>
    Sub GroupRaiseIsChargedOnce()
        Dim root = Add(Nothing, "Root", "10", "0")
        Add(root, "A", "10", "0")
        Add(root, "B", "10", "0")
        form.CheckBox1.Checked = True
        form.TextBox1.Text = "100"
        Pick(root)
        ' Raising the root raises every child too, but the pool is charged 8 only once, for 100 to
        ' 92.
        form.Button7.PerformClick()
        Assert.Equal({"Root - 10 / 1", "A - 10 / 1", "B - 10 / 1"}, Texts(form.TreeView1.Nodes))
        Assert.Equal({"92", "8"}, {form.TextBox1.Text, form.TextBox6.Text})
    End Sub

    <Fact>
    Sub RefusesRaisesItCannotMake()
        Dim skill = Add(Nothing, "Root", "10", "1")
        Pick(skill)
        ' Adding 10 to level 1 would pass the maximum of 10.
        Assert.Equal({"Unable to add 10"}, Answer(Sub() form.Button8.PerformClick()))

        form.CheckBox1.Checked = True
        ' Set to maximum and add 10 are both refused while the pool is in use.
        Assert.Equal({"Unable to use this if allocating points"}, Answer(Sub() form.Button2.PerformClick()))
        Assert.Equal({"Unable to use this if allocating points"}, Answer(Sub() form.Button8.PerformClick()))
        Assert.Equal("Root - 10 / 1", skill.Text)
    End Sub

    <Fact>
    Sub AsksForEveryField()
        ' An empty or non-numeric maximum or level is refused by both the New Tree and Add Skill
        ' buttons.
        Fill("Root", "", "0")
        Assert.Equal({"Please Complete All Fields"}, Answer(Sub() form.Button3.PerformClick()))
        Fill("Root", "ten", "0")
        Assert.Equal({"Please Complete All Fields"}, Answer(Sub() form.Button3.PerformClick()))
        Pick(Add(Nothing, "Root", "10", "0"))
        Fill("Child", "10", "")
        Assert.Equal({"Please Complete All Fields"}, Answer(Sub() form.Button6.PerformClick()))
        Fill("Child", "10", "one")
        Assert.Equal({"Please Complete All Fields"}, Answer(Sub() form.Button6.PerformClick()))
        Fill("Root", "x", "1")
        Assert.Equal({"Select a Skill to edit"}, Answer(Sub() form.Button1.PerformClick()))
        ' This click runs outside Answer, so it must return without showing any message box, and
        ' the tree must stay unchanged.
        form.Button20.PerformClick()
        Assert.Equal({"Root - 10 / 0"}, Texts(form.TreeView1.Nodes))
    End Sub

End Class
