''' <summary>
''' Records items handed out against a 人事档案 record. On load it fills ComboBox1 from 基础资料 rows whose
''' 选项卡 is '物品名称' and makes it the editor for the grid's 物品名称 column. If ID is set, it loads that
''' single 物品管理 row joined to 人事档案 and locks adding and deleting rows. 人事档案ID is shared state, set
''' either by that load or by the 职员代码 picker, and BtnOK needs it to be non-zero before inserting.
''' 总价 is worked out as 数量 × 单价 both as cells change and again at save time, so the stored value
''' never depends on the grid's 总价 cell.
''' </summary>
Public Class Frm物品管理
    Dim Cmd As System.Data.OleDb.OleDbCommand
    Dim Myreader As System.Data.OleDb.OleDbDataReader
    ''' <summary>
    ''' Empty means new records will be inserted. Any other value switches to edit mode and is
    ''' concatenated into the SELECT and UPDATE text, so it must be set before the form loads.
    ''' </summary>
    Friend ID As String
    ''' <summary>
    ''' Zero means no staff member has been chosen yet.
    ''' </summary>
    Private 人事档案ID As Integer = 0

    Private Sub Frm物品管理_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ComboBox1.Items.Clear()
            ' Options appear in 排序 order.
            Cmd = New System.Data.OleDb.OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡='物品名称' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader()
            While Myreader.Read
                ComboBox1.Items.Add(Myreader("项目值"))
            End While
            Myreader.Close()

            C1FlexGrid1.Cols("物品名称").Editor = ComboBox1
            C1FlexGrid1.Cols("总价").StyleNew.BackColor = Color.FromArgb(255, 255, 218)
            ' 总价 is read-only because it is always computed from 数量 and 单价.
            C1FlexGrid1.Cols("总价").AllowEditing = False


            If ID <> "" Then
                Cmd = New System.Data.OleDb.OleDbCommand("SELECT 物品管理.ID,物品管理.人事档案ID,物品管理.物品名称,物品管理.领用日期,物品管理.归还日期,物品管理.数量,物品管理.单价,物品管理.总价,物品管理.备注,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门 FROM 人事档案 INNER JOIN 物品管理 ON 人事档案.ID=物品管理.人事档案ID WHERE 物品管理.ID=" & ID, FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader()
                While Myreader.Read()
                    ' Each reader row appends a grid row and fills that last row, leaving row 0 as
                    ' the header.
                    C1FlexGrid1.Rows.Count += 1
                    职员代码.Text = Myreader("职员代码").ToString
                    职员姓名.Text = Myreader("职员姓名").ToString
                    人事档案ID = Myreader("人事档案ID")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("物品名称") = Myreader("物品名称")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("领用日期") = Myreader("领用日期")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("归还日期") = Myreader("归还日期")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("数量") = Myreader("数量")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("单价") = Myreader("单价")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("总价") = Myreader("总价")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("备注") = Myreader("备注")
                End While
                Myreader.Close()
                '存在ID，即等于修改的时候，增加物品和删除物品按钮不可用
                BtnAdd.Enabled = False
                BtnDel.Enabled = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try

            ' The empty row appended here becomes one INSERT when BtnOK is pressed.
            C1FlexGrid1.Rows.Count += 1

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            ' A RowSel of 0 would be the header row, so only rows from 1 upward are removed.
            If C1FlexGrid1.RowSel > 0 Then
                ' The handler is detached while the row is removed, so the removal does not run
                ' the 总价 recalculation against the row that is disappearing.
                RemoveHandler C1FlexGrid1.AfterRowColChange, AddressOf C1FlexGrid1_AfterRowColChange
                C1FlexGrid1.Rows.Remove(C1FlexGrid1.RowSel)
                AddHandler C1FlexGrid1.AfterRowColChange, AddressOf C1FlexGrid1_AfterRowColChange
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 职员代码_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 职员代码.ModalButtonClick
        Try
            ' Using disposes the picker once its selected row has been read.
            Using Frm As New Frm人员选择
            Frm.Multi = False
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                人事档案ID = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel)("ID")
                职员代码.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel)("职员代码")
                职员姓名.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel)("职员姓名")
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A blank cell becomes DBNull, so the date column is stored empty. Text that CDate cannot
    ''' parse throws, and BtnOK's Catch then stops the save.
    ''' </summary>
    Private Function 日期参数(ByVal Text As String) As Object
        If Text = "" Then
            Return DBNull.Value
        Else
            Return CDate(Text)
        End If
    End Function

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try

            If ID = "" Then
                If 人事档案ID = 0 Then
                    MsgBox("请选择职员！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                For I As Short = 1 To C1FlexGrid1.Rows.Count - 1
                    '如果不存在修改号码，则为增加记录
                    Cmd = New System.Data.OleDb.OleDbCommand("INSERT INTO 物品管理(人事档案ID,物品名称,领用日期,归还日期,数量,单价,总价,备注) VALUES ('" & 人事档案ID.ToString & "',?,?,?,'" _
        & CInt(C1FlexGrid1.Rows(I)("数量")).ToString & "','" _
        & CDbl(C1FlexGrid1.Rows(I)("单价")).ToString & "','" _
        & (CInt(C1FlexGrid1.Rows(I)("数量")) * CDbl(C1FlexGrid1.Rows(I)("单价"))).ToString & "',?)", FrmLogin.SystemCon)
                    ' OleDb binds the ? markers by position, not by name, so these four parameters
                    ' must stay in the order 物品名称, 领用日期, 归还日期, 备注.
                    Cmd.Parameters.AddWithValue("@物品名称", C1FlexGrid1.GetDataDisplay(I, C1FlexGrid1.Cols.IndexOf("物品名称")))
                    Cmd.Parameters.AddWithValue("@领用日期", 日期参数(C1FlexGrid1.GetDataDisplay(I, C1FlexGrid1.Cols.IndexOf("领用日期"))))
                    Cmd.Parameters.AddWithValue("@归还日期", 日期参数(C1FlexGrid1.GetDataDisplay(I, C1FlexGrid1.Cols.IndexOf("归还日期"))))
                    Cmd.Parameters.AddWithValue("@备注", C1FlexGrid1.GetDataDisplay(I, C1FlexGrid1.Cols.IndexOf("备注")))
                    Cmd.ExecuteNonQuery()
                Next
            Else
                ' Edit mode holds only the loaded row, so only row 1 is written back under ID. 总价
                ' is recomputed here, for example 数量 2 × 单价 3.5 gives 7.
                Cmd = New System.Data.OleDb.OleDbCommand("UPDATE 物品管理 SET 人事档案ID='" & 人事档案ID.ToString & "',物品名称=?,领用日期=?,归还日期=?,数量=" _
        & CInt(C1FlexGrid1.Rows(1)("数量")).ToString & ",单价=" _
        & CDbl(C1FlexGrid1.Rows(1)("单价")).ToString & ",总价=" _
        & (CInt(C1FlexGrid1.Rows(1)("数量")) * CDbl(C1FlexGrid1.Rows(1)("单价"))).ToString & ",备注=? WHERE ID=" & ID, FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@物品名称", C1FlexGrid1.Rows(1)("物品名称").ToString)
                Cmd.Parameters.AddWithValue("@领用日期", 日期参数(C1FlexGrid1.GetDataDisplay(1, C1FlexGrid1.Cols.IndexOf("领用日期"))))
                Cmd.Parameters.AddWithValue("@归还日期", 日期参数(C1FlexGrid1.GetDataDisplay(1, C1FlexGrid1.Cols.IndexOf("归还日期"))))
                Cmd.Parameters.AddWithValue("@备注", C1FlexGrid1.Rows(1)("备注").ToString)
                Cmd.ExecuteNonQuery()
            End If
            ' Setting DialogResult closes the modal form and tells the caller the save went
            ' through.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles C1FlexGrid1.AfterRowColChange
        '计算总价
        Try

            ' OldRange is the cell just left, so the total is refreshed only after leaving a 数量 or
            ' 单价 cell in a data row.
            If (e.OldRange.c1 = C1FlexGrid1.Cols.IndexOf("数量") Or e.OldRange.c1 = C1FlexGrid1.Cols.IndexOf("单价")) And e.OldRange.r1 > 0 Then
                ' Both cells must have text, because CInt or CDbl on an empty value would throw.
                ' CInt rounds 数量, so 2.6 counts as 3.
                If C1FlexGrid1.GetDataDisplay(e.OldRange.r1, C1FlexGrid1.Cols.IndexOf("数量")) <> "" And C1FlexGrid1.GetDataDisplay(e.OldRange.r1, C1FlexGrid1.Cols.IndexOf("单价")) <> "" Then
                    C1FlexGrid1.Rows(e.OldRange.r1)("总价") = CInt(C1FlexGrid1.Rows(e.OldRange.r1)("数量")) * CDbl(C1FlexGrid1.Rows(e.OldRange.r1)("单价"))
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.EnterCell
        Try
            ' Each time a cell is entered, the grid's window handle is passed to
            ' FrmMdi.ChangeControlIme.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
