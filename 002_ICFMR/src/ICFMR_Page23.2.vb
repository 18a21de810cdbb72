Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class ICFMR_Page23
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
