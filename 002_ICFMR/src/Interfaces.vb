''' <summary>
''' Handlers get the row whose combo value changed and the new value.
''' </summary>
Public Delegate Sub ComboValueChanged(ByVal changingRow As Integer, ByVal newValue As Object)
Public Delegate Sub FormatCellEventHandler(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs)
