' Adds or edits one record in 证照管理, linked to a row in 人事档案, using the shared OLE DB connection
' FrmLogin.SystemCon. If ID is set before the form loads, Load reads that record and fills the
' controls; if it is empty, the form starts blank and BtnOK inserts a new row instead of updating.
' The employee is chosen through Frm人员选择, which sets 人事档案ID, and the image comes from a file
' dialog that stores its path. Cmd and Myreader are fields that every query handler reuses rather
' than locals. BtnOK sets DialogResult to OK only after the write succeeds.
Imports System.IO
Imports System.Data.OleDb

Public Class Frm证照管理
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' An empty string means a new record; any other value is the key of the row that Load reads
    ''' and BtnOK updates.
    ''' </summary>
    Friend ID As String
    ''' <summary>
    ''' Zero means no employee has been chosen, and BtnOK refuses to insert in that state.
    ''' </summary>
    Dim 人事档案ID As Integer = 0

    Private Sub Frm证照管理_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If ID <> "" Then
                ' Because of the inner join, a certificate whose 人事档案ID has no matching 人事档案 row
                ' returns nothing, so the controls stay blank while ID is still set.
                Cmd = New OleDbCommand("SELECT 证照管理.ID,证照管理.人事档案ID,证照管理.证照类型,证照管理.证照名称,证照管理.证照编号,证照管理.取得日期,证照管理.失效日期,证照管理.发证机构,证照管理.图片路径,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门 FROM 人事档案 INNER JOIN 证照管理 ON 人事档案.ID=证照管理.人事档案ID WHERE 证照管理.ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", ID)
                Myreader = Cmd.ExecuteReader
                Do While Myreader.Read
                    人事档案ID = Myreader("人事档案ID")
                    职员代码.Text = Myreader("职员代码").ToString()
                    职员姓名.Text = Myreader("职员姓名").ToString()
                    部门.Text = Myreader("部门").ToString()
                    证照类型.Text = Myreader("证照类型").ToString()
                    证照名称.Text = Myreader("证照名称").ToString()
                    证照编号.Text = Myreader("证照编号").ToString()
                    ' A null date leaves the picker unchecked, and BtnOK writes an unchecked
                    ' picker back as null.
                    If Not IsDBNull(Myreader("取得日期")) Then
                        取得日期.Checked = True
                        取得日期.Value = Myreader("取得日期")
                    End If
                    If Not IsDBNull(Myreader("失效日期")) Then
                        失效日期.Checked = True
                        失效日期.Value = Myreader("失效日期")
                    End If
                    发证机构.Text = Myreader("发证机构").ToString()
                    图片路径.Text = Myreader("图片路径").ToString()
                    ' The image is shown only when the stored path exists on this machine; a
                    ' missing file leaves the picture empty and raises no message.
                    If File.Exists(图片路径.Text) Then PictureBox1.BackgroundImage = Image.FromFile(图片路径.Text)
                Loop
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 图片路径_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 图片路径.ModalButtonClick
        Try
            Dim openfile As New OpenFileDialog
            openfile.RestoreDirectory = True
            openfile.Filter = "JPEG(*.jpg)|*.jpg|All files (*.*)|*.*"
            If openfile.ShowDialog() = Windows.Forms.DialogResult.OK And openfile.FileName.Length > 0 Then
                ' The previous image is disposed before it is replaced, so its file is not kept
                ' open.
                If PictureBox1.BackgroundImage IsNot Nothing Then PictureBox1.BackgroundImage.Dispose()
                PictureBox1.BackgroundImage = Image.FromFile(openfile.FileName)
                图片路径.Text = openfile.FileName
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 职员代码_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 职员代码.ModalButtonClick
        Try
            Using person As New Frm人员选择
            person.Multi = False
            If person.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '载入信息
                人事档案ID = person.C1FlexGrid1.Rows(person.C1FlexGrid1.RowSel).Item("ID")
                职员代码.Text = person.C1FlexGrid1.Rows(person.C1FlexGrid1.RowSel).Item("职员代码")
                部门.Text = person.C1FlexGrid1.Rows(person.C1FlexGrid1.RowSel).Item("部门")
                职员姓名.Text = person.C1FlexGrid1.Rows(person.C1FlexGrid1.RowSel).Item("职员姓名")
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 证照类型_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 证照类型.DropDown
        Try
            ' The list is cleared and reloaded on every drop-down, so changes to 基础资料 show up
            ' without reopening the form.
            sender.Items.Clear()
            Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
            ' The control's own name is the 选项卡 key, so this loads the 基础资料 rows whose 选项卡 is
            ' "证照类型", in 排序 order.
            Cmd.Parameters.AddWithValue("?", CStr(sender.name))
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                sender.Items.Add(Myreader("项目值"))
            Loop
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Each stays Nothing when its picker is unchecked, and the IsNullOrEmpty tests below turn
        ' that into DBNull.
        Dim 开始时间, 结束时间 As String
        Try
            If 取得日期.Checked Then
                开始时间 = 取得日期.Value.ToShortDateString
            End If
            If 失效日期.Checked Then
                结束时间 = 失效日期.Value.ToShortDateString
            End If
            If ID = "" Then
                ' Only a new record must have an employee; an update keeps the 人事档案ID that Load
                ' read.
                If 人事档案ID = 0 Then
                    MsgBox("请选择职员！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Cmd = New OleDbCommand("INSERT INTO 证照管理(人事档案ID,证照类型,证照名称,证照编号,取得日期,失效日期,发证机构,图片路径) VALUES (?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
            Else
                Cmd = New OleDbCommand("UPDATE 证照管理 SET 人事档案ID=?,证照类型=?,证照名称=?,证照编号=?,取得日期=?,失效日期=?,发证机构=?,图片路径=? WHERE ID=?", FrmLogin.SystemCon)
            End If
            ' OLE DB binds "?" by position, so these Add calls must follow the column order shared
            ' by the INSERT and the UPDATE, with ID last and only for the UPDATE's WHERE clause.
            Cmd.Parameters.AddWithValue("?", 人事档案ID)
            Cmd.Parameters.AddWithValue("?", 证照类型.Text)
            Cmd.Parameters.AddWithValue("?", 证照名称.Text)
            Cmd.Parameters.AddWithValue("?", 证照编号.Text)
            Cmd.Parameters.AddWithValue("?", If(String.IsNullOrEmpty(开始时间), CObj(DBNull.Value), 开始时间))
            Cmd.Parameters.AddWithValue("?", If(String.IsNullOrEmpty(结束时间), CObj(DBNull.Value), 结束时间))
            Cmd.Parameters.AddWithValue("?", 发证机构.Text)
            Cmd.Parameters.AddWithValue("?", 图片路径.Text)
            If ID <> "" Then
                Cmd.Parameters.AddWithValue("?", ID)
            End If
            Cmd.ExecuteNonQuery()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 证照编号_enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 证照编号.Enter, 证照名称.Enter, 发证机构.Enter
        Try
            ' Runs on entering 证照编号, 证照名称 or 发证机构 and passes the control's handle to
            ' FrmMdi.ChangeControlIme.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
