''' <summary>
''' Rebuilds the tree with one checkbox root and a child per hinge, keyed and labelled by keyP,
''' using image 1 for checked hinges and 2 otherwise, and clears the dirty flag only when every
''' hinge is checked.
''' </summary>
Module modTreeViewTools

    Public Sub PopulateMPRotTreeView(ByRef Hinges As List(Of clsHingeProperty), TreeView As TreeView, ByRef bolMRotIsDirty As Boolean)
        Dim bolRemoveAllLines As Boolean = True

        TreeView.Nodes.Clear()
        TreeView.CheckBoxes = True

        Dim node As New TreeNode("M-θ-P", 0, 0)

        For Each h In Hinges
            If h.checkHinge Then
                node.Nodes.Add(h.keyP, h.keyP, 1, 1)
            Else
                node.Nodes.Add(h.keyP, h.keyP, 2, 2)
                bolRemoveAllLines = False
            End If

        Next

        ' Without this, an empty hinge list would clear the dirty flag.
        If Hinges.Count = 0 Then bolRemoveAllLines = False

        TreeView.Nodes.Add(node)
        TreeView.ExpandAll()

        If bolRemoveAllLines Then bolMRotIsDirty = False

    End Sub

End Module
