' Declares a Windows Forms data-entry page as a partial class: the fields, constructors and
' disposal, plus the labels and text boxes it shows. Both constructors call InitializeComponent to
' build the controls. The sized constructor stores the requested width and height in fields first.
' The OleDb adapter, command, DataSet and DataRow fields belong to each form instance and are
' available to all of its members.
Option Strict Off
Option Explicit On
Imports System
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Partial Public Class ICFMR_Page23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both flags start True, and neither constructor changes them.
    ''' </summary>
    Dim mBlnClearData As Boolean = True
    Dim mBlnPageLoad As Boolean = True
    ''' <summary>
    ''' Only the two-argument constructor sets objheight and objwidth, and it does so before
    ''' InitializeComponent, so they already hold the passed size when that call runs; the
    ''' parameterless constructor leaves both at 0.
    ''' </summary>
    Dim objheight As Integer
    Dim objwidth As Integer
    ''' <summary>
    ''' Each form instance creates its own adapter, DataSet and command once, at construction; dr
    ''' stays Nothing until some code assigns a row to it.
    ''' </summary>
    Dim adap As New Data.OleDb.OleDbDataAdapter
    Dim ds As New Data.DataSet
    Dim com As New Data.OleDb.OleDbCommand
    Dim dr As Data.DataRow
    Friend WithEvents HelpProvider1 As HelpProvider

    ''' <summary>
    ''' Public so code outside the form can read or set it; it holds Nothing until assigned.
    ''' </summary>
    Public LastDataSelected As String

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Width comes first in the parameter list, but height is stored first; for example, New(800,
    ''' 600) gives objwidth 800 and objheight 600.
    ''' </summary>
    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New()

        objheight = height1
        objwidth = width1

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When Dispose is called with disposing False, the components container is skipped, but
        ' MyBase.Dispose still runs in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses attach to these controls' events.
    ''' </summary>
    Friend WithEvents LblBeds1To8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text boxes ending in 2 and those ending in 3 form parallel sets with matching name stems,
    ''' such as txtMedPerv2 and txtMedPerv3, so a change to one set usually needs the matching
    ''' change in the other.
    ''' </summary>
    Friend WithEvents txtMedPerv2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedExt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedLimited2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedInt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedTotal2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervTotal2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRatePerv2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRateExt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRateLim2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRateInt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedPerv3 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedExt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedLimited3 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedInt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRatePerv3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRateExt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRateLim3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDirectRateInt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervPerv3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervExt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervLimited3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervInt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalMedicaid2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervPlusrevenue2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateTotal2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalMedicaid3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPervPlusrevenue3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDirectRateTotal3 As System.Windows.Forms.TextBox

#End Region

End Class
