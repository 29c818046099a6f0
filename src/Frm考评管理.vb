' Edits one row of the 考评管理 table through the shared connection FrmLogin.SystemCon. When ID is set
' before the form loads, the load handler fills the controls and the hidden keys 人事档案ID and 考评人ID
' from a joined query. The two picker buttons overwrite those keys from the selected grid row.
' BtnOK writes everything back, with an INSERT when ID is empty and an UPDATE otherwise. Cmd and
' Myreader are fields reused by every handler, and each handler shows any exception in a message
' box.
Imports System.Data.OleDb
Public Class Frm考评管理
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Friend ID As String
    ''' <summary>
    ''' Stays 0 until a record is loaded or an evaluator is picked, and is saved as 0 in that case.
    ''' </summary>
    Dim 考评人ID As Integer = 0
    ''' <summary>
    ''' 0 means no employee has been chosen, and saving a new record is refused while it is 0.
    ''' </summary>
    Dim 人事档案ID As Integer = 0
    Private Sub FrmKPGL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If ID <> "" Then
                ' The INNER JOIN needs a matching employee row. The LEFT JOIN still returns the
                ' row when the evaluator is missing, leaving 考评人 and 批准部门 null.
                Cmd = New OleDbCommand("SELECT 考评管理.ID,考评管理.人事档案ID,考评管理.考评状态,考评管理.考评项目,考评管理.考评内容,考评管理.考评结果,考评管理.考评等级,考评管理.考评分数,考评管理.考评日期,考评管理.考评人ID,考评管理.备注,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门,人事档案_1.职员姓名 AS 考评人,人事档案_1.部门 AS 批准部门 FROM 人事档案 INNER JOIN (考评管理 LEFT JOIN 人事档案 AS 人事档案_1 ON 考评管理.考评人ID=人事档案_1.ID) ON 人事档案.ID=考评管理.人事档案ID WHERE 考评管理.ID=?", FrmLogin.SystemCon)
                ' A non-numeric ID makes CInt throw, and the Catch below reports it.
                Cmd.Parameters.AddWithValue("@ID", CInt(ID))
                Myreader = Cmd.ExecuteReader
                ' Filtering on the key gives at most one row. If there is none, the controls keep
                ' their defaults.
                While Myreader.Read
                    人事档案ID = Myreader("人事档案ID")
                    职员代码.Text = Myreader("职员代码")
                    职员姓名.Text = Myreader("职员姓名")
                    部门.Text = Myreader("部门")
                    考评项目.Text = Myreader("考评项目")
                    考评内容.Text = Myreader("考评内容")
                    考评结果.Text = Myreader("考评结果")
                    考评等级.Text = Myreader("考评等级")
                    考评分数.Text = Myreader("考评分数").ToString
                    考评状态.Text = Myreader("考评状态")
                    考评人ID = Myreader("考评人ID")
                    考评人.Text = Myreader("考评人").ToString
                    备注.Text = Myreader("备注")
                    ' The picker is checked only when a date is stored. An unchecked picker is
                    ' saved back as null.
                    If Not IsDBNull(Myreader("考评日期")) Then
                        考评日期.Checked = True
                        考评日期.Value = Myreader("考评日期")
                    End If
                End While
                ' Closing the reader frees the connection for the next command that reuses Cmd.
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ComboBox_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 考评状态.DropDown, 考评等级.DropDown
        Try
            ' The list is rebuilt on every drop-down, so it reflects the current rows in 基础资料.
            sender.Items.Clear()
            Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
            ' The control's own name is the 选项卡 key. For example, the 考评等级 box lists the rows
            ' whose 选项卡 is "考评等级", in 排序 order.
            Cmd.Parameters.AddWithValue("@选项卡", sender.name)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                sender.Items.Add(Myreader("项目值"))
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 职员代码_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 职员代码.ModalButtonClick
        Try
            ' Using disposes the picker only after its selected grid row has been read.
            Using Frm As New Frm人员选择
            Frm.Multi = False
            If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                人事档案ID = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("ID")
                职员代码.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("职员代码")
                部门.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("部门")
                职员姓名.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("职员姓名")
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            Dim 日期 As Object = DBNull.Value
            If 考评日期.Checked = True Then
                Dim 时间 As Date = 考评日期.Value
                日期 = 时间.Date
            End If
            If ID = "" Then
                If 人事档案ID = 0 Then
                    MsgBox("请选择职员！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Cmd = New OleDbCommand("INSERT INTO 考评管理(人事档案ID,考评项目,考评内容,考评结果,考评等级,考评分数,考评状态,考评人ID,考评日期,备注) VALUES (?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
            Else
                Cmd = New OleDbCommand("UPDATE 考评管理 SET 人事档案ID=?,考评项目=?,考评内容=?,考评结果=?,考评等级=?,考评分数=?,考评状态=?,考评人ID=?,考评日期=?,备注=? WHERE ID=?", FrmLogin.SystemCon)
            End If
            ' OleDb binds parameters by position, so these Adds must follow the order of the ?
            ' marks. ID is added last to match WHERE ID=? in the UPDATE.
            Cmd.Parameters.AddWithValue("@人事档案ID", 人事档案ID)
            Cmd.Parameters.AddWithValue("@考评项目", 考评项目.Text)
            Cmd.Parameters.AddWithValue("@考评内容", 考评内容.Text)
            Cmd.Parameters.AddWithValue("@考评结果", 考评结果.Text)
            Cmd.Parameters.AddWithValue("@考评等级", 考评等级.Text)
            ' An empty score is stored as null. Any other text is passed unconverted to the
            ' database.
            Cmd.Parameters.AddWithValue("@考评分数", IIf(考评分数.Text = "", DBNull.Value, 考评分数.Text))
            Cmd.Parameters.AddWithValue("@考评状态", 考评状态.Text)
            Cmd.Parameters.AddWithValue("@考评人ID", 考评人ID)
            ' The type is given explicitly because the value may be DBNull, from which
            ' AddWithValue cannot infer a date type.
            Cmd.Parameters.Add("@考评日期", OleDbType.Date).Value = 日期
            Cmd.Parameters.AddWithValue("@备注", 备注.Text)
            If ID <> "" Then
                Cmd.Parameters.AddWithValue("@ID", CInt(ID))
            End If
            Cmd.ExecuteNonQuery()
            ' Setting DialogResult closes a modally shown form and reports OK to the code that
            ' opened it.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 考评人_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 考评人.ModalButtonClick
        Try
            Using Frm As New Frm人员选择
            Frm.Multi = False
            If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                考评人ID = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("ID")
                考评人.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("职员姓名")
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub MyEnter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 备注.Enter, 考评内容.Enter, 考评结果.Enter, 考评项目.Enter
        Try
            ' Runs for the four free-text boxes on entry, passing the focused control's handle to
            ' FrmMdi.ChangeControlIme.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
