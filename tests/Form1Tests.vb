''' <summary>
''' Exercises Form1's tree through xUnit facts, each opening a fresh form with ShowForm so Load has
''' filled the tree, then reaching it through Tree. The facts set Checked on nodes directly and read
''' back Checked and ImageIndex, so they depend on the form reacting to check changes. Image index 0
''' pairs with unchecked and 1 with checked. Each form is disposed by its Using block.
''' </summary>
Public Class Form1Tests

    ' Opens the form as Sub Main does, so that its Load handler fills the tree.
    Private Shared Function ShowForm() As Form1
        Dim objForm As New Form1
        objForm.Show()
        Return objForm
    End Function

    Private Shared Function Tree(ByVal form As Form1) As TreeView
        ' Assumes the TreeView is the form's first control; any other control there makes the cast
        ' throw InvalidCastException.
        Return CType(form.Controls(0), TreeView)
    End Function

    <Fact>
    Public Sub LoadFillsExpandedTreeAndImagesComeFromTheResource()
        Using objForm As Form1 = ShowForm()
            Dim objTree As TreeView = Tree(objForm)
            Assert.True(objTree.CheckBoxes)
            Assert.Equal(2, objTree.ImageList.Images.Count)
            Assert.Equal(5, objTree.Nodes.Count)
            ' Indices 0 to 4 map to the texts Parent 1 to Parent 5.
            For intParent As Integer = 0 To 4
                Dim objParent As TreeNode = objTree.Nodes(intParent)
                Assert.Equal("Parent " & (intParent + 1), objParent.Text)
                Assert.True(objParent.IsExpanded)
                Assert.Equal({"Child 1", "Child 2", "Child 3"}, From objChild As TreeNode In objParent.Nodes Select objChild.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub NodeIconFollowsItsOwnCheck()
        Using objForm As Form1 = ShowForm()
            Dim objChild As TreeNode = Tree(objForm).Nodes(0).Nodes(1)
            objChild.Checked = True
            Assert.Equal(1, objChild.ImageIndex)
            objChild.Checked = False
            Assert.Equal(0, objChild.ImageIndex)
        End Using
    End Sub

    <Fact>
    Public Sub ParentIsCheckedOnlyWhileAllItsChildrenAre()
        Using objForm As Form1 = ShowForm()
            Dim objParent As TreeNode = Tree(objForm).Nodes(2)
            ' Two of three children checked must still leave the parent unchecked.
            objParent.Nodes(0).Checked = True
            objParent.Nodes(1).Checked = True
            Assert.False(objParent.Checked)
            Assert.Equal(0, objParent.ImageIndex)

            objParent.Nodes(2).Checked = True
            Assert.True(objParent.Checked)
            Assert.Equal(1, objParent.ImageIndex)

            ' Clearing any one child must uncheck the parent again.
            objParent.Nodes(1).Checked = False
            Assert.False(objParent.Checked)
            Assert.Equal(0, objParent.ImageIndex)
        End Using
    End Sub

    <Fact>
    Public Sub CheckingRootNodeLeavesItsChildren()
        Using objForm As Form1 = ShowForm()
            Dim objParent As TreeNode = Tree(objForm).Nodes(4)
            ' Checking a root directly changes only its own icon and never pushes the check down
            ' to its children.
            objParent.Checked = True
            Assert.Equal(1, objParent.ImageIndex)
            Assert.All(objParent.Nodes.Cast(Of TreeNode)(), Sub(objChild) Assert.False(objChild.Checked))
        End Using
    End Sub

End Class
