' Ribbon handlers for a project workbook. One applies the chosen type to the whole KTS and to
' every row of the Tabl_KTS table on the "Проект" sheet. Two delete or edit KTS elements or
' specification rows, depending on whether "Проект" or a specification sheet is active; a
' specification sheet is matched to its table row by comparing its name with column 1. One
' downloads USD and EUR rates for a date, shows them on the ribbon and, when the first sheet's A1
' equals UID_KTS, writes them into that sheet. Each handler that edits the workbook turns Excel
' events off first and back on at the end, so its own cell writes don't fire workbook event
' handlers.
Imports Microsoft.Office.Tools.Ribbon
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class DalroZo
    Inherits RibbonBase
#Region " Переменные "
#End Region
#Region " Вид "

    Public Sub vid_SelectionChanged(sender As Object, e As RibbonControlEventArgs) Handles vid.SelectionChanged
        ' Screen updating and events stay off until the end of the handler, so each per-row
        ' change_vid call neither redraws the screen nor fires sheet events.
        Globals.ThisAddIn.Application.ScreenUpdating = False
        Globals.ThisAddIn.Application.EnableEvents = False
        ' The sheet must be unprotected before the type cell and the table rows can be written; it
        ' is protected again once every row has been updated.
        Globals.ThisAddIn.Application.ActiveWorkbook.Sheets("Проект").Unprotect(Password:=pass)
        Globals.ThisAddIn.Application.ActiveWorkbook.Sheets(1).cells(9, 2).value = vid.SelectedItem.Label
        Dim obj_KTS As Class_KTS = New Class_KTS
        'меняем вид для всего КТС
        obj_KTS.change_vid_KTS(vid.SelectedItem.Label)
        ' Tabl_KTS is read again on each pass, and each data row's column 1 value is passed
        ' together with the new type label.
        For i = 1 To Globals.ThisAddIn.Application.ActiveWorkbook.Sheets("Проект").ListObjects("Tabl_KTS").ListRows.Count
            obj_KTS.change_vid(vid.SelectedItem.Label, Globals.ThisAddIn.Application.ActiveWorkbook.Sheets("Проект").ListObjects("Tabl_KTS").DataBodyRange(i, 1).value)
        Next
        Globals.ThisAddIn.Application.ActiveWorkbook.Sheets("Проект").Protect(pass, _
                                DrawingObjects:=True, Contents:=True, Scenarios:=True, _
                                AllowSorting:=True, AllowFiltering:=True)

        Globals.ThisAddIn.Application.EnableEvents = True
        Globals.ThisAddIn.Application.ScreenUpdating = True

    End Sub
