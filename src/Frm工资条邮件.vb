Imports System.Data.OleDb
''' <summary>
''' Stores and edits a set of mail-sending settings for pay slips in the table 工资条邮件, using the
''' shared FrmLogin.SystemCon connection. On load, the form creates that table if it is absent. It
''' then fills the 邮件项目 list with column names configured for 人事档案 and copies any saved settings
''' into the controls. The OK handler checks the inputs, inserts a row when the table is empty or
''' otherwise updates it, and then closes with DialogResult.OK. The form-level Cmd and Myreader
''' fields are reused by every step, and each reader is closed before the next command runs on the
''' connection.
''' </summary>
Public Class Frm工资条邮件
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader


    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If 发件人.Text = "" Then
                If MsgBox("发件人为空，是否继续？", vbOKCancel + vbInformation) = vbCancel Then Exit Sub
            End If
            If 邮件主题.Text = "" Then
                If MsgBox("邮件主题为空，是否继续？", vbOKCancel + vbInformation) = vbCancel Then Exit Sub
            End If
            ' Sender and subject only ask for confirmation, but server and port block saving;
            ' account and password block saving only when authentication is checked.
            If 邮件服务器.Text = "" Then MsgBox("邮件服务器不能为空！", vbExclamation) : Exit Sub
            If 账号.Text = "" And 身份验证.Checked = True Then MsgBox("账号不能为空！", vbExclamation) : Exit Sub
            If 密码.Text = "" And 身份验证.Checked = True Then MsgBox("密码不能为空！", vbExclamation) : Exit Sub
            If 端口.Text = "" Then MsgBox("端口不能为空！", vbExclamation) : Exit Sub
            Cmd = New OleDbCommand("SELECT * FROM 工资条邮件", FrmLogin.SystemCon)
            ' ExecuteScalar returns Nothing when the table has no rows, which selects INSERT.
            ' Otherwise the UPDATE, having no WHERE clause, rewrites every existing row.
            If IsNothing(Cmd.ExecuteScalar) Then
                Cmd = New OleDbCommand("INSERT INTO 工资条邮件(发件人,邮件主题,邮件服务器,账号,密码,端口,邮件项目,身份验证,安全连接) VALUES (?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
            Else
                Cmd = New OleDbCommand("UPDATE 工资条邮件 SET 发件人=?,邮件主题=?,邮件服务器=?,账号=?,密码=?,端口=?,邮件项目=?,身份验证=?,安全连接=?", FrmLogin.SystemCon)
            End If
            ' OleDb binds parameters by position, so the order of these calls must match the order
            ' of the question marks in both statements.
            Cmd.Parameters.AddWithValue("@p1", 发件人.Text)
            Cmd.Parameters.AddWithValue("@p2", 邮件主题.Text)
            Cmd.Parameters.AddWithValue("@p3", 邮件服务器.Text)
            Cmd.Parameters.AddWithValue("@p4", 账号.Text)
            Cmd.Parameters.AddWithValue("@p5", 密码.Text)
            Cmd.Parameters.AddWithValue("@p6", 端口.Text)
            Cmd.Parameters.AddWithValue("@p7", 邮件项目.Text)
            ' CInt turns True into -1 and False into 0 for the BIT column.
            Cmd.Parameters.AddWithValue("@p8", CInt(身份验证.Checked))
            Cmd.Parameters.AddWithValue("@p9", CInt(安全连接.Checked))
            Cmd.ExecuteNonQuery()
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub AddTable()
        Try
            Dim SchemaTable As DataTable = FrmLogin.SystemCon.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            Dim i As Int16
            ' Scanning the schema rows for the table name makes the CREATE run only when the table
            ' is missing.
            For i = 0 To SchemaTable.Rows.Count - 1 Step 1
                If SchemaTable.Rows(i)("TABLE_NAME") = "工资条邮件" Then Exit Sub
            Next
            Cmd = New OleDbCommand("CREATE TABLE [工资条邮件] (ID AUTOINCREMENT,发件人 TEXT(255),邮件主题 TEXT(255),邮件服务器 TEXT(255),账号 TEXT(255),密码 TEXT(255),端口 TEXT(255),邮件项目 TEXT(255),身份验证 BIT,安全连接 BIT,PRIMARY KEY (ID))", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm工资条邮件_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AddTable()

            ' The list choices come from column names stored for the 人事档案 form, ordered by 排序.
            Cmd = New OleDbCommand("SELECT 列名 FROM 列属性 WHERE 所属窗体='人事档案' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                邮件项目.Items.Add(Myreader("列名"))
            End While
            Myreader.Close()

            Cmd = New OleDbCommand("SELECT * FROM 工资条邮件", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            ' If several rows exist, the last one read overwrites the controls.
            While Myreader.Read
                发件人.Text = Myreader("发件人")
                邮件主题.Text = Myreader("邮件主题")
                邮件服务器.Text = Myreader("邮件服务器")
                账号.Text = Myreader("账号")
                密码.Text = Myreader("密码")
                端口.Text = Myreader("端口")
                邮件项目.SelectedIndex = 邮件项目.FindStringExact(Myreader("邮件项目"))
                身份验证.Checked = Myreader("身份验证")
                安全连接.Checked = Myreader("安全连接")
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' The account and password boxes are editable only while authentication is on, matching the
    ''' validation in BtnOK_Click.
    ''' </summary>
    Private Sub 身份验证_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 身份验证.CheckedChanged
        账号.Enabled = 身份验证.Checked
        密码.Enabled = 身份验证.Checked
    End Sub
End Class
