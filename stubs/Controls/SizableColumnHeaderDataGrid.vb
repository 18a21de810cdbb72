' Stand-in for RalbeTia's SizableColumnHeaderDataGrid, which can't be had here: a DataGrid whose
' ColumnHeaderHeight sets the height of the column headers.
Namespace Global.RalbeTia
    Public Class SizableColumnHeaderDataGrid
        Inherits System.Windows.Forms.DataGrid

        Private mIntColumnHeaderHeight As Integer

        Public Property ColumnHeaderHeight() As Integer
            Get
                Return mIntColumnHeaderHeight
            End Get
            Set(ByVal value As Integer)
                mIntColumnHeaderHeight = value
            End Set
        End Property
    End Class
End Namespace