#End Region
#Region " Работа с КТС "

    Private Sub Btn_delete_Click(sender As Object, e As RibbonControlEventArgs) Handles Btn_delete.Click
        Dim sheet_name As String = Globals.ThisAddIn.Application.ActiveSheet.name
        Dim sheet As Excel.Worksheet = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект")
        Globals.ThisAddIn.Application.EnableEvents = False
        Dim tabl As Excel.ListObject = sheet.ListObjects("Tabl_KTS")

        Dim obj_KTS As Class_KTS = New Class_KTS

        ' On "Проект" the table body occupies rows 6 to ListRows.Count+5, so only selected rows in
        ' that band count.
        If sheet_name = "Проект" Then
            'на листе проекта можно удалить много строк
            Dim rank As Integer = 0
            ' One slot per selected row. Slot 0 is never used, so rank is both the count and the last
            ' filled index.
            Dim UID_for_delete(0 To Globals.ThisAddIn.Application.Selection.rows.count) As Object
            ' UIDs are collected before anything is deleted, so every row number read here still
            ' refers to the rows that were selected. For example, with a 10-row table and rows 4–8
            ' selected, rows 6, 7 and 8 qualify and rank ends at 3.
            For Each row In Globals.ThisAddIn.Application.Selection.rows
                'удаляются только строки КТС
                If 5 < row.Cells.Row And row.Cells.Row <= tabl.ListRows.Count + 5 Then
                    rank += 1
                    UID_for_delete(rank) = sheet.Cells(row.cells.row, 1).value
                End If
            Next row
            ' If no selected row is inside the table, nothing is asked and nothing is deleted.
            If rank > 0 Then
                If MsgBox("Удалить спецификации в количестве " & rank & " шт. ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    For count As Integer = 1 To rank
                        obj_KTS.delete_element_kts(UID_for_delete(count))
                    Next
                End If
            End If
        Else
            'в листах спецификации только одна строка
            If Globals.ThisAddIn.Application.Selection.row > 5 And Globals.ThisAddIn.Application.Selection.row + Globals.ThisAddIn.Application.Selection.rows.count < Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(sheet_name).ListObjects("tabl_" & sheet_name).ListRows.Count + 7 Then
                If MsgBox("Удалить выделенные позиции спецификации?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Globals.ThisAddIn.Application.ActiveSheet.Rows(Globals.ThisAddIn.Application.Selection.row & ":" & Globals.ThisAddIn.Application.Selection.row + Globals.ThisAddIn.Application.Selection.rows.count - 1).delete(Shift:=Excel.XlDeleteShiftDirection.xlShiftUp)
                End If
            Else
                ' The active sheet's name is looked up among the UIDs in column 1 of Tabl_KTS. If
                ' it is not found, nothing happens.
                For verace_row As Integer = 1 To tabl.ListRows.Count
                    If tabl.DataBodyRange(verace_row, 1).value = sheet_name Then 'это текущая
                        If MsgBox("Удалить текущую спецификацию?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            obj_KTS.delete_element_kts(sheet_name)
                        End If
                        Exit For
                    End If
                Next
            End If
        End If

        Globals.ThisAddIn.Application.EnableEvents = True
    End Sub
    ''' <summary>
    ''' Unlike delete, this handler leaves Excel events on while change_element_kts runs.
    ''' </summary>
    Private Sub Btn_change_Click(sender As Object, e As RibbonControlEventArgs) Handles Btn_change.Click
        Dim sheet_name As String = Globals.ThisAddIn.Application.ActiveSheet.name
        Dim sheet As Excel.Worksheet = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект")
        Dim tabl As Excel.ListObject = sheet.ListObjects("Tabl_KTS")

        Dim obj_KTS As Class_KTS = New Class_KTS

        If sheet_name = "Проект" Then
            'на листе проекта меняем только по одному
            If Globals.ThisAddIn.Application.Selection.rows.count > 1 Then
                MsgBox("Выделите один элемент КТС.")
            Else
                If 5 < Globals.ThisAddIn.Application.Selection.Row And Globals.ThisAddIn.Application.Selection.Row <= tabl.ListRows.Count + 5 Then
                    ' Columns 1, 2 and 9 of the selected table row are passed to
                    ' change_element_kts, in the same order as in the specification-sheet branch
                    ' below.
                    obj_KTS.change_element_kts(sheet.Cells(Globals.ThisAddIn.Application.Selection.Row, 1).value, sheet.Cells(Globals.ThisAddIn.Application.Selection.Row, 2).value, sheet.Cells(Globals.ThisAddIn.Application.Selection.Row, 9).value)
                End If
            End If
        Else
            For verace_row As Integer = 1 To tabl.ListRows.Count
                If tabl.DataBodyRange(verace_row, 1).value = sheet_name Then 'это текущая
                    obj_KTS.change_element_kts(tabl.DataBodyRange(verace_row, 1).value, tabl.DataBodyRange(verace_row, 2).value, tabl.DataBodyRange(verace_row, 9).value)
                    Exit For
                End If
            Next
        End If

    End Sub

#End Region
#Region " Курс валют "

    Private Sub btn_load_kurs_valut_today_Click(sender As Object, e As RibbonControlEventArgs) Handles btn_load_kurs_valut_today.Click
        GetDollar_onDate(Now)
    End Sub

    ''' <summary>
    ''' From this line on, any runtime error jumps to L0, which shows the failure message and turns
    ''' events back on.
    ''' </summary>
    Public Sub GetDollar_onDate(data As Date)
        Dim i As Integer
        Dim day As String
        Dim month As String
        Dim YEAR As String
        Dim XMLHTTP As [Object]
        Dim Responce As String
        Dim kurs As String
        Dim request As String
        Globals.ThisAddIn.Application.EnableEvents = False
        On Error GoTo L0
        Dim d As Date = data
        day = Format(d, "dd")
        month = Format(d, "MM")
        YEAR = Format(d, "yyyy")
        ' The request embeds day, month and year as two-digit, two-digit and four-digit strings
        ' taken from the passed date.
        request = "http://cbr.ru/currency_base/daily.aspx?C..." & month & "&C_year=" & YEAR & "&date_req=" & day & "/" & month & "/" & YEAR
        ' создаем объект
        XMLHTTP = CreateObject("MSXML2.XMLHTTP")
        If Err.Number <> 0 Then
            XMLHTTP = CreateObject("MSXML.XMLHTTPRequest")
        End If
        ' The third argument False makes the request synchronous, so responseText is complete as
        ' soon as Send returns.
        XMLHTTP.Open("GET", request, False)
        XMLHTTP.Send()
        Responce = XMLHTTP.responseText 'получили ответ
        ' The rate is cut out of the raw HTML as 7 characters starting at a fixed offset after the
        ' first "USD" match. A change in the page layout changes what is read.
        kurs = Mid(Responce, InStr(1, Responce, "USD") + 47, 7)
        usd.Text = kurs

        ' The rates are written only into a workbook whose first sheet carries UID_KTS in A1: USD
        ' goes to C4 and the date to F3.
        If CStr(Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(1).cells(1, 1).value) = UID_KTS Then
            Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(1).cells(4, 3).value = CDbl(kurs)
            Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(1).cells(3, 6).value = day & "." & month & "." & YEAR
        End If


        i = InStr(1, Responce, "EUR")
        ' EUR uses the same cut with its own offset, and its value goes to C5.
        kurs = Mid(Responce, i + 41, 7)
        eur.Text = kurs

        If CStr(Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(1).cells(1, 1).value) = UID_KTS Then
            Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(1).cells(5, 3).value = CDbl(kurs)
        End If
        kurs_date.Label = day & "." & month & "." & YEAR
        XMLHTTP = Nothing
' A successful run also reaches this label, but with Err.Number at 0, so no message is shown.
L0:
        If (Err.Number > 0) Then
            MsgBox("Не удалось загрузить курс валют. " & Chr(13) & "Возможно, отсутствует подключение к интернету.")
        End If
        Globals.ThisAddIn.Application.EnableEvents = True
    End Sub

#End Region

End Class
