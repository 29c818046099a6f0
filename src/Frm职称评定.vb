' Loads, edits and saves one row of the 职称评定 table, which links to a 人事档案 row through 人事档案ID. On
' load, a non-empty ID fills the controls from a join of both tables. Choosing an employee in
' Frm人员选择 sets 人事档案ID and the shown employee fields. BtnOK_Click then writes the controls back
' with an INSERT when ID is empty, or an UPDATE otherwise. All commands run on the shared
' FrmLogin.SystemCon connection.
Imports System.Data.OleDb
Imports System.windows.forms
Imports C1.Win.C1Ribbon
Imports Microsoft.VisualBasic

Public Class Frm职称评定
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' An empty string means a new record. Any other value is parsed with CInt as the key of the
    ''' row to edit.
    ''' </summary>
    Friend ID As String
    ''' <summary>
    ''' Zero means no employee is chosen yet, and saving a new record is refused while it stays
    ''' zero.
    ''' </summary>
    Dim 人事档案ID As Integer = 0

    Private Sub FrmZCPDXX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            聘用部门.DropDownFormClassName = Application.ProductName & ".DropDownForm"
            ' Only edit mode reads from the database. A new record starts with blank controls.
            If ID <> "" Then
                Cmd = New OleDbCommand("SELECT 职称评定.ID,职称评定.人事档案ID,职称评定.取得日期,职称评定.取得方式,职称评定.职称,职称评定.聘用岗位,职称评定.聘用部门,职称评定.职称外语,职称评定.职称外语取得日期,职称评定.职称电脑,职称评定.职称电脑取得日期,职称评定.聘用起始日期,职称评定.聘用终止日期,职称评定.备注,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门 FROM 人事档案 INNER JOIN 职称评定 ON 人事档案.ID=职称评定.人事档案ID WHERE 职称评定.ID=?", FrmLogin.SystemCon)
                ' OleDb binds ? placeholders by position, so the parameter name here is ignored.
                Cmd.Parameters.AddWithValue("@ID", CInt(ID))
                Myreader = Cmd.ExecuteReader
                ' If no row matches, the controls stay blank and 人事档案ID stays 0.
                While Myreader.Read
                    人事档案ID = Myreader("人事档案ID")
                    职员代码.Text = Myreader("职员代码")
                    职员姓名.Text = Myreader("职员姓名")
                    部门.Text = Myreader("部门")
                    取得方式.Text = Myreader("取得方式")
                    职称.Text = Myreader("职称")
                    岗位.Text = Myreader("聘用岗位")
                    职称外语.Text = Myreader("职称外语")
                    职称电脑.Text = Myreader("职称电脑")
                    聘用部门.Text = Myreader("聘用部门")
                    备注.Text = Myreader("备注")
                    ' A null date leaves its picker unchecked, and BtnOK_Click turns an unchecked
                    ' picker back into DBNull. The same rule applies to each date below.
                    If IsDBNull(Myreader("取得日期")) = False Then
                        取得日期.Checked = True
                        取得日期.Value = CDate(Myreader("取得日期"))
                    End If
                    If IsDBNull(Myreader("职称外语取得日期")) = False Then
                        职称外语取得日期.Checked = True
                        职称外语取得日期.Value = CDate(Myreader("职称外语取得日期"))
                    End If
                    If IsDBNull(Myreader("职称电脑取得日期")) = False Then
                        职称电脑取得日期.Checked = True
                        职称电脑取得日期.Value = CDate(Myreader("职称电脑取得日期"))
                    End If
                    If IsDBNull(Myreader("聘用起始日期")) = False Then
                        聘用起始日期.Checked = True
                        聘用起始日期.Value = CDate(Myreader("聘用起始日期"))
                    End If
                    If IsDBNull(Myreader("聘用终止日期")) = False Then
                        聘用终止日期.Checked = True
                        聘用终止日期.Value = CDate(Myreader("聘用终止日期"))
                    End If
                End While
                ' Closing the reader frees the shared connection for the next command.
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves five combo boxes. Each time a list drops down, it is refilled from 基础资料
    ''' rows whose 选项卡 equals the control's Name, in 排序 order, so each control name must match a 选项卡
    ''' value.
    ''' </summary>
    Private Sub ComboBox_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles 职称.DropDown, 取得方式.DropDown, 岗位.DropDown, 职称电脑.DropDown, 职称外语.DropDown
        Try
            ' The list is cleared first so that repeated drop-downs don't pile up duplicate items.
            sender.Items.Clear()
            Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡='" & sender.name & "' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                sender.Items.Add(Myreader("项目值"))
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the picker in single-selection mode. Only an OK result changes the chosen employee.
    ''' </summary>
    Private Sub 职员代码_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 职员代码.ModalButtonClick
        Try
            Using F As New Frm人员选择
            F.Multi = False
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                人事档案ID = F.C1FlexGrid1.Rows(F.C1FlexGrid1.RowSel).Item("ID")
                职员代码.Text = F.C1FlexGrid1.Rows(F.C1FlexGrid1.RowSel).Item("职员代码")
                部门.Text = F.C1FlexGrid1.Rows(F.C1FlexGrid1.RowSel).Item("部门")
                职员姓名.Text = F.C1FlexGrid1.Rows(F.C1FlexGrid1.RowSel).Item("职员姓名")
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' Each date starts as DBNull, and only a checked picker replaces it. Taking .Date
            ' drops the time of day, so only the date part is stored.
            Dim 取得日期赋值 As Object = DBNull.Value, 聘用起始日期赋值 As Object = DBNull.Value, 聘用终止日期赋值 As Object = DBNull.Value, 职称外语取得日期赋值 As Object = DBNull.Value, 职称电脑取得日期赋值 As Object = DBNull.Value
            If 取得日期.Checked Then 取得日期赋值 = 取得日期.Value.Date
            If 聘用起始日期.Checked Then 聘用起始日期赋值 = 聘用起始日期.Value.Date
            If 聘用终止日期.Checked Then 聘用终止日期赋值 = 聘用终止日期.Value.Date
            If 职称外语取得日期.Checked Then 职称外语取得日期赋值 = 职称外语取得日期.Value.Date
            If 职称电脑取得日期.Checked Then 职称电脑取得日期赋值 = 职称电脑取得日期.Value.Date
            If ID = "" Then
                ' Only a new record is checked here. An edited record keeps the 人事档案ID loaded with
                ' it.
                If 人事档案ID = 0 Then
                    MsgBox("请选择职员！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Cmd = New OleDbCommand("INSERT INTO 职称评定(人事档案ID,取得日期,取得方式,职称,聘用岗位,职称外语,职称外语取得日期,职称电脑,职称电脑取得日期,聘用部门,聘用起始日期,聘用终止日期,备注) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
            Else
                Cmd = New OleDbCommand("UPDATE 职称评定 SET 人事档案ID=?,取得日期=?,取得方式=?,职称=?,聘用岗位=?,职称外语=?,职称外语取得日期=?,职称电脑=?,职称电脑取得日期=?,聘用部门=?,聘用起始日期=?,聘用终止日期=?,备注=? WHERE ID=?", FrmLogin.SystemCon)
            End If
            ' Parameters must follow the placeholder order: 13 shared values in column order, plus
            ' ID last for the UPDATE's WHERE clause, 14 in all.
            Cmd.Parameters.AddWithValue("@人事档案ID", 人事档案ID)
            ' Date parameters are typed explicitly because a DBNull value alone carries no type.
            Cmd.Parameters.Add("@取得日期", OleDbType.Date).Value = 取得日期赋值
            Cmd.Parameters.AddWithValue("@取得方式", 取得方式.Text)
            Cmd.Parameters.AddWithValue("@职称", 职称.Text)
            Cmd.Parameters.AddWithValue("@聘用岗位", 岗位.Text)
            Cmd.Parameters.AddWithValue("@职称外语", 职称外语.Text)
            Cmd.Parameters.Add("@职称外语取得日期", OleDbType.Date).Value = 职称外语取得日期赋值
            Cmd.Parameters.AddWithValue("@职称电脑", 职称电脑.Text)
            Cmd.Parameters.Add("@职称电脑取得日期", OleDbType.Date).Value = 职称电脑取得日期赋值
            Cmd.Parameters.AddWithValue("@聘用部门", 聘用部门.Text)
            Cmd.Parameters.Add("@聘用起始日期", OleDbType.Date).Value = 聘用起始日期赋值
            Cmd.Parameters.Add("@聘用终止日期", OleDbType.Date).Value = 聘用终止日期赋值
            Cmd.Parameters.AddWithValue("@备注", 备注.Text)
            If ID <> "" Then Cmd.Parameters.AddWithValue("@ID", CInt(ID))

            Cmd.ExecuteNonQuery()
            ' Setting DialogResult closes the dialog and reports success. On an exception it stays
            ' unset, so the form stays open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 备注_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 备注.Enter
        Try
            ' On entering the remarks box, its window handle is passed to FrmMdi.ChangeControlIme.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
