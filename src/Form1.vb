Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' While True, AfterCheck does nothing, so CheckParent can set a parent's Checked without the
    ''' handler running for that parent.
    ''' </summary>
    Private _ignoreEvents As Boolean

    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intParentOrdinal As Integer
        Dim intChildOrdinal As Integer
        Dim objParentNode As TreeNode

        'Generate some dummy data in our TreeView control.
        For intParentOrdinal = 1 To 5
            objParentNode = Me.tvwPermissions.Nodes.Add("Parent " + intParentOrdinal.ToString)
            For intChildOrdinal = 1 To 3
                objParentNode.Nodes.Add("Child " + intChildOrdinal.ToString)
            Next
        Next


        Me.tvwPermissions.ExpandAll()

    End Sub

    Private Sub tvwPermissions_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwPermissions.AfterCheck

        'If we've left-clicked on a root node or a child node, do some tedious
        'icon maniuplation.
        If Not _ignoreEvents Then
            Try
                If e.Node.Checked Then
                    ' Image 1 marks a checked node and 0 an unchecked one. CheckParent uses the
                    ' same mapping.
                    e.Node.ImageIndex = 1
                Else
                    e.Node.ImageIndex = 0
                End If

                'If we've just selected a child node, try to check it's
                'parent's state.
                If Not e.Node.Parent Is Nothing Then
                    ' Only a parent's checked state follows its children. Checking a parent does
                    ' not change its children.
                    CheckParent(e.Node)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try
        End If

    End Sub

    Private Sub CheckParent(ByVal node As TreeNode)
        Dim objNode As TreeNode
        Dim objParent As TreeNode
        Dim blnAllChecked As Boolean = False

        'Get our two nodes (node passed to us is the child, objParent is the parent)
        objParent = node.Parent

        'Loop though the parent's child nodes to check for at least one node not checked.
        For Each objNode In objParent.Nodes
            If Not objNode.Checked Then
                blnAllChecked = False
                Exit For
            Else
                ' Stays True only if every child is checked. Starting from False means a parent
                ' with no children would count as unchecked.
                blnAllChecked = True
            End If
        Next

        'Sync up the parent with the collective checked state of its children.
        _ignoreEvents = True
        If blnAllChecked Then
            objParent.ImageIndex = 1
            ' Setting Checked raises AfterCheck for the parent. The handler skips it because of
            ' _ignoreEvents, which is why ImageIndex is set here by hand.
            objParent.Checked = True
        Else
            objParent.ImageIndex = 0
            objParent.Checked = False
        End If
        _ignoreEvents = False

    End Sub

End Class
