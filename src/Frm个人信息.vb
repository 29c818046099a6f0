' Declares the ribbon form's controls (two flex grids, command links and commands, buttons, a
' script control, an image list) plus its working state: a change flag, a database command and
' reader, and a spread object. The constructor runs InitializeComponent, and Dispose frees the
' components container before the base form cleans up.
Imports System
Imports C1.Win.C1Chart
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports C1.Win

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm个人信息
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, so managed components are left
        ' alone; components may also be Nothing if no container was made.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in every case, whether or not components existed.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new control to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C1CommandLink19 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents AxScriptControl1 As AxMSScriptControl.AxScriptControl
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 人事项目公式 As C1.Win.C1Command.C1Command
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnNew1 As C1.Win.C1Input.C1Button
    Friend WithEvents BtnNew2 As C1.Win.C1Input.C1Button
    Friend WithEvents BtnDel2 As C1.Win.C1Input.C1Button
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 生成职员档案表 As C1.Win.C1Command.C1Command
    Friend WithEvents C1FlexGrid2 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents 相片 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink18 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    Private HasChange As Boolean  '判断数据有没有改动
    Private Cmd As OleDb.OleDbCommand   '数据库查询语句

    Private Myreader As OleDb.OleDbDataReader
    Private OldNumber As String  '判断增加或保存
    Private MyNO As Integer
    Private BMName As String
    Private Formula As String
    ''' <summary>
    ''' Only FpSheet is created with the form; the other fields start as Nothing, zero or False.
    ''' </summary>
    Private FpSheet As New FpSpread
End Class
