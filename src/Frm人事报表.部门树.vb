' Builds the department tree for the personnel report form and opens the column-property dialog,
' reloading field settings when it is confirmed. The tree is filled recursively from the first
' table of DSTree, matching each row's parent code to a node's department code.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports C1.Win.C1Ribbon
Imports System.Object
Imports Microsoft.Office
Imports System.Drawing.Printing
Imports C1.C1Excel
Imports System.Drawing
Imports System.Data
Imports stdole

Partial Public Class Frm人事报表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' 列属性，用于打开设计器，进行列属性设定
    ''' </summary>
    Private Sub 列属性_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 列属性.Click
        Try

            Dim frmTmp As New Frm列属性
            frmTmp.Text = Me.Text
            ' FieldSet runs only when the dialog returns OK, so a cancelled dialog leaves the
            ' columns unchanged.
            If frmTmp.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FieldSet()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
#Region "部门TreeView加载"
    Private Sub AddTree(ByVal ParentID As String, ByVal pNode As TreeNode)
        Try
            Dim dvTree As New DataView(DSTree.Tables(0))
            ' Single quotes are doubled so a code like A'B becomes A''B and stays a valid
            ' RowFilter literal.
            dvTree.RowFilter = "上级代码 ='" & Replace(ParentID, "'", "''") & "'"
            Dim drRowView As DataRowView
            Dim pNode1 As TreeNode
            For Each drRowView In dvTree
                ' Nothing marks the top level, whose departments are added under TreeView1's first
                ' root node, which must already exist.
                If pNode Is Nothing Then
                    pNode1 = TreeView1.Nodes(0).Nodes.Add(Nothing, drRowView("部门名称"), 1, 2)
                    AddTree(drRowView("部门代码"), pNode1)
                Else
                    pNode1 = pNode.Nodes.Add(Nothing, drRowView("部门名称"), 1, 2)
                    ' A node gets image 0 once it has a child, while leaf departments keep images
                    ' 1 and 2.
                    pNode.ImageIndex = 0
                    pNode.SelectedImageIndex = 0
                    AddTree(drRowView("部门代码"), pNode1)
                End If
                ' EnsureVisible expands the ancestors, so every added department shows expanded.
                pNode1.EnsureVisible()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region



End Class
