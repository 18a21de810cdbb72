''' <summary>
''' Event data for FormatCellEventHandler: the raiser fills in the row, the column and the cell's
''' value, raises the event, then reads back whatever handlers set. A handler may supply backbrush,
''' forebrush and textfont. Each one left as Nothing keeps the raiser's own choice, as
''' DataGridEnableTextBoxColumn.Paint does after raising SetCellFormat. EnableValue is a separate
''' plain flag.
''' </summary>
Public Delegate Sub FormatCellEventHandler(ByVal sender As Object, _
   ByVal e As DataGridFormatCellEventArgs)

Public Class DataGridFormatCellEventArgs
    Inherits System.EventArgs

    Private col1 As Integer
    Private row1 As Integer
    ''' <summary>
    ''' Keeps the value as the raiser passed it; DataGridEnableTextBoxColumn passes the cell text
    ''' after its number formatting.
    ''' </summary>
    Private cellval As Object
    ''' <summary>
    ''' The brushes and the font start as Nothing, which readers take to mean "no override".
    ''' </summary>
    Private brbackbrush As System.Drawing.Brush
    Private frforebrush As System.Drawing.Brush
    Private txtfont As System.Drawing.Font
    Private enableval As Boolean

    Public Sub New(ByVal row As Integer, ByVal col As Integer, _
    ByVal cellValue As Object)
        ' Any failure here is rethrown as a plain Exception carrying only this fixed message, with
        ' the original exception not attached.
        Try
            ' Store the incoming property values.
            col1 = col
            row1 = row
            Me.CurrentCellValue = cellValue
        Catch exc As Exception
            Throw New Exception("new constructor of DataGridFormatCellEventArgs")
        End Try
    End Sub

    ''' <summary>
    ''' Column index as the raiser counts it; DataGridEnableTextBoxColumn passes its own position in
    ''' the table style's GridColumnStyles.
    ''' </summary>
    Public Property column() As Integer
        Get
            Return Me.col1
        End Get
        Set(ByVal Value As Integer)
            Me.col1 = Value
        End Set
    End Property

    Public Property row() As Integer
        Get
            Return Me.row1
        End Get
        Set(ByVal Value As Integer)
            Me.row1 = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given, not copied or converted, so handlers see the object the raiser supplied.
    ''' </summary>
    Public Property CurrentCellValue() As Object
        Get
            Return Me.cellval
        End Get
        Set(ByVal Value As Object)
            Me.cellval = Value
        End Set
    End Property

    Public Property textfont() As System.Drawing.Font
        Get
            Return Me.txtfont
        End Get
        Set(ByVal Value As System.Drawing.Font)
            Me.txtfont = Value
        End Set
    End Property

    Public Property backbrush() As System.Drawing.Brush
        Get
            Return Me.brbackbrush
        End Get
        Set(ByVal Value As System.Drawing.Brush)
            Me.brbackbrush = Value
        End Set
    End Property

    Public Property forebrush() As System.Drawing.Brush
        Get
            Return Me.frforebrush
        End Get
        Set(ByVal Value As System.Drawing.Brush)
            Me.frforebrush = Value
        End Set
    End Property


    Public Property TextFontDispose() As Boolean

        Get

        End Get
        Set(ByVal Value As Boolean)


        End Set
    End Property

    Public Property BackBrushDispose() As Boolean
        Get
            brbackbrush = Nothing
        End Get
        Set(ByVal Value As Boolean)

        End Set
    End Property


    Public Property ForeBrushDispose() As Boolean
        Get

        End Get
        Set(ByVal Value As Boolean)


        End Set
    End Property

    Public Property UseBaseClassDrawing() As Boolean
        Get

        End Get
        Set(ByVal Value As Boolean)


        End Set
    End Property

    ''' <summary>
    ''' Not set by the constructor; it stays False unless a handler or caller assigns it.
    ''' </summary>
    Public Property EnableValue() As Boolean
        Get
            Return Me.enableval
        End Get
        Set(ByVal Value As Boolean)
            Me.enableval = Value
        End Set
    End Property


End Class
