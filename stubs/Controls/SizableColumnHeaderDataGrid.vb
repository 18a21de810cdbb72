' Stand-in for RalbeTia's SizableColumnHeaderDataGrid, which can't be had here: a DataGrid whose
' ColumnHeaderHeight sets the height of the column headers. Mono's DataGrid makes its headers one
' header-font line high in its private layout, even where the table style hides them; before each
' paint this sets that height (none for hidden headers) and lays out the cells below it again.
Imports System.Reflection

Namespace Global.RalbeTia
    Public Class SizableColumnHeaderDataGrid
        Inherits System.Windows.Forms.DataGrid

        Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Private mIntColumnHeaderHeight As Integer

        Public Property ColumnHeaderHeight() As Integer
            Get
                Return mIntColumnHeaderHeight
            End Get
            Set(ByVal value As Integer)
                mIntColumnHeaderHeight = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
            Dim fldArea As FieldInfo = GetType(System.Windows.Forms.DataGrid).GetField("column_headers_area", Flags)
            Dim rcArea As System.Drawing.Rectangle = fldArea.GetValue(Me)
            Dim intHeight As Integer = mIntColumnHeaderHeight
            ' Headers that the table in use hides take no room.
            If Not GetType(System.Windows.Forms.DataGrid).GetProperty("CurrentTableStyle", Flags).GetValue(Me, Nothing).ColumnHeadersVisible Then intHeight = 0
            If rcArea.Height > 0 And (intHeight = 0 Or mIntColumnHeaderHeight > 0) And rcArea.Height <> intHeight Then
                rcArea.Height = intHeight
                fldArea.SetValue(Me, rcArea)
                GetType(System.Windows.Forms.DataGrid).GetMethod("CalcCellsArea", Flags).Invoke(Me, Nothing)
                GetType(System.Windows.Forms.DataGrid).GetMethod("UpdateVisibleRowCount", Flags).Invoke(Me, Nothing)
                ' A cell being edited gets its editing box moved to where the cell now is.
                If GetType(System.Windows.Forms.DataGrid).GetField("is_editing", Flags).GetValue(Me) Then GetType(System.Windows.Forms.DataGrid).GetMethod("Edit", Flags, Nothing, Type.EmptyTypes, Nothing).Invoke(Me, Nothing)
            End If
            MyBase.OnPaint(pe)
        End Sub
    End Class
End Namespace
