''' <summary>
''' Callback signature for formatting a single data grid cell.
''' </summary>
Public Delegate Sub FormatCellEventHandler(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs)

''' <summary>
''' Data of the cell being formatted.
''' </summary>
Public Class DataGridFormatCellEventArgs
    Inherits EventArgs
End Class
