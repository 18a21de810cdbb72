Partial Class ICFMR_Page1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Chkdatefrom As System.Windows.Forms.CheckBox
    Friend WithEvents Chkdate2 As System.Windows.Forms.CheckBox
End Class
