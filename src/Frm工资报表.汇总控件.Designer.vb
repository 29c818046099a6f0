Partial Class Frm工资报表
    Inherits System.Windows.Forms.Form

    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 汇总关键字 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl关键字 As System.Windows.Forms.Label
    Friend WithEvents 生成 As C1.Win.C1Command.C1Command
    Friend WithEvents 人均 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 最后 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents 邮件 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink17 As C1.Win.C1Command.C1CommandLink

End Class
