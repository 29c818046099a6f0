' Holds the shared state of a wage report form: OLE DB commands and readers for reading data,
' tables and a DataView for building and filtering the report, a FarPoint spread for display, a
' filter form, and page, font, alignment and pen settings for printing and preview.
Imports System.Data.OleDb
Imports C1.Win.C1Command
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm工资报表
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '定义报表
    Friend Dv1 As DataView  '在查询统计时对 Dv1 进行条件查询
    ''' <summary>
    ''' Both names share the trailing As clause, so cmd and cmd1 are each typed OleDbCommand.
    ''' </summary>
    Dim cmd, cmd1 As OleDbCommand
    Dim Myreader, Myreader1 As OleDbDataReader
    Private MyTable, RecodeTable, DvTable As DataTable '用于存放统计表的结构
    Friend DS1 As DataSet  '用户显示数据
    Dim cols As DataColumnCollection '对一个datatable 的所有列
    Dim MyCol As DataColumn     'datacolumn 为 datatable 的一列


    Friend FromDate, ToDate As Date '对某一种证件的输入输出的上下限时间
    Friend PageStyle As Boolean   ' 对页面的某一个属性进行检查，返回一个布尔值
    Friend TableName As String


    Private ActiveRecode As Int16
    '用于显示增减，异动表，并在某一记录中填上序号

    Private Flex As FpSpread

    Private RowSel As Integer = 0

    ' Filter
    Dim NewFilter As New Frm过滤


    ''' <summary>
    ''' With As New in a multi-name declaration, each of the three gets its own separate
    ''' StringFormat instance.
    ''' </summary>
    Private LeftAlign, RightAlign, CenterAlign As New StringFormat
    Private PageNo, ColBegin, RowBegin, LineHeight, LineSpace, SplitRow As Integer
    Private ColHeaderFont, ItemFont As Font
    Private NewPage As Boolean
    Private Frm打印预览 As Frm打印预览


    ''' <summary>
    ''' The width 0.25 is measured in the page unit of whichever Graphics draws with this pen.
    ''' </summary>
    Dim LinePen As New Pen(Color.Black, 0.25)

End Class
