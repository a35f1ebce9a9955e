' Keeps one Excel ListObject reference alongside a constant table style name and color number.
Partial Public Class Class_KTS
    Private Const style_table As String = "TableStyleLight11"
    Private Const color_table As Integer = 5287936
    Private list_KTS As Microsoft.Office.Interop.Excel.ListObject


End Class
