Partial Class ICFMR_Page23
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtTotDirectRatePerv2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateExt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateLimited2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateInt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRatePerv3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateExt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateLimited3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateInt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRateTotal2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedTotal3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervTotal3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRateTotal3 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedInt As System.Windows.Forms.TextBox
End Class
