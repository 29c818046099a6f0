' Edits one row of the 人员奖惩 table through the shared FrmLogin.SystemCon connection. When ID is
' non-empty, Load reads that row and fills the controls. The row is joined to 人事档案 twice: once for
' the employee and once, aliased, for the approver. Two picker buttons open Frm人员选择 and store the
' chosen keys in 人事档案ID and 批准人ID, while the text boxes only display names. BtnOK then runs an
' INSERT or an UPDATE with the same positional parameters and sets DialogResult to OK if it
' succeeds.
Imports System.Data.OleDb

Public Class Frm人员奖惩
    ''' <summary>
    ''' Load and the dropdown handler share Cmd and Myreader, and each closes the reader so later
    ''' commands can use the connection.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' When empty, BtnOK inserts a new row; otherwise it is the key that Load reads and the UPDATE
    ''' targets.
    ''' </summary>
    Friend ID As String
    Private 批准人ID As Integer = 0
    ''' <summary>
    ''' A value of 0 means no employee was chosen, and BtnOK refuses an insert in that case; if no
    ''' approver is picked, 批准人ID is saved as "0".
    ''' </summary>
    Private 人事档案ID As Integer = 0

    Private Sub FrmJCGL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If ID <> "" Then
                ' The LEFT JOIN keeps the row when it has no matching approver, leaving 批准人 and
                ' 批准部门 as DBNull, while the INNER JOIN returns nothing if the employee row is
                ' gone.
                Cmd = New OleDbCommand("SELECT 人员奖惩.ID,人员奖惩.人事档案ID,人员奖惩.奖惩类型,人员奖惩.奖惩内容,人员奖惩.奖惩级别,人员奖惩.奖惩原因,人员奖惩.奖惩日期,人员奖惩.奖励金额,人员奖惩.罚款金额,人员奖惩.撤消日期,人员奖惩.撤消原因,人员奖惩.批准人ID,人员奖惩.状态,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门,人事档案_1.职员姓名 AS 批准人,人事档案_1.部门 AS 批准部门 FROM 人事档案 INNER JOIN (人员奖惩 LEFT JOIN 人事档案 AS 人事档案_1 ON 人员奖惩.批准人ID=人事档案_1.ID) ON 人事档案.ID=人员奖惩.人事档案ID WHERE 人员奖惩.ID=?", FrmLogin.SystemCon)
                ' OleDb binds parameters by position, so the "?" name has no effect.
                Cmd.Parameters.AddWithValue("?", ID)
                Myreader = Cmd.ExecuteReader()
                ' If several rows matched, the controls would end up holding the last row's
                ' values.
                Do While Myreader.Read()
                    人事档案ID = Myreader("人事档案ID")
                    职员代码.Text = Myreader("职员代码").ToString
                    职员姓名.Text = Myreader("职员姓名").ToString
                    部门.Text = Myreader("部门").ToString
                    奖惩类型.Text = Myreader("奖惩类型").ToString
                    奖惩内容.Text = Myreader("奖惩内容").ToString
                    奖惩级别.Text = Myreader("奖惩级别").ToString
                    奖惩原因.Text = Myreader("奖惩原因").ToString
                    撤消原因.Text = Myreader("撤消原因").ToString
                    批准人ID = Myreader("批准人ID")
                    ' The fields above convert DBNull to empty text through ToString, whereas
                    ' these direct assignments need an explicit DBNull check.
                    If Not IsDBNull(Myreader("批准人")) Then
                        批准人.Text = Myreader("批准人")
                    End If
                    If Not IsDBNull(Myreader("批准部门")) Then
                        批准部门.Text = Myreader("批准部门")
                    End If
                    状态.Text = Myreader("状态").ToString
                    If Not IsDBNull(Myreader("奖励金额")) Then
                        奖励金额.Value = Myreader("奖励金额")
                    End If

                    If Not IsDBNull(Myreader("罚款金额")) Then
                        罚款金额.Value = Myreader("罚款金额")
                    End If
                    奖惩日期.Value = Myreader("奖惩日期")
                    ' Checking the box marks the date as present, and BtnOK saves it only while
                    ' the box stays checked.
                    If Not IsDBNull(Myreader("撤消日期")) Then
                        撤消日期.Checked = True
                        撤消日期.Value = Myreader("撤消日期")
                    End If
                Loop
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the reader when an exception skipped the Close inside the loop path.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
        End Try
    End Sub

    Private Sub 职员代码_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 职员代码.ModalButtonClick
        Try
            Using Frm As New Frm人员选择
            Frm.Multi = False
            If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                人事档案ID = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel)("ID")
                职员代码.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel)("职员代码")
                部门.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel)("部门")
                职员姓名.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel)("职员姓名")
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub 批准人_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 批准人.ModalButtonClick
        Try
            Using Frm As New Frm人员选择
            Frm.Multi = False
            If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                批准人ID = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel)("ID")
                批准人.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel)("职员姓名")
                批准部门.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel)("部门")
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub 奖惩级别_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 奖惩级别.DropDown
        Try
            ' The list is rebuilt each time it opens, using the control's Name as the 選项卡 filter,
            ' so a control named 奖惩级别 loads 基础资料 rows with that 选项卡, ordered by 排序.
            sender.Items.Clear()
            Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡='" & sender.name & "' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader()
            Do While Myreader.Read()
                sender.Items.Add(Myreader("项目值"))
            Loop
            Myreader.Close()
        Catch ex As Exception
            ' Closing the reader here too leaves the shared connection free for later commands.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim 奖惩日期值 As String
        ' The value stays Nothing while the box is unchecked, and 值或空 turns that into DBNull.
        Dim 撤消日期值 As String
        Try
            奖惩日期值 = 奖惩日期.Value.ToShortDateString()
            If 撤消日期.Checked = True Then
                撤消日期值 = 撤消日期.Value.ToShortDateString()
            End If
            If ID = "" Then
                ' Only new records require an employee; an update keeps the 人事档案ID that Load read.
                If 人事档案ID = 0 Then
                    MsgBox("请选择职员！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Cmd = New OleDbCommand("INSERT INTO 人员奖惩(人事档案ID,奖惩类型,奖惩内容,奖惩级别,奖惩原因,奖惩日期,奖励金额,罚款金额,撤消日期,撤消原因,批准人ID,状态) VALUES (?,?,?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
            Else
                Cmd = New OleDbCommand("UPDATE 人员奖惩 SET 人事档案ID=?,奖惩类型=?,奖惩内容=?,奖惩级别=?,奖惩原因=?,奖惩日期=?,奖励金额=?,罚款金额=?,撤消日期=?,撤消原因=?,批准人ID=?,状态=? WHERE ID=?", FrmLogin.SystemCon)
            End If
            ' These must follow the order of the ? marks in both statements, and the UPDATE adds
            ' ID last for its WHERE clause.
            Cmd.Parameters.AddWithValue("?", 人事档案ID.ToString)
            Cmd.Parameters.AddWithValue("?", 奖惩类型.Text)
            Cmd.Parameters.AddWithValue("?", 奖惩内容.Text)
            Cmd.Parameters.AddWithValue("?", 奖惩级别.Text)
            Cmd.Parameters.AddWithValue("?", 奖惩原因.Text)
            Cmd.Parameters.AddWithValue("?", 值或空(奖惩日期值))
            ' Empty amount text becomes NULL; for example "" is stored as DBNull and "150" is
            ' passed as the string "150".
            Cmd.Parameters.AddWithValue("?", 值或空(奖励金额.Text))
            Cmd.Parameters.AddWithValue("?", 值或空(罚款金额.Text))
            Cmd.Parameters.AddWithValue("?", 值或空(撤消日期值))
            Cmd.Parameters.AddWithValue("?", 撤消原因.Text)
            Cmd.Parameters.AddWithValue("?", 批准人ID.ToString)
            Cmd.Parameters.AddWithValue("?", 状态.Text)
            If ID <> "" Then
                Cmd.Parameters.AddWithValue("?", ID)
            End If
            Cmd.ExecuteNonQuery()
            ' Because the form is shown modally, setting DialogResult closes it and reports
            ' success to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns DBNull.Value for Nothing or "" so the column is stored as NULL rather than as empty
    ''' text, and passes any other text through unchanged.
    ''' </summary>
    Private Function 值或空(ByVal 值 As String) As Object
        If String.IsNullOrEmpty(值) Then
            Return DBNull.Value
        End If
        Return 值
    End Function
    ''' <summary>
    ''' One handler serves five text and amount controls, passing each control's window handle to
    ''' FrmMdi.ChangeControlIme when it gains focus.
    ''' </summary>
    Private Sub 奖励金额_enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 奖惩内容.Enter, 罚款金额.Enter, 奖励金额.Enter, 撤消原因.Enter, 奖惩原因.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
