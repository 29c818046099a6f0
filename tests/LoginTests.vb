''' <summary>
''' Checks the login window: a wrong password keeps the program shut, while the empty password signs
''' in as 系统管理员, shows FrmMdi and FrmMain, and hides FrmLogin.
''' </summary>
Public Class LoginTests
    <Fact>
    Public Sub WrongPasswordIsRefusedAndTheRightOneOpensTheMainWindow()
        Gui.Run(Sub()
                    fentalix.My.MyProject.Forms.FrmLogin.MdiOpen = False   ' as at the program's start, whatever ran before
                    Assert.False(Gui.Login("x"))
                    Assert.True(Gui.Login(""))
                    Dim Forms = fentalix.My.MyProject.Forms
                    Assert.Equal("系统管理员", Forms.FrmMdi.操作员.Text)
                    Assert.True(Forms.FrmMdi.Visible)
                    Assert.True(Forms.FrmMain.Visible)
                    Assert.False(Forms.FrmLogin.Visible)
                End Sub)
    End Sub
End Class
