Partial Class ICFMR_Page23
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtMedExt1 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedLimited1 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedInt1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtPervPlusrevenue As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalMedicaid As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRatePerv As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateExt As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateLimited As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateInt As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateExt1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateLimited1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateInt1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRateTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtMedTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtPervTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRateTotal1 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedTotal1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervTotal1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalMedicaid1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervPlusrevenue1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateTotal1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRatePerv1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervPerv2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervExt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervLimited2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervInt2 As System.Windows.Forms.TextBox
End Class
