' Holds the state of a report form built on a ribbon form: OleDb command, reader and adapter
' objects, tables and a view, filter and find dialogs, and page, font and pen values for printing.
' The constructor builds the designer layout, and Dispose releases designer components.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Web
Imports System.Drawing.Printing
Imports AxMSScriptControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm人事报表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Dim HasChange As Boolean
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Dim Adp As OleDbDataAdapter
    Friend MyTable As DataTable
    Friend DvTable As DataTable
    Dim DSTree As DataSet
    Friend Dv1 As DataView
    Dim Sub_TreeNode As String
    Dim Formula As String
    Private NewFilter As New Frm过滤

    Private Cols As DataColumnCollection
    Private MyCol As DataColumn

    Dim LeftAlign As New StringFormat
    Dim RightAlign As New StringFormat
    Dim CenterAlign As New StringFormat
    Dim PageNo, ColBegin, RowBegin As Integer
    Dim LineHeight As Integer
    Dim LineSpace As Integer
    Dim SplitRow As Integer
    Dim ColHeaderFont, ItemFont As Font
    Dim NewPage As Boolean 'True Start a New Page
    Dim Frm打印预览 As Frm打印预览
    Dim LinePen As New Pen(Color.Black, 0.25) '定义画笔
    Dim NewFind As New Frm查找和替换
    Dim FindRowIndex, FindColIndex As Short '当前查找到的行列
    Dim Find As Boolean

    ''' <summary>
    ''' The field initializers above, such as the two dialogs, the three StringFormat objects and
    ''' the pen, run before InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not during finalization, and only
        ' when the designer created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
