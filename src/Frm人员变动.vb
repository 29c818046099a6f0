' Records personnel changes (department, post and wage grade) for one or more employees, using the
' shared FrmLogin.SystemCon connection. When ID is empty the form adds new records: BtnAdd fills
' the grid from a multi-select picker, and BtnOK inserts one 人员变动 row for each grid row. When ID
' is set, the Load handler reads that one change record into the grid and fields and disables
' adding and removing rows, and BtnOK updates it. In both modes, the checked change boxes decide
' which 人事档案 fields are overwritten with the new values. Cmd and Myreader are shared fields reused
' by every handler, and each handler closes its reader before returning.
Imports System.Data.OleDb
Public Class Frm人员变动
  Private Cmd As OleDbCommand
  Private Myreader As OleDbDataReader
  ''' <summary>
  ''' An empty string means add mode. Otherwise it must convert with CInt, because the load and save
  ''' queries pass it as an integer key.
  ''' </summary>
  Friend ID As String
  ''' <summary>
  ''' Stays 0 until a handler is picked or loaded, and is saved as it stands.
  ''' </summary>
  Private 经办人ID As Integer = 0

  Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
    Try
      Using Frm人员选择 As New Frm人员选择
      Frm人员选择.Multi = True
      If Frm人员选择.ShowDialog = Windows.Forms.DialogResult.OK Then
        ' Row 0 is the grid's header row, so data rows start at 1.
        For i As Int16 = 1 To Frm人员选择.C1FlexGrid1.Rows.Count - 1
          If Frm人员选择.C1FlexGrid1.Rows(i).Item("选中") = True Then
            ' The row is appended before the lookup, and the reader fills the last row. If the ID
            ' matches no record, the new row stays blank.
            Me.C1FlexGrid1.Rows.Count += 1
            ' The employee is re-read from 人事档案 rather than copied from the picker grid, so the
            ' grid holds the currently stored department, post and grade. These later become the
            ' 变动前 values.
            Cmd = New OleDbCommand("SELECT ID,职员代码,职员姓名,部门,岗位,工资等级 FROM 人事档案 WHERE ID=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@ID", Frm人员选择.C1FlexGrid1.Rows(i).Item("ID"))
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read <> False
              Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("人事档案ID") = Myreader.Item("ID")
              Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("职员代码") = Myreader.Item("职员代码")
              Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("职员姓名") = Myreader.Item("职员姓名")
              Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("部门") = Myreader.Item("部门")
              Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("岗位") = Myreader.Item("岗位")
              Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("工资等级") = Myreader.Item("工资等级")
            Loop
            Myreader.Close()
          End If
        Next
      End If
      End Using
    Catch ex As Exception
      ' On failure the shared reader may still be open. An open OleDbDataReader blocks further
      ' commands on the same connection, so it is closed here.
      If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
      MsgBox(ex.Message)
    End Try
  End Sub
 
  Private Sub 经办人_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 经办人.ModalButtonClick
    Try
      Using Frm人员选择 As New Frm人员选择
      Frm人员选择.Multi = False
      If Frm人员选择.ShowDialog = Windows.Forms.DialogResult.OK Then
        ' In single-select mode the picked row is taken from RowSel, not from a 选中 flag.
        Me.经办人.Text = Frm人员选择.C1FlexGrid1.Rows(Frm人员选择.C1FlexGrid1.RowSel).Item("职员姓名")
        Me.经办人ID = Frm人员选择.C1FlexGrid1.Rows(Frm人员选择.C1FlexGrid1.RowSel).Item("ID")
      End If
      End Using
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub FrmDDGL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      Me.变动后部门.DropDownFormClassName = Application.ProductName & ".DropDownForm"
      ' Edit mode: load the one existing change record.
      If Me.ID <> "" Then
        '读入主表数据
        Cmd = New OleDbCommand("SELECT 人员变动.ID,人员变动.变动日期,人员变动.变动前部门,人员变动.变动后部门,人员变动.变动前岗位,人员变动.变动后岗位,人员变动.变动前工资等级,人员变动.变动后工资等级,人员变动.变动说明,人员变动.经办人ID,人事档案.ID AS 人事档案ID,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案_1.职员姓名 AS 经办人 FROM 人事档案 INNER JOIN (人员变动 LEFT JOIN 人事档案 AS 人事档案_1 ON 人员变动.经办人ID=人事档案_1.ID) ON 人事档案.ID=人员变动.人事档案ID WHERE 人员变动.ID=?", FrmLogin.SystemCon)
        ' The INNER JOIN returns nothing if the record's employee no longer exists. The LEFT JOIN
        ' on a second alias of 人事档案 fetches the handler's name while still keeping the record when
        ' no handler matches.
        Cmd.Parameters.AddWithValue("@ID", CInt(Me.ID))
        Myreader = Cmd.ExecuteReader
        Do While Myreader.Read <> False
          Me.C1FlexGrid1.Rows.Count += 1
          Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("人事档案ID") = Myreader.Item("人事档案ID")
          Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("职员代码") = Myreader.Item("职员代码")
          Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("职员姓名") = Myreader.Item("职员姓名")
          ' In edit mode the grid shows the stored 变动前 values rather than the employee's current
          ' ones, so the original before-state is kept.
          Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("部门") = Myreader.Item("变动前部门")
          Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("岗位") = Myreader.Item("变动前岗位")
          Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("工资等级") = Myreader.Item("变动前工资等级")
          Me.变动后部门.Value = Myreader.Item("变动后部门")
          Me.变动后岗位.Text = Myreader.Item("变动后岗位").ToString
          Me.变动后工资等级.Text = Myreader.Item("变动后工资等级").ToString
          Me.经办人.Text = Myreader.Item("经办人").ToString
          Me.经办人ID = Myreader.Item("经办人ID")
          Me.变动日期.Value = Myreader.Item("变动日期")
          Me.变动说明.Text = Myreader.Item("变动说明").ToString
        Loop
        Myreader.Close()
        ' An edited record covers exactly one employee, and the UPDATE below only touches this ID,
        ' so the grid's rows must not change.
        Me.BtnAdd.Enabled = False
        Me.BtnDel.Enabled = False
      End If
    Catch ex As Exception
      If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub 变动后岗位_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 变动后岗位.DropDown
    Try
      ' The list is rebuilt from 基础资料 every time it opens, so new post values appear without
      ' reopening the form. sender is late-bound here.
      sender.Items.Clear()
      Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡='岗位' ORDER BY 排序 ASC", FrmLogin.SystemCon)
      Myreader = Cmd.ExecuteReader
      Do While Myreader.Read = True
        sender.Items.Add(Myreader.Item("项目值"))
      Loop
      Myreader.Close()
    Catch ex As Exception
      If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub 变动后工资等级_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 变动后工资等级.DropDown
    Try
      sender.Items.Clear()
      ' Same pattern as the post list, filtered on the wage-grade tab and kept in 排序 order.
      Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡='工资等级' ORDER BY 排序 ASC", FrmLogin.SystemCon)
      Myreader = Cmd.ExecuteReader
      Do While Myreader.Read = True
        sender.Items.Add(Myreader.Item("项目值"))
      Loop
      Myreader.Close()
    Catch ex As Exception
      If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub 部门变动_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 部门变动.CheckedChanged
    Try
      ' Besides enabling the field, this checkbox decides in BtnOK whether employees' department
      ' in 人事档案 is overwritten.
      Me.变动后部门.Enabled = Me.部门变动.Checked
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub 岗位变动_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 岗位变动.CheckedChanged
    Try
      Me.变动后岗位.Enabled = Me.岗位变动.Checked
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub 工资等级变动_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 工资等级变动.CheckedChanged
    Try
      Me.变动后工资等级.Enabled = Me.工资等级变动.Checked
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
    Try
      ' Removes the row at the current selection.
      Me.C1FlexGrid1.Rows.Remove(Me.C1FlexGrid1.RowSel)
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
    Dim Tr As OleDbTransaction = Nothing
    Try
      ' Every command below must be given Tr, because it runs on the same shared connection.
      Tr = FrmLogin.SystemCon.BeginTransaction()
      If Me.ID = "" Then '新增状态
        ' One insert per grid row. The after-values, date, handler and note are the same for every
        ' row, while the before-values come from each row.
        For i As Int16 = 1 To Me.C1FlexGrid1.Rows.Count - 1
          Cmd = New OleDbCommand("INSERT INTO 人员变动(人事档案ID,变动日期,变动前部门,变动后部门,变动前岗位,变动后岗位,变动前工资等级,变动后工资等级,经办人ID,变动说明) VALUES (?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon, Tr)
          Cmd.Parameters.AddWithValue("@人事档案ID", Me.C1FlexGrid1.Rows(i).Item("人事档案ID"))
          ' Value.Date drops the time of day, so only the calendar day is stored.
          Cmd.Parameters.Add("@变动日期", OleDbType.Date).Value = Me.变动日期.Value.Date
          Cmd.Parameters.AddWithValue("@变动前部门", Me.C1FlexGrid1.Rows(i).Item("部门").ToString)
          Cmd.Parameters.AddWithValue("@变动后部门", Convert.ToString(Me.变动后部门.Value))
          Cmd.Parameters.AddWithValue("@变动前岗位", Me.C1FlexGrid1.Rows(i).Item("岗位").ToString)
          Cmd.Parameters.AddWithValue("@变动后岗位", Me.变动后岗位.Text)
          Cmd.Parameters.AddWithValue("@变动前工资等级", Me.C1FlexGrid1.Rows(i).Item("工资等级").ToString)
          Cmd.Parameters.AddWithValue("@变动后工资等级", Me.变动后工资等级.Text)
          Cmd.Parameters.AddWithValue("@经办人ID", Me.经办人ID)
          Cmd.Parameters.AddWithValue("@变动说明", Me.变动说明.Text)
          Cmd.ExecuteNonQuery()
        Next
      Else '修改状态
        ' Edit mode changes only the after-values, handler, date and note. The employee and
        ' before-values stay as first recorded.
        Cmd = New OleDbCommand("UPDATE 人员变动 SET 变动日期=?,变动后部门=?,变动后岗位=?,变动后工资等级=?,经办人ID=?,变动说明=? WHERE ID=?", FrmLogin.SystemCon, Tr)
        Cmd.Parameters.Add("@变动日期", OleDbType.Date).Value = Me.变动日期.Value.Date
        Cmd.Parameters.AddWithValue("@变动后部门", Convert.ToString(Me.变动后部门.Value))
        Cmd.Parameters.AddWithValue("@变动后岗位", Me.变动后岗位.Text)
        Cmd.Parameters.AddWithValue("@变动后工资等级", Me.变动后工资等级.Text)
        Cmd.Parameters.AddWithValue("@经办人ID", Me.经办人ID)
        Cmd.Parameters.AddWithValue("@变动说明", Me.变动说明.Text)
        Cmd.Parameters.AddWithValue("@ID", CInt(Me.ID))
        Cmd.ExecuteNonQuery()
      End If

      ' This runs in both modes after the change records are written. All writes share one
      ' transaction, so a failure partway undoes the earlier writes and leaves the dialog open.
      For i As Int16 = 1 To Me.C1FlexGrid1.Rows.Count - 1
        '根据是否变动来修改档案
        If 部门变动.Checked Then
          ' Each checked box issues its own update per employee. For unchecked boxes the 人事档案
          ' field is left alone, even though the change record still stores the after-value.
          Cmd = New OleDbCommand("UPDATE 人事档案 SET 部门=? WHERE ID=?", FrmLogin.SystemCon, Tr)
          Cmd.Parameters.AddWithValue("@部门", Convert.ToString(Me.变动后部门.Value))
          Cmd.Parameters.AddWithValue("@ID", Me.C1FlexGrid1.Rows(i).Item("人事档案ID"))
          Cmd.ExecuteNonQuery()
        End If
        If 岗位变动.Checked Then
          Cmd = New OleDbCommand("UPDATE 人事档案 SET 岗位=? WHERE ID=?", FrmLogin.SystemCon, Tr)
          Cmd.Parameters.AddWithValue("@岗位", Me.变动后岗位.Text)
          Cmd.Parameters.AddWithValue("@ID", Me.C1FlexGrid1.Rows(i).Item("人事档案ID"))
          Cmd.ExecuteNonQuery()
        End If
        If 工资等级变动.Checked Then
          Cmd = New OleDbCommand("UPDATE 人事档案 SET 工资等级=? WHERE ID=?", FrmLogin.SystemCon, Tr)
          Cmd.Parameters.AddWithValue("@工资等级", Me.变动后工资等级.Text)
          Cmd.Parameters.AddWithValue("@ID", Me.C1FlexGrid1.Rows(i).Item("人事档案ID"))
          Cmd.ExecuteNonQuery()
        End If
      Next
      ' Setting DialogResult after the commit closes the modal form and reports success to its
      ' caller.
      Tr.Commit()
      Me.DialogResult = Windows.Forms.DialogResult.OK
    Catch ex As Exception
      ' After a commit or a failed connection, Tr.Connection becomes Nothing. This check keeps
      ' Rollback from being called on a transaction that can no longer roll back.
      If Tr IsNot Nothing AndAlso Tr.Connection IsNot Nothing Then Tr.Rollback()
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub 变动说明_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 变动说明.Enter
    Try
      ' Switches the input method when the free-text note box gains focus.
      FrmMdi.ChangeControlIme(sender.Handle)
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
End Class
