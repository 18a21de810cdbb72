' Stand-in for RalbeTia's SizableColumnHeaderDataGrid, which can't be had here: a DataGrid whose
' ColumnHeaderHeight sets the height of the column headers. Mono's DataGrid makes its headers one
' header-font line high in its private layout, even where the table style hides them; each time
' the grid lays itself out again, this sets that height (none for hidden headers) and lays out the
' cells below it. It also mends three ways in which Mono's grid differs from .NET's on these pages.
Imports System.Reflection
Imports System.Windows.Forms

Namespace Global.RalbeTia
    Public Class SizableColumnHeaderDataGrid
        Inherits System.Windows.Forms.DataGrid

        Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Private Shared ReadOnly fldHeaders As FieldInfo = GetType(DataGrid).GetField("column_headers_area", Flags)
        Private mIntColumnHeaderHeight As Integer
        Private mBlnRemaking As Boolean

        Public Sub New()
            AddHandler TableStyles.CollectionChanged, AddressOf TableStyles_CollectionChanged
        End Sub

        Public Property ColumnHeaderHeight() As Integer
            Get
                Return mIntColumnHeaderHeight
            End Get
            Set(ByVal value As Integer)
                mIntColumnHeaderHeight = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Mono's grid lays itself out and then invalidates itself, before it places an editing box.
        ''' </summary>
        Protected Overrides Sub OnInvalidated(ByVal e As InvalidateEventArgs)
            SetColumnHeaderHeight()
            MyBase.OnInvalidated(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
            SetColumnHeaderHeight()
            MyBase.OnPaint(pe)
        End Sub

        Private Sub SetColumnHeaderHeight()
            Dim rcArea As System.Drawing.Rectangle = fldHeaders.GetValue(Me)
            Dim intHeight As Integer = mIntColumnHeaderHeight
            ' Headers that the table in use hides take no room.
            If Not GetType(DataGrid).GetProperty("CurrentTableStyle", Flags).GetValue(Me, Nothing).ColumnHeadersVisible Then intHeight = 0
            If rcArea.Height > 0 And (intHeight = 0 Or mIntColumnHeaderHeight > 0) And rcArea.Height <> intHeight Then
                rcArea.Height = intHeight
                fldHeaders.SetValue(Me, rcArea)
                GetType(DataGrid).GetMethod("CalcCellsArea", Flags).Invoke(Me, Nothing)
                GetType(DataGrid).GetMethod("UpdateVisibleRowCount", Flags).Invoke(Me, Nothing)
            End If
        End Sub

        ''' <summary>
        ''' The new-row line is added to the list once the cursor is on it. Mono adds it only when the
        ''' cursor moves onto that line, never when it is there from the start, as in an empty grid;
        ''' what was typed or put into that row was lost. It goes into the table at once, as the pages
        ''' take the rows of the table for the rows of the grid.
        ''' </summary>
        Protected Overrides Sub ColumnStartedEditing(ByVal bounds As System.Drawing.Rectangle)
            AddNewRowUnderCursor()
            MyBase.ColumnStartedEditing(bounds)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If HitTest(e.X, e.Y).Type = HitTestType.Cell Then AddNewRowUnderCursor()
        End Sub

        Private Sub AddNewRowUnderCursor()
            Dim mgr As CurrencyManager = BindingContext(DataSource, DataMember)
            If CurrentRowIndex = mgr.Count And Not [ReadOnly] Then
                mgr.AddNew()
                mgr.EndCurrentEdit()
            End If
        End Sub

        ''' <summary>
        ''' Mono hands the editing box the character of a Tab or Enter key that the grid has already
        ''' used to move to another cell, where .NET makes none; a key filter that refuses it took
        ''' the focus back to the cell just left.
        ''' </summary>
        Protected Overrides Function ProcessKeyPreview(ByRef m As Message) As Boolean
            If m.Msg = &H102 And (m.WParam.ToInt32() = 9 Or m.WParam.ToInt32() = 13) Then Return True
            Return MyBase.ProcessKeyPreview(m)
        End Function

        ''' <summary>
        ''' Mono keeps the rows a grid had before its list or its table style came, with their row
        ''' height, and as many as the list had; they are made anew with the table style's.
        ''' </summary>
        Private Sub TableStyles_CollectionChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
            If mBlnRemaking Then Exit Sub
            mBlnRemaking = True
            Try
                GetType(DataGrid).GetField("rows", Flags).SetValue(Me, Nothing)
                GetType(DataGrid).GetMethod("RecreateDataGridRows", Flags).Invoke(Me, New Object() {True})
            Finally
                mBlnRemaking = False
            End Try
        End Sub

        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            TableStyles_CollectionChanged(Me, Nothing)
        End Sub
    End Class
End Namespace
