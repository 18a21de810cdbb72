' Gives the main form a page setup dialog field.
Imports CrystalDecisions.CrystalReports.Engine
Imports System
Imports System.Windows.Forms
Partial Public Class ICFMR_Mainpage
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this dialog's events.
    ''' </summary>
    Public WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog

End Class
