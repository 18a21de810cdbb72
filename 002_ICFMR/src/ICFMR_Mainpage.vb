' Declares the main window's form class: private fields for its own state, plus designer-held
' menus, a toolbar with eight buttons, a status bar, a panel, page labels, buttons and an
' open-file dialog. The constructor builds the base form first and then calls InitializeComponent,
' which creates and assigns these controls. Dispose releases the shared components container
' before the base form cleans up. The class is Partial, so its other members may live in other
' files. Option Strict Off permits late binding and implicit narrowing conversions throughout the
' class, while Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On 
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class ICFMR_Mainpage
    Inherits System.Windows.Forms.Form
	''' <summary>
	''' Typed As Object, so with Option Strict Off any member call on it is resolved at run time and
	''' a bad member name fails only when that line runs.
	''' </summary>
	Private objShownPage As Object
	Private strdbpath As String
	''' <summary>
	''' An Integer field, so it starts at 0 until code assigns it.
	''' </summary>
	Private iPanelControlsHeight As Integer
	''' <summary>
	''' Point is a structure, so New gives the value (0, 0) rather than Nothing.
	''' </summary>
	Private pt As New System.Drawing.Point
	''' <summary>
	''' Starts as Nothing, and string code that reads it before assignment must allow for that.
	''' </summary>
	Private lblname As String
    ''' <summary>
    ''' A WithEvents field raises no handled events until a HelpProvider instance is assigned to it.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
#Region " Windows Form Designer generated code "
	Public Sub New()
		' The base Form must be constructed before InitializeComponent adds controls to it.
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub
	
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' disposing is True only on an explicit Dispose call, where managed components may still
		' be released; the False case leaves managed objects alone.
		If disposing Then
			' components can be Nothing if the designer code never created it, so the check avoids
			' a NullReferenceException.
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' Runs in both cases so the base form always releases its own resources.
		MyBase.Dispose(disposing)
	End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
    ''' <summary>
    ''' Each WithEvents field below stays Nothing until InitializeComponent assigns it, and any
    ''' Handles clause for it is wired up when that assignment happens.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MnuCostReports As System.Windows.Forms.MenuItem
    Friend WithEvents MnuUtilities As System.Windows.Forms.MenuItem
    Friend WithEvents MnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' There are 25 labels named Lblpage1 through Lblpage25, declared out of order. VB names are
    ''' case-insensitive, so lblpage4 and lblpage6 are referred to the same way as the others.
    ''' </summary>
    Friend WithEvents Lblpage2 As System.Windows.Forms.Label
    Friend WithEvents Lblpage1 As System.Windows.Forms.Label
    Friend WithEvents Lblpage25 As System.Windows.Forms.Label
    Friend WithEvents Lblpage24 As System.Windows.Forms.Label
    Friend WithEvents Lblpage23 As System.Windows.Forms.Label
    Friend WithEvents Lblpage19 As System.Windows.Forms.Label
    Friend WithEvents Lblpage18 As System.Windows.Forms.Label
    Friend WithEvents Lblpage17 As System.Windows.Forms.Label
    Friend WithEvents Lblpage16 As System.Windows.Forms.Label
    Friend WithEvents Lblpage15 As System.Windows.Forms.Label
    Friend WithEvents Lblpage14 As System.Windows.Forms.Label
    Friend WithEvents Lblpage13 As System.Windows.Forms.Label
    Friend WithEvents Lblpage12 As System.Windows.Forms.Label
    Friend WithEvents Lblpage11 As System.Windows.Forms.Label
    Friend WithEvents Lblpage10 As System.Windows.Forms.Label
    Friend WithEvents Lblpage9 As System.Windows.Forms.Label
    Friend WithEvents Lblpage8 As System.Windows.Forms.Label
    Friend WithEvents Lblpage7 As System.Windows.Forms.Label
    Friend WithEvents lblpage6 As System.Windows.Forms.Label
    Friend WithEvents Lblpage5 As System.Windows.Forms.Label
    Friend WithEvents lblpage4 As System.Windows.Forms.Label
    Friend WithEvents Lblpage3 As System.Windows.Forms.Label
    Friend WithEvents Lblmain As System.Windows.Forms.Label
    Friend WithEvents cmdpage20 As System.Windows.Forms.Button
    Friend WithEvents cmdschedules As System.Windows.Forms.Button
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MnuexistCR As System.Windows.Forms.MenuItem
    Friend WithEvents MnunewCR As System.Windows.Forms.MenuItem
    Friend WithEvents Mnudelcr As System.Windows.Forms.MenuItem
    Friend WithEvents Mnuimp As System.Windows.Forms.MenuItem
    Friend WithEvents Mnuprint As System.Windows.Forms.MenuItem
    Friend WithEvents Mnuprintersetup As System.Windows.Forms.MenuItem
    Friend WithEvents Mnuexit As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Dialog results are available only after the dialog has been shown and the user has closed
    ''' it.
    ''' </summary>
    Friend WithEvents diaopenfile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Lblpage22 As System.Windows.Forms.Label
    Friend WithEvents Lblpage20 As System.Windows.Forms.Label
    Friend WithEvents LblAdjustments As System.Windows.Forms.Label
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lblpage21 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Lblschedule As System.Windows.Forms.Label
    Friend WithEvents cmddown As System.Windows.Forms.Button
    Friend WithEvents LblReports As System.Windows.Forms.Label
    Friend WithEvents cmdReports As System.Windows.Forms.Button
    Friend WithEvents cmdUp As System.Windows.Forms.Button
    ''' <summary>
    ''' Together with ToolBarButton1 through ToolBarButton5, this gives the eight toolbar buttons
    ''' declared on the form.
    ''' </summary>
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The only menu item here with a descriptive name; the numbered MenuItem fields are identified
    ''' solely by their numbers.
    ''' </summary>
    Friend WithEvents RunValidationChecksMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem

#End Region

End Class
