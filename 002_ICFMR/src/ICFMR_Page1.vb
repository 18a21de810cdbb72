Partial Public Class ICFMR_Page1
    Inherits System.Windows.Forms.Form
    Private objheight As Integer
    Private objwidth As Integer
    Public LastDataSelected As String
    Private mBlnLoadData As Boolean = True
    Private blnShowMsgflag As Boolean = False
    ''' <summary>
    ''' dr, ds, da and cmd are created with the form but are not added to components, so the Dispose
    ''' override below does not release them.
    ''' </summary>
    Dim dr As DataRow
    Dim ds As New DataSet
    Dim da As New OleDb.OleDbDataAdapter
    Dim cmd As New OleDb.OleDbCommand

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' The requested width and height go into objwidth and objheight, which Load applies.
    ''' </summary>
    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New()
        objheight = height1
        objwidth = width1
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Applies the size given to the constructor and names the help file, as the other pages do.
    ''' The data is already filled by dataselected before Show.
    ''' </summary>
    Private Sub ICFMR_Page1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = objwidth
        Me.Height = objheight
        HelpProvider1.HelpNamespace = Application.StartupPath + "\ICFMRv12.chm"
        Me.HelpButton = True
        HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
    End Sub

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the runtime finalizer calls this method, and other managed
        ' objects must not be touched then. That is why components is disposed only on an explicit
        ' Dispose.
        If disposing Then
            ' components stays Nothing until the designer adds a component that needs it, so this
            ' check is required before Dispose.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether or not disposing is set, so the form always releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Txtstate2 As System.Windows.Forms.TextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Grpgovernmental As System.Windows.Forms.GroupBox
    Friend WithEvents Chkstate As System.Windows.Forms.CheckBox
    Friend WithEvents Chkgother As System.Windows.Forms.CheckBox
    Friend WithEvents Chkcityparish As System.Windows.Forms.CheckBox
    Friend WithEvents Chkcity As System.Windows.Forms.CheckBox
    Friend WithEvents Chkparish As System.Windows.Forms.CheckBox
    Friend WithEvents Grpproprietary As System.Windows.Forms.GroupBox
    Friend WithEvents ChkCorporation As System.Windows.Forms.CheckBox
    Friend WithEvents Chkpartnership As System.Windows.Forms.CheckBox
    Friend WithEvents Chkindividual As System.Windows.Forms.CheckBox
    Friend WithEvents Grpnonprofit As System.Windows.Forms.GroupBox
    Friend WithEvents Chkother As System.Windows.Forms.CheckBox
    Friend WithEvents Chkprivate As System.Windows.Forms.CheckBox
    Friend WithEvents Chkchurchrelated As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtOtherID As System.Windows.Forms.TextBox
    Friend WithEvents LblotherID As System.Windows.Forms.Label
    Friend WithEvents TxtVN As System.Windows.Forms.TextBox
    Friend WithEvents LblVN As System.Windows.Forms.Label
    Friend WithEvents Txtother As System.Windows.Forms.TextBox
    Friend WithEvents Lblother As System.Windows.Forms.Label
    Friend WithEvents TxtICFVN As System.Windows.Forms.TextBox
    Friend WithEvents LblICFVN As System.Windows.Forms.Label
#End Region

End Class
