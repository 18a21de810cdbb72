''' <summary>
''' Carries the cell that DataGridEnableTextBoxColumn asks about; handlers of CheckCellEnabled set
''' EnableValue, and may set the brush and font the cell is painted with.
''' </summary>
Public Class DataGridEnableEventArgs
    Inherits System.EventArgs

    Public Row As Integer
    Public Column As Integer
    Public EnableValue As Boolean
    Public forebrush As System.Drawing.Brush
    Public textfont As System.Drawing.Font = System.Windows.Forms.Control.DefaultFont

    Public Sub New(ByVal row As Integer, ByVal col As Integer, ByVal val As Boolean)
        Me.Row = row
        Column = col
        EnableValue = val
    End Sub
End Class
