' Serves as the MDI parent window. When its title text changes, it reads the company name and
' current period from the settings table into its labels and shows FrmMain as its child. On
' closing, it offers a backup for each overdue reminder row and then asks the user to confirm the
' exit. Both handlers reuse the Cmd and Myreader fields on FrmLogin's SystemCon connection.
Imports System.Data.SqlClient
Imports System.Data.OleDb.OleDbDataReader
Public Class FrmMdi
    Const IME_CMODE_FULLSHAPE As Int32 = 8
    Const IME_CHOTKEY_SHAPE_TOGGLE As Int32 = 17
    Private Declare Function ImmGetContext Lib "imm32.dll" (ByVal hwnd As IntPtr) As IntPtr
    Private Declare Function ImmGetOpenStatus Lib "imm32.dll" (ByVal himc As IntPtr) As Boolean
    Private Declare Function ImmSetOpenStatus Lib "imm32.dll" (ByVal himc As IntPtr, ByVal b As Boolean) As Boolean
    Private Declare Function ImmGetConversionStatus Lib "imm32.dll" (ByVal himc As IntPtr, ByRef lpdw As Int32, ByRef lpdw2 As Int32) As Boolean
    Private Declare Function ImmSimulateHotKey Lib "imm32.dll" (ByVal hwnd As IntPtr, ByVal lngHotkey As Int32) As Int32
    Private Declare Function ImmReleaseContext Lib "imm32.dll" (ByVal hwnd As IntPtr, ByVal himc As IntPtr) As Boolean
    ''' <summary>
    ''' Opens the IME for window h and, if the conversion mode has the full-shape bit (8) set,
    ''' simulates the shape-toggle hotkey to switch to half-width. For example, status 9 has bit 8
    ''' set and toggles, while status 1 does not. The context is released at the end either way.
    ''' </summary>
    Public Sub ChangeControlIme(ByVal h As IntPtr)
        Dim himc As IntPtr = ImmGetContext(h)
        ImmSetOpenStatus(himc, True)
        If ImmGetOpenStatus(himc) Then
            Dim res As Boolean
            Dim lpdw As Int32 = 0, lpdw2 As Int32 = 0
            res = ImmGetConversionStatus(himc, lpdw, lpdw2)
            If res Then
                If ((lpdw And IME_CMODE_FULLSHAPE) > 0) Then
                    ImmSimulateHotKey(h, IME_CHOTKEY_SHAPE_TOGGLE)
                End If
            End If
        End If
        ImmReleaseContext(h, himc)
    End Sub
    ''' <summary>
    ''' Both event handlers replace these fields before each query.
    ''' </summary>
    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader
    Private Sub FrmMdiParent_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Application.Exit raises Closing again on its way out, after MdiOpen is set False.
            If Not FrmLogin.MdiOpen Then Exit Sub
            Cmd = New OleDb.OleDbCommand("SELECT 最后备份日期,备份周期 FROM 账套设置 WHERE 退出提醒备份=TRUE", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                ' A row is overdue when its last backup date plus the cycle days is before today.
                ' For example, a backup 10 days ago with a 7-day cycle is overdue, and the prompt
                ' reports 10 days.
                If CDate(Myreader("最后备份日期")).AddDays(CDbl(Myreader("备份周期"))) < Date.Today Then
                    If MsgBox("您已超过" & (Now.Date.Subtract(CDate(Myreader("最后备份日期"))).TotalDays.ToString) & "天未备份,是否现在备份？", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Call FrmMain.BackUpAcc()
                    End If
                End If
            End While
            Myreader.Close()
            If MsgBox("确认退出萨博人事通2009吗？", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Ok Then
                FrmLogin.MdiOpen = False
                Application.Exit()
            Else
                ' Cancelling leaves the form and application running.
                e.Cancel = True
            End If
        Catch ex As Exception
            ' The reader is still open if the failure came mid-read, and an open reader would
            ' block later commands on the shared connection.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmMdi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try
            ' Every row is read, so the labels keep the last row's values, or their old text if
            ' there are no rows.
            Cmd = New OleDb.OleDbCommand("SELECT 单位名称,当前期间 FROM 账套设置", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                单位名称.Text = Myreader("单位名称")
                当前期间.Text = Myreader("当前期间")
            End While
            Myreader.Close()
            FrmMain.MdiParent = Me
            FrmMain.Show()
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
