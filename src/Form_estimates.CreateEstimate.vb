' Builds a new Excel workbook of four sheets from the values currently on this estimates form: the
' estimate itself, the list of documents to be developed, the same list with a price per document,
' and the same list with labour per document. The handler runs РАСЧЕТ_6ПРОЕКТ first, then copies
' text boxes and the rows of DG_6proekt and DG_3SP into cells, so each figure on the sheets is
' whatever those controls hold at that moment. Each new workbook and sheet is picked up through
' ActiveWorkbook or ActiveSheet, so the code depends on Excel activating what it has just added. A
' single running row counter places every block, and it is reset for each appendix sheet.
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Form_estimates
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler that produces the whole workbook in one pass. Control runs top to bottom: the
    ''' estimate sheet, "Приложение 1", "Приложение 1 (стоимость)", then "Приложение 1 (ресурсы)".
    ''' Each sheet is laid out, bordered and given page setup before the next sheet is added after
    ''' it. Nothing is returned; the result is the open workbook, with the first sheet selected and
    ''' Excel alerts and events switched back on.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Any run-time error jumps straight to do_exit with no Resume, so the remaining steps are
        ' skipped and the partly built workbook stays open. This includes conversion errors from
        ' CDbl, Mid or late-bound casts further down.
        On Error GoTo do_exit
        ' The add-in's host Excel instance. It is used for the application-wide switches and the
        ' window view, while workbook and sheet objects are taken from its active items.
        ' РАСЧЕТ_6ПРОЕКТ is called next, before any form value is copied, so the sheets show the
        ' state the form is in after that call.
        Dim excel_app As Excel.Application = Globals.ThisAddIn.Application
        РАСЧЕТ_6ПРОЕКТ()

        ' Prompts are suppressed, and workbook or sheet event handlers do not fire while cells are
        ' written. Both switches are set back to True on the success path at the end and again in
        ' the do_exit block.
        excel_app.DisplayAlerts = False
        excel_app.EnableEvents = False
        ' The added workbook becomes the active one, and the next two statements read it through
        ' ActiveWorkbook and ActiveSheet rather than through the object Add returns.
        excel_app.Workbooks.Add()


        'открываем новый Excel документ
        Dim excel_book As Excel.Workbook = Globals.ThisAddIn.Application.ActiveWorkbook
        ' The active sheet of a freshly added workbook is its first sheet. Selecting Sheets(1) at
        ' the end brings this estimate sheet back to the front.
        Dim excel_sheets As Excel.Worksheet = Globals.ThisAddIn.Application.ActiveSheet
        excel_sheets.Name = "Смета"

        ' Font and alignment are set for every cell first. The ranges below override them only
        ' where a block needs something different.
        excel_sheets.Cells.Font.Name = "Calibri"
        excel_sheets.Cells.Font.Size = 11
        excel_sheets.Cells.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        excel_sheets.Cells.VerticalAlignment = Excel.XlVAlign.xlVAlignTop
        ' Column A holds the symbol, B the wide factor label, C the overall value, and D through J
        ' hold one column each for the seven parts. This ten-column layout A:J is what all merges,
        ' borders and the later column deletion on this sheet assume.
        excel_sheets.Columns("A:A").ColumnWidth = 14
        excel_sheets.Columns("B:B").ColumnWidth = 55
        excel_sheets.Columns("C:C").ColumnWidth = 30
        excel_sheets.Columns("D:D").ColumnWidth = 12
        excel_sheets.Columns("E:E").ColumnWidth = 12
        excel_sheets.Columns("F:F").ColumnWidth = 12
        excel_sheets.Columns("G:G").ColumnWidth = 12
        excel_sheets.Columns("H:H").ColumnWidth = 12
        excel_sheets.Columns("I:I").ColumnWidth = 12
        excel_sheets.Columns("J:J").ColumnWidth = 12
        ' Wrapping on B:C lets long factor names and values grow into several lines. These cells
        ' are not merged, so Excel can fit the row height to them.
        excel_sheets.Columns("B:C").wraptext = True
        ' Approval blocks sit in column A on the left and column H on the right across rows 1–4.
        ' Column H is one of the part columns that may later be shortened, but the deletion starts
        ' at row 14, so these rows keep their place.
        excel_sheets.Cells(1, 1).value = "СОГЛАСОВАНО:"
        excel_sheets.Cells(1, 8).value = "УТВЕРЖДАЮ:"
        excel_sheets.Cells(2, 1).value = "__________________________"
        excel_sheets.Cells(2, 8).value = "__________________________"
        excel_sheets.Cells(3, 1).value = "____________________/_________________"
        excel_sheets.Cells(3, 8).value = "____________________/_________________"
        ' The doubled quotes inside the literal put real quotation marks into the cell text.
        excel_sheets.Cells(4, 1).value = """___""______________2014г."
        excel_sheets.Cells(4, 8).value = """___""______________2014г."

        excel_sheets.Range("A4:J4").Font.size = 10
        ' Merged areas show only the value of their top-left cell, so each merged row below is
        ' filled through its column-1 cell.
        excel_sheets.Range("A5:J5").MergeCells = True
        excel_sheets.Cells(5, 1).value = TB_Zakazchik.Text
        excel_sheets.Range("A5:J5").Font.Bold = True
        excel_sheets.Range("A5:J5").Font.Underline = True
        excel_sheets.Range("A6:J6").MergeCells = True
        excel_sheets.Cells(6, 1).value = "наименование Заказчика"
        excel_sheets.Range("A6:J6").Font.size = 8

        excel_sheets.Range("A8:J8").MergeCells = True
        ' The title row is built from the raw text of TB_number and TB_data, with no parsing or
        ' checking.
        excel_sheets.Cells(8, 1).value = "ЛОКАЛЬНАЯ СМЕТА № " + TB_number.Text + " от " + TB_data.Text
        excel_sheets.Range("A8:J8").Font.Bold = True

        excel_sheets.Range("A10:J10").MergeCells = True
        excel_sheets.Cells(10, 1).value = "Разработка проектной документации на АСУТП"
        excel_sheets.Range("A11:J11").MergeCells = True
        excel_sheets.Cells(11, 1).value = TB_Projekt.Text
        ' One call underlines both merged title rows, 10 and 11.
        excel_sheets.Range("A10:J11").Font.Underline = True


        excel_sheets.Range("A13:J13").MergeCells = True
        excel_sheets.Cells(13, 1).value = "Справочник базовых цен на разработку технической документации на автоматизированные системы управления технологическими процессами 1997 г."

        ' Header row 14 holds three descriptive columns followed by the seven part columns in the
        ' fixed order ТЗ, ОР, ОО, ИО, ТО, МО, ПО (D to J). The column deletion further down uses
        ' these exact positions, 4 to 10.
        excel_sheets.Cells(14, 1).value = "Обозначение"
        excel_sheets.Cells(14, 2).value = "Фактор/Коэффициент"
        excel_sheets.Cells(14, 3).value = "Значение"
        excel_sheets.Cells(14, 4).value = "ТЗ"
        excel_sheets.Cells(14, 5).value = "ОР"
        excel_sheets.Cells(14, 6).value = "ОО"
        excel_sheets.Cells(14, 7).value = "ИО"
        excel_sheets.Cells(14, 8).value = "ТО"
        excel_sheets.Cells(14, 9).value = "МО"
        excel_sheets.Cells(14, 10).value = "ПО"

        excel_sheets.Range("A14:J14").Font.Bold = True
        ' Centring covers everything from the customer row through the header. Data rows get their
        ' own alignment after the loop.
        excel_sheets.Range("A5:J14").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

        ' Running row counter for the whole sheet. It starts on the header row and is increased
        ' before each write, so after every block it holds the last row used.
        Dim stroka_excel As Integer = 14
        Dim stroka_data As Integer

        ' Walks every row of DG_6proekt by index, from 0 to Count − 1. Only rows that pass the
        ' visibility test below take a sheet row, so sheet rows stay contiguous even when grid
        ' rows are skipped.
        For stroka_data = 0 To DG_6proekt.Rows.Count - 1
            ' A row is printed only when its vidim cell converts to a number above zero. An empty
            ' or non-numeric vidim makes CDbl raise an error, which ends the whole export at
            ' do_exit.
            If CDbl(DG_6proekt.Rows(stroka_data).Cells("vidim").Value) > 0 Then

                stroka_excel = stroka_excel + 1
                ' Cells are copied as text through ToString into columns A–J, in the same order as
                ' the header. A grid cell whose Value is Nothing would raise at ToString and end
                ' the export.
                excel_sheets.Cells(stroka_excel, 1).value = DG_6proekt.Rows(stroka_data).Cells("oboznach").Value.ToString
                excel_sheets.Cells(stroka_excel, 2).value = DG_6proekt.Rows(stroka_data).Cells("fac_koef").Value.ToString
                excel_sheets.Cells(stroka_excel, 3).value = DG_6proekt.Rows(stroka_data).Cells("znach").Value.ToString
                excel_sheets.Cells(stroka_excel, 4).value = DG_6proekt.Rows(stroka_data).Cells("TZ").Value.ToString
                excel_sheets.Cells(stroka_excel, 5).value = DG_6proekt.Rows(stroka_data).Cells("OP").Value.ToString
                excel_sheets.Cells(stroka_excel, 6).value = DG_6proekt.Rows(stroka_data).Cells("OO").Value.ToString
                excel_sheets.Cells(stroka_excel, 7).value = DG_6proekt.Rows(stroka_data).Cells("IO").Value.ToString
                excel_sheets.Cells(stroka_excel, 8).value = DG_6proekt.Rows(stroka_data).Cells("TO").Value.ToString
                excel_sheets.Cells(stroka_excel, 9).value = DG_6proekt.Rows(stroka_data).Cells("MO").Value.ToString
                excel_sheets.Cells(stroka_excel, 10).value = DG_6proekt.Rows(stroka_data).Cells("PO").Value.ToString

            End If
        Next

        ' Formatting starts at row 15, the first data row. For example, with three visible grid
        ' rows the counter ends at 17, so columns A:B of rows 15–17 are left-aligned.
        excel_sheets.Range("A15:B" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        excel_sheets.Range("D15:J" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
        ' D:J carry the per-part amounts and get two decimals with thousands grouping. Column C,
        ' the overall value, is not number-formatted in this table.
        excel_sheets.Range("D15:J" & stroka_excel).NumberFormat = "#,##0.00"

        ' The box runs from header row 14 to the last data row. If no grid row is visible the
        ' counter is still 14, and the box covers only the header.
        excel_sheets.Range("A14:J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A14:J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A14:J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A14:J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A14:J" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A14:J" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous

        ' Leaves one empty row between the factor table and the price block.
        stroka_excel = stroka_excel + 2

        ' Title row of the price block. It sits two rows above stroka_bch, and it is unmerged
        ' before the column deletion and merged again after it.
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "Расчетная цена разработки"
        ' Header row of the price block, one row above stroka_bch, with the same seven part
        ' columns D:J as the factor table.
        stroka_excel = stroka_excel + 1
        excel_sheets.Cells(stroka_excel, 1).value = "Обозначение"
        excel_sheets.Cells(stroka_excel, 2).value = "Наименование"
        excel_sheets.Cells(stroka_excel, 3).value = "Баллы/Цена (Всего)"
        excel_sheets.Cells(stroka_excel, 4).value = "ТЗ"
        excel_sheets.Cells(stroka_excel, 5).value = "ОР"
        excel_sheets.Cells(stroka_excel, 6).value = "ОО"
        excel_sheets.Cells(stroka_excel, 7).value = "ИО"
        excel_sheets.Cells(stroka_excel, 8).value = "ТО"
        excel_sheets.Cells(stroka_excel, 9).value = "МО"
        excel_sheets.Cells(stroka_excel, 10).value = "ПО"

        ' Bolds the title row and the header row together; the counter is on the header, so
        ' counter − 1 is the title.
        excel_sheets.Range("A" & stroka_excel - 1 & ":J" & stroka_excel).Font.bold = True
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

        Dim stroka_bch As Integer

        ' stroka_bch marks the first data row of the price block, the Бч row. The borders,
        ' alignment, bolding and title re-merge all count from it. For example, if the factor
        ' table ends at row 17, the title is at 19, the header at 20, and stroka_bch is 21.
        stroka_bch = stroka_excel + 1

        stroka_excel = stroka_excel + 1

        ' Each price row pairs a symbol and label with text copied verbatim from the matching form
        ' controls: the _Знач box goes to column C and the seven part boxes go to D:J.
        excel_sheets.Cells(stroka_excel, 1).value = "Бч"
        excel_sheets.Cells(stroka_excel, 2).value = "Сумма баллов:"
        excel_sheets.Cells(stroka_excel, 3).value = Бч_Знач.Text
        excel_sheets.Cells(stroka_excel, 4).value = Бч_ТЗ.Text
        excel_sheets.Cells(stroka_excel, 5).value = Бч_ОР.Text
        excel_sheets.Cells(stroka_excel, 6).value = Бч_ОО.Text
        excel_sheets.Cells(stroka_excel, 7).value = Бч_ИО.Text
        excel_sheets.Cells(stroka_excel, 8).value = Бч_ТО.Text
        excel_sheets.Cells(stroka_excel, 9).value = Бч_МО.Text
        excel_sheets.Cells(stroka_excel, 10).value = Бч_ПО.Text

        stroka_excel = stroka_excel + 1
        ' The Кч row has no overall value, so column C is left empty; only the per-part
        ' coefficients are filled.
        excel_sheets.Cells(stroka_excel, 1).value = "Кч"
        excel_sheets.Cells(stroka_excel, 2).value = "Общий поправочный коэффициент:"

        excel_sheets.Cells(stroka_excel, 4).value = Кч_ТЗ.Text
        excel_sheets.Cells(stroka_excel, 5).value = Кч_ОР.Text
        excel_sheets.Cells(stroka_excel, 6).value = Кч_ОО.Text
        excel_sheets.Cells(stroka_excel, 7).value = Кч_ИО.Text
        excel_sheets.Cells(stroka_excel, 8).value = Кч_ТО.Text
        excel_sheets.Cells(stroka_excel, 9).value = Кч_МО.Text
        excel_sheets.Cells(stroka_excel, 10).value = Кч_ПО.Text

        stroka_excel = stroka_excel + 1
        ' The Sч row, like Кч, fills only the part columns and leaves C empty.
        excel_sheets.Cells(stroka_excel, 1).value = "Sч"
        excel_sheets.Cells(stroka_excel, 2).value = "Базовая цена одного балла, рублей:"

        excel_sheets.Cells(stroka_excel, 4).value = Sч_ТЗ.Text
        excel_sheets.Cells(stroka_excel, 5).value = Sч_ОР.Text
        excel_sheets.Cells(stroka_excel, 6).value = Sч_ОО.Text
        excel_sheets.Cells(stroka_excel, 7).value = Sч_ИО.Text
        excel_sheets.Cells(stroka_excel, 8).value = Sч_ТО.Text
        excel_sheets.Cells(stroka_excel, 9).value = Sч_МО.Text
        excel_sheets.Cells(stroka_excel, 10).value = Sч_ПО.Text

        stroka_excel = stroka_excel + 1
        ' Base development price row: the overall value goes to C and the per-part values to D:J.
        excel_sheets.Cells(stroka_excel, 1).value = "Цбч"
        excel_sheets.Cells(stroka_excel, 2).value = "Базовая цена разработки, рублей:"
        excel_sheets.Cells(stroka_excel, 3).value = Цбч_Знач.Text
        excel_sheets.Cells(stroka_excel, 4).value = Цбч_ТЗ.Text
        excel_sheets.Cells(stroka_excel, 5).value = Цбч_ОР.Text
        excel_sheets.Cells(stroka_excel, 6).value = Цбч_ОО.Text
        excel_sheets.Cells(stroka_excel, 7).value = Цбч_ИО.Text
        excel_sheets.Cells(stroka_excel, 8).value = Цбч_ТО.Text
        excel_sheets.Cells(stroka_excel, 9).value = Цбч_МО.Text
        excel_sheets.Cells(stroka_excel, 10).value = Цбч_ПО.Text


        stroka_excel = stroka_excel + 1
        ' Price row after the correction coefficient, laid out the same way as the base price row.
        excel_sheets.Cells(stroka_excel, 1).value = "Цкч"
        excel_sheets.Cells(stroka_excel, 2).value = "Цена базовая с учетом поправочного коэффициента, рублей:"
        excel_sheets.Cells(stroka_excel, 3).value = Цкч_Знач.Text
        excel_sheets.Cells(stroka_excel, 4).value = Цкч_ТЗ.Text
        excel_sheets.Cells(stroka_excel, 5).value = Цкч_ОР.Text
        excel_sheets.Cells(stroka_excel, 6).value = Цкч_ОО.Text
        excel_sheets.Cells(stroka_excel, 7).value = Цкч_ИО.Text
        excel_sheets.Cells(stroka_excel, 8).value = Цкч_ТО.Text
        excel_sheets.Cells(stroka_excel, 9).value = Цкч_МО.Text
        excel_sheets.Cells(stroka_excel, 10).value = Цкч_ПО.Text
        stroka_excel = stroka_excel + 1
        excel_sheets.Cells(stroka_excel, 1).value = "Кинф."
        ' Mid keeps the text of Date_cen_koef_infl minus its last 8 characters; for example, an
        ' 18-character text contributes its first 10. Text shorter than 8 characters gives a
        ' negative length, which makes Mid raise and ends the export at do_exit. The kept part is
        ' joined to "установлен" with no space added.
        excel_sheets.Cells(stroka_excel, 2).value = "Коэффициент инфляции к ценам на 01.01.1995 на " + Mid(Date_cen_koef_infl.Text, 1, Len(Date_cen_koef_infl.Text) - 8) + "установлен письмом ГОССТРОЯ РФ"

        ' A single inflation value, Кинф_Знач, is written to column C and to all seven part
        ' columns.
        excel_sheets.Cells(stroka_excel, 3).value = Кинф_Знач.Text
        excel_sheets.Cells(stroka_excel, 4).value = Кинф_Знач.Text
        excel_sheets.Cells(stroka_excel, 5).value = Кинф_Знач.Text
        excel_sheets.Cells(stroka_excel, 6).value = Кинф_Знач.Text
        excel_sheets.Cells(stroka_excel, 7).value = Кинф_Знач.Text
        excel_sheets.Cells(stroka_excel, 8).value = Кинф_Знач.Text
        excel_sheets.Cells(stroka_excel, 9).value = Кинф_Знач.Text
        excel_sheets.Cells(stroka_excel, 10).value = Кинф_Знач.Text
        stroka_excel = stroka_excel + 1
        ' Price row after the inflation coefficient, with the overall value in C and the parts in
        ' D:J.
        excel_sheets.Cells(stroka_excel, 1).value = "Цинф. ч"
        excel_sheets.Cells(stroka_excel, 2).value = "Цена разработки с учетом коэффициента инфляции, рублей:"
        excel_sheets.Cells(stroka_excel, 3).value = Цинф_Знач.Text
        excel_sheets.Cells(stroka_excel, 4).value = Цинф_ТЗ.Text
        excel_sheets.Cells(stroka_excel, 5).value = Цинф_ОР.Text
        excel_sheets.Cells(stroka_excel, 6).value = Цинф_ОО.Text
        excel_sheets.Cells(stroka_excel, 7).value = Цинф_ИО.Text
        excel_sheets.Cells(stroka_excel, 8).value = Цинф_ТО.Text
        excel_sheets.Cells(stroka_excel, 9).value = Цинф_МО.Text
        excel_sheets.Cells(stroka_excel, 10).value = Цинф_ПО.Text

        stroka_excel = stroka_excel + 1
        ' The Кобч row holds only per-part percentages, with C empty. The same Кобч text boxes are
        ' the divisors in the per-document price formula on the two priced appendix sheets.
        excel_sheets.Cells(stroka_excel, 1).value = "Кобч"
        excel_sheets.Cells(stroka_excel, 2).value = "Коэффициент объема разработки проектной документации, %:"

        excel_sheets.Cells(stroka_excel, 4).value = Кобч_ТЗ.Text
        excel_sheets.Cells(stroka_excel, 5).value = Кобч_ОР.Text
        excel_sheets.Cells(stroka_excel, 6).value = Кобч_ОО.Text
        excel_sheets.Cells(stroka_excel, 7).value = Кобч_ИО.Text
        excel_sheets.Cells(stroka_excel, 8).value = Кобч_ТО.Text
        excel_sheets.Cells(stroka_excel, 9).value = Кобч_МО.Text
        excel_sheets.Cells(stroka_excel, 10).value = Кобч_ПО.Text

        stroka_excel = stroka_excel + 1
        ' Contract price row, the last row that is always written in the price block.
        excel_sheets.Cells(stroka_excel, 1).value = "Цдог.ч"
        excel_sheets.Cells(stroka_excel, 2).value = "Цена договорная разработки, рублей:"
        excel_sheets.Cells(stroka_excel, 3).value = Цдог_ч_Знач.Text
        excel_sheets.Cells(stroka_excel, 4).value = Цдог_ч_ТЗ.Text
        excel_sheets.Cells(stroka_excel, 5).value = Цдог_ч_ОР.Text
        excel_sheets.Cells(stroka_excel, 6).value = Цдог_ч_ОО.Text
        excel_sheets.Cells(stroka_excel, 7).value = Цдог_ч_ИО.Text
        excel_sheets.Cells(stroka_excel, 8).value = Цдог_ч_ТО.Text
        excel_sheets.Cells(stroka_excel, 9).value = Цдог_ч_МО.Text
        excel_sheets.Cells(stroka_excel, 10).value = Цдог_ч_ПО.Text

        ' By De Morgan this reads: add the two staging rows only when stad_proektir is not exactly
        ' "Двухстадийное" and выбрано_что_то_кроме_ТЗ is True. For example, with the text
        ' "Двухстадийное" they are skipped whatever the flag says, and with any other text they
        ' appear only if the flag is set.
        If Not (stad_proektir.Text = "Двухстадийное" Or выбрано_что_то_кроме_ТЗ = False) Then
            stroka_excel = stroka_excel + 1
            excel_sheets.Cells(stroka_excel, 1).value = "Кст"
            excel_sheets.Cells(stroka_excel, 2).value = "Коэффициент учитывающий стадийность проектирования"
            excel_sheets.Cells(stroka_excel, 3).value = Кст_Знач.Text
            excel_sheets.Cells(stroka_excel, 4).value = Кст_ТЗ.Text
            excel_sheets.Cells(stroka_excel, 5).value = Кст_ОР.Text
            excel_sheets.Cells(stroka_excel, 6).value = Кст_ОО.Text
            excel_sheets.Cells(stroka_excel, 7).value = Кст_ИО.Text
            excel_sheets.Cells(stroka_excel, 8).value = Кст_ТО.Text
            excel_sheets.Cells(stroka_excel, 9).value = Кст_МО.Text
            excel_sheets.Cells(stroka_excel, 10).value = Кст_ПО.Text

            stroka_excel = stroka_excel + 1
            excel_sheets.Cells(stroka_excel, 1).value = "Цдог.ст"
            excel_sheets.Cells(stroka_excel, 2).value = "Цена договорная разработки с учетом коэффициента стадийности, рублей:"
            excel_sheets.Cells(stroka_excel, 3).value = Цдог_ст_Знач.Text
            excel_sheets.Cells(stroka_excel, 4).value = Цдог_ст_ТЗ.Text
            excel_sheets.Cells(stroka_excel, 5).value = Цдог_ст_ОР.Text
            excel_sheets.Cells(stroka_excel, 6).value = Цдог_ст_ОО.Text
            excel_sheets.Cells(stroka_excel, 7).value = Цдог_ст_ИО.Text
            excel_sheets.Cells(stroka_excel, 8).value = Цдог_ст_ТО.Text
            excel_sheets.Cells(stroka_excel, 9).value = Цдог_ст_МО.Text
            excel_sheets.Cells(stroka_excel, 10).value = Цдог_ст_ПО.Text
        End If

        ' This is a plain string comparison with "1,00000". Any other text adds the row, including
        ' the same number written with a different decimal mark or a different count of zeros.
        If Кдог_з_Знач.Text <> "1,00000" Then
            stroka_excel = stroka_excel + 1
            excel_sheets.Cells(stroka_excel, 1).value = "Кдог.з"
            excel_sheets.Cells(stroka_excel, 2).value = "Поправочный коэффициент (по согласованию с заказчиком)"
            ' The leading apostrophe makes Excel store the coefficient as text, so the cell shows
            ' exactly the characters from the box. The number format applied to column C later
            ' does not change it.
            excel_sheets.Cells(stroka_excel, 3).value = "'" + Кдог_з_Знач.Text
            excel_sheets.Cells(stroka_excel, 4).value = Кдог_з_ТЗ.Text
            excel_sheets.Cells(stroka_excel, 5).value = Кдог_з_ОР.Text
            excel_sheets.Cells(stroka_excel, 6).value = Кдог_з_ОО.Text
            excel_sheets.Cells(stroka_excel, 7).value = Кдог_з_ИО.Text
            excel_sheets.Cells(stroka_excel, 8).value = Кдог_з_ТО.Text
            excel_sheets.Cells(stroka_excel, 9).value = Кдог_з_МО.Text
            excel_sheets.Cells(stroka_excel, 10).value = Кдог_з_ПО.Text
            ' Column C of the price block is bolded from the Бч row to here only inside this
            ' branch. Without a Кдог.з row, column C keeps its normal weight.
            excel_sheets.Range("C" & stroka_bch & ":C" & stroka_excel).Font.Bold = True

        End If

        ' The grid runs from the price header row (stroka_bch − 1) to the last coefficient row
        ' written, whichever optional rows were added.
        excel_sheets.Range("A" & stroka_bch - 1 & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A" & stroka_bch - 1 & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A" & stroka_bch - 1 & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A" & stroka_bch - 1 & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A" & stroka_bch - 1 & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A" & stroka_bch - 1 & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous


        stroka_excel = stroka_excel + 1
        ' The totals start one row below the price grid. Column A is left blank, which is why the
        ' box for this row starts at B.
        excel_sheets.Cells(stroka_excel, 2).value = "ИТОГО в текущих ценах, с без НДС:"
        excel_sheets.Cells(stroka_excel, 3).value = ИТОГО_Знач.Text
        excel_sheets.Cells(stroka_excel, 4).value = ИТОГО_ТЗ.Text
        excel_sheets.Cells(stroka_excel, 5).value = ИТОГО_ОР.Text
        excel_sheets.Cells(stroka_excel, 6).value = ИТОГО_ОО.Text
        excel_sheets.Cells(stroka_excel, 7).value = ИТОГО_ИО.Text
        excel_sheets.Cells(stroka_excel, 8).value = ИТОГО_ТО.Text
        excel_sheets.Cells(stroka_excel, 9).value = ИТОГО_МО.Text
        excel_sheets.Cells(stroka_excel, 10).value = ИТОГО_ПО.Text

        ' Boxes the ИТОГО row across B:J, one cell per part plus the overall value.
        excel_sheets.Range("B" & stroka_excel & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("B" & stroka_excel & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("B" & stroka_excel & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("B" & stroka_excel & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("B" & stroka_excel & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("B" & stroka_excel & ":J" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous
        stroka_excel = stroka_excel + 1
        ' The label is fixed text. The amount comes as-is from the НДС box and is not computed
        ' here.
        excel_sheets.Cells(stroka_excel, 2).value = "НДС 18%:"
        excel_sheets.Cells(stroka_excel, 3).value = НДС.Text

        stroka_excel = stroka_excel + 1
        ' The grand total is copied from ИТОГО_С_НДС, and only columns B:C are used for this row
        ' and the VAT row.
        excel_sheets.Cells(stroka_excel, 2).value = "ИТОГО в текущих ценах, с учетом НДС:"
        excel_sheets.Cells(stroka_excel, 3).value = ИТОГО_С_НДС.Text

        ' The counter is on the grand-total row, so counter − 2 is the ИТОГО row, and all three
        ' total rows get bold B:C.
        excel_sheets.Range("B" & stroka_excel - 2 & ":C" & stroka_excel).Font.Bold = True
        ' Only the VAT and grand-total rows are boxed here, in B:C, because the ИТОГО row already
        ' has its own B:J box.
        excel_sheets.Range("B" & stroka_excel - 1 & ":C" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("B" & stroka_excel - 1 & ":C" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("B" & stroka_excel - 1 & ":C" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("B" & stroka_excel - 1 & ":C" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("B" & stroka_excel - 1 & ":C" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("B" & stroka_excel - 1 & ":C" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous

        ' From the Бч row through the grand total, labels in A:B go left and figures in C:J go
        ' right. C:J also get the two-decimal grouped format, which does not alter text cells such
        ' as the apostrophe-prefixed Кдог.з value.
        excel_sheets.Range("A" & stroka_bch & ":B" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        excel_sheets.Range("C" & stroka_bch & ":J" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
        excel_sheets.Range("C" & stroka_bch & ":J" & stroka_excel).NumberFormat = "#,##0.00"


        Dim stroka_end_table_price As Integer ' колонка
        ' Counts the columns that remain after removing parts that were not chosen. It starts at
        ' 10 for A:J and is used only to size the re-merged price title.
        stroka_end_table_price = 10
        ' Excel deletes no part of a merged area, so the price block title is unmerged for the
        ' deletes and merged again over the remaining columns after them.
        excel_sheets.Range("A" & stroka_bch - 2 & ":J" & stroka_bch - 2).MergeCells = False
        ' Part columns are removed from right to left, J first and D last. Deleting a column
        ' shifts the ones to its right leftward, so going the other way would move columns not yet
        ' checked onto the wrong indexes. Each delete spans row 14 to the last total row: this
        ' avoids the merged A:J header rows above it, and the notes below are written only
        ' afterwards.
        If выбрано_ПО = False Then
            ' Delete with no shift argument lets Excel choose the direction from the range's
            ' shape. For this one-column strip, the cells to its right move left to close the gap,
            ' taking their values, borders and formats with them.
            excel_sheets.Range(excel_sheets.Cells(14, 10), excel_sheets.Cells(stroka_excel, 10)).Delete()
            ' One fewer column remains for the price title to span.
            stroka_end_table_price = stroka_end_table_price - 1
        End If
        If выбрано_МО = False Then
            excel_sheets.Range(excel_sheets.Cells(14, 9), excel_sheets.Cells(stroka_excel, 9)).Delete()
            stroka_end_table_price = stroka_end_table_price - 1
        End If
        If выбрано_ТО = False Then
            excel_sheets.Range(excel_sheets.Cells(14, 8), excel_sheets.Cells(stroka_excel, 8)).Delete()
            stroka_end_table_price = stroka_end_table_price - 1
        End If
        If выбрано_ИО = False Then
            excel_sheets.Range(excel_sheets.Cells(14, 7), excel_sheets.Cells(stroka_excel, 7)).Delete()
            stroka_end_table_price = stroka_end_table_price - 1
        End If
        If выбрано_ОО = False Then
            excel_sheets.Range(excel_sheets.Cells(14, 6), excel_sheets.Cells(stroka_excel, 6)).Delete()
            stroka_end_table_price = stroka_end_table_price - 1
        End If
        If выбрано_ОР = False Then
            excel_sheets.Range(excel_sheets.Cells(14, 5), excel_sheets.Cells(stroka_excel, 5)).Delete()
            stroka_end_table_price = stroka_end_table_price - 1
        End If
        ' ТЗ is checked last because column D is the leftmost part column, and no other part
        ' column's index can change after it.
        If выбрано_ТЗ = False Then
            excel_sheets.Range(excel_sheets.Cells(14, 4), excel_sheets.Cells(stroka_excel, 4)).Delete()
            stroka_end_table_price = stroka_end_table_price - 1
        End If
        ' Re-merges the price title from column A to the last remaining column. For example, if ПО
        ' and МО were not chosen the count is 10 − 2 = 8, and the title spans A:H.
        excel_sheets.Range(excel_sheets.Cells(stroka_bch - 2, 1), excel_sheets.Cells(stroka_bch - 2, stroka_end_table_price)).MergeCells = True


        ' Notes start three rows below the last total row. They are merged across the full A:J
        ' width because the column deletion did not reach these rows.
        stroka_excel = stroka_excel + 3
        excel_sheets.Cells(stroka_excel, 1).value = "Примечания:"
        excel_sheets.Range("A" & stroka_excel).Font.Bold = True

        stroka_excel = stroka_excel + 2
        ' Remembers the first notes row so wrapping can later be applied to the whole notes block
        ' in one call.
        Dim podgotovka_stroka As Integer = stroka_excel

        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "Сметным расчетом учтены:"
        ' ColorTranslator.ToOle turns the .NET colour into the OLE colour integer that Excel's
        ' Font.Color takes. BRIROBEX_GREEN marks the heading of items included in the estimate.
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).Font.Color = ColorTranslator.ToOle(BRIROBEX_GREEN)

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Затраты на разработку технической документации на АСУТП в объеме, согласованном с Заказчиком. Согласованный объем разрабатываемой проектной документации приведен в Приложении №1 к сметному расчету."
        ' Excel does not auto-fit row height for merged cells, so long merged lines get a fixed
        ' height. At 30 points the row holds about two lines of 11-point Calibri, whose standard
        ' row is about 15 points.
        excel_sheets.Rows(stroka_excel, ).RowHeight = 30

        stroka_excel = stroka_excel + 2
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "Сметным расчетом не учтены:"
        ' The heading for excluded items is set in red, the counterpart of the green heading
        ' above.
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).Font.Color = ColorTranslator.ToOle(Drawing.Color.Red)

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        ' The excluded items follow, one merged A:J row each, with the counter advanced before
        ' every row. Only the longer texts get a taller fixed height.
        excel_sheets.Cells(stroka_excel, 1).value = "· Разработка технической документации на АСУТП не включенной в Состав разрабатываемой документации (Приложение №1 к сметному расчету);"
        excel_sheets.Rows(stroka_excel, ).RowHeight = 30

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Предпроектные научно-исследовательские работы и разработка концепции АСУТП;"

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Научно-исследовательские работы, проводимые при необходимости на проектных стадиях создания АСУТП;"

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Научно-исследовательские и опытно-конструкторские работы по созданию новых средств автоматизации;"

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        ' No height is set for short items, since they fit in a standard single line.
        excel_sheets.Cells(stroka_excel, 1).value = "· Разработка эскизного проекта АСУТП;"
        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Проектно-конструкторские работы, связанные с разработкой оборудования АСУТП индивидуального изготовления (в том числе щитов, пультов и прочих нетиповых средств автоматизации), за исключением составления исходных требований на разработку этого оборудования;"
        excel_sheets.Rows(stroka_excel, ).RowHeight = 30
        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Разработка имитационного оборудования, отладочно-наладочных стендов и полигонов для отладки и испытаний АСУТП и ее компонентов, а также тренажеров для обучения персонала АСУТП;"
        excel_sheets.Rows(stroka_excel, ).RowHeight = 30

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Затраты на приобретение спецоборудования, необходимость в котором может возникнуть при разработке АСУТП;"

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Затраты на служебные командировки;"

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Дополнительные затраты, связанные с выполнением работ организациями, расположенными в районах Крайнего Севера и в приравненных к ним местностях;"
        excel_sheets.Rows(stroka_excel, ).RowHeight = 30
        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Затраты на приобретение у обладателя авторских прав права на использование охраняемых результатов его интеллектуальной деятельности, в том числе в области АСУТП;"
        excel_sheets.Rows(stroka_excel, ).RowHeight = 30

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Затраты органов государственного надзора, государственной экспертизы и других заинтересованных организаций по согласованию и экспертизе ими проекта ТЗ и проектной документации на АСУТП;"
        excel_sheets.Rows(stroka_excel, ).RowHeight = 30
        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Разработка документации строительной, сантехнической, электротехнической. противопожарной автоматики и других смежных частей проекта;"
        excel_sheets.Rows(stroka_excel, ).RowHeight = 30
        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Работы по комплектованию строек оборудованием;"

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Экспертиза и приемка документации, разработанной иностранными фирмами; рассмотрение и доработка документации, разработанной иностранными заказчиками; составление спецификаций на материалы, запасные части, узлы и детали, необходимые для эксплуатации АСУТП зарубежного объекта; другие работы по отдельным поручениям генерального поставщика или генерального подрядчика;"
        ' This item is the longest in the list and gets 45 points, room for about three lines.
        excel_sheets.Rows(stroka_excel, ).RowHeight = 45
        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Разработка проектов производства строительно-монтажных работ (ППР) при создании АСУТП;"
        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":J" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "· Работы, выполняемые на стадии ввода АСУТП в действие (в том числе пуско-наладочные работы, авторский надзор за строительством, оказание технической помощи)."
        excel_sheets.Rows(stroka_excel, ).RowHeight = 30
        ' Moves the counter one row past the last note, so the wrap range below also covers one
        ' empty row.
        stroka_excel = stroka_excel + 1

        ' Wrapping is switched on for the whole notes block after it is filled. Line breaks then
        ' happen inside the fixed heights set above.
        excel_sheets.Range("A" & podgotovka_stroka & ":J" & stroka_excel).WrapText = True

        stroka_excel = stroka_excel + 2
        ' An appendix list goes two rows below the notes, followed by the line naming Приложение
        ' №1.
        excel_sheets.Cells(stroka_excel, 1).value = "Приложения:"
        stroka_excel = stroka_excel + 1
        ' The appendix line is merged only across A:D, so a wide text stays on one row.
        excel_sheets.Range("A" & stroka_excel & ":D" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).value = "Приложение №1 - Состав проектной документации на АСУТП."
        ' Leaves three empty rows before the compiler's signature line, which becomes the last
        ' printed row.
        stroka_excel = stroka_excel + 4
        excel_sheets.Cells(stroka_excel, 2).value = "Составил:_____________________"


        ' With PrintCommunication off, Excel holds the page-setup changes instead of contacting
        ' the printer for each one. They are applied together when the flag is set back to True.
        excel_app.PrintCommunication = False
        excel_sheets.PageSetup.Orientation = Excel.XlPageOrientation.xlLandscape
        ' The print area runs from A1 to the signature row in column J. Columns after a deletion
        ' are empty in the lower blocks, but the range still reaches J.
        excel_sheets.PageSetup.PrintArea = "$A$1:$J$" & stroka_excel
        ' The sheet is fitted to one page across. Setting FitToPagesTall to 0 (False) leaves the
        ' number of pages down unlimited.
        excel_sheets.PageSetup.FitToPagesWide = 1
        excel_sheets.PageSetup.FitToPagesTall = 0
        excel_app.PrintCommunication = True

        ' The view change applies to the active window, which shows this sheet because it is still
        ' the active sheet.
        excel_app.ActiveWindow.View = Excel.XlWindowView.xlPageBreakPreview
        excel_app.ActiveWindow.Zoom = 100

        ' kolontituli receives the application and this sheet once its layout and page setup are
        ' done. The same call is repeated for each of the other three sheets.
        kolontituli(excel_app, excel_sheets)


        ' With the Before argument omitted, the new sheet is placed right after the one just
        ' finished and becomes active. The following statement picks it up through ActiveSheet,
        ' and excel_sheets is reused for it.
        excel_book.Sheets.Add(, excel_sheets)

        'Приложение 1
        excel_sheets = Globals.ThisAddIn.Application.ActiveSheet
        ' The first appendix lists the selected documents with no money figures; its columns run
        ' A:E.
        excel_sheets.Name = "Приложение 1"

        excel_sheets.Cells.Font.Name = "Calibri"
        excel_sheets.Cells.Font.Size = 11
        excel_sheets.Cells.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        excel_sheets.Cells.VerticalAlignment = Excel.XlVAlign.xlVAlignTop
        ' A and B are narrow, for the running number and the stage. C is wide for the document
        ' name, D is for the code, and E is for the part of the project.
        excel_sheets.Columns("A:A").ColumnWidth = 8.5
        excel_sheets.Columns("B:B").ColumnWidth = 8.5
        excel_sheets.Columns("C:C").ColumnWidth = 70
        excel_sheets.Columns("D:D").ColumnWidth = 10.5
        excel_sheets.Columns("E:E").ColumnWidth = 29
        excel_sheets.Columns("C:C").wraptext = True
        excel_sheets.Columns("E:E").wraptext = True
        ' Puts the estimate number in the corner of E1 so the appendix refers to its estimate.
        excel_sheets.Cells(1, 5).value = "Приложение №1 к смете № " + TB_number.Text

        excel_sheets.Range("A5").HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

        ' The customer block repeats the estimate sheet's layout, but is merged only over A:E to
        ' match this sheet's width.
        excel_sheets.Range("A3:E3").MergeCells = True
        excel_sheets.Cells(3, 1).value = TB_Zakazchik.Text
        excel_sheets.Range("A3:E3").Font.Bold = True
        excel_sheets.Range("A3:E3").Font.Underline = True
        excel_sheets.Range("A4:E4").MergeCells = True
        excel_sheets.Cells(4, 1).value = "наименование Заказчика"
        excel_sheets.Range("A4:E4").Font.size = 8

        excel_sheets.Range("A6:E6").MergeCells = True
        excel_sheets.Cells(6, 1).value = "Состав проектной документации на АСУТП"
        excel_sheets.Range("A6:E6").Font.Size = 12
        excel_sheets.Range("A6:E6").Font.Bold = True

        excel_sheets.Range("A8:E8").MergeCells = True
        excel_sheets.Cells(8, 1).value = TB_Projekt.Text
        excel_sheets.Range("A8:E8").Font.Underline = True

        ' Header row 10. The document rows begin at row 11, and the three appendix sheets share
        ' this header layout.
        excel_sheets.Cells(10, 1).value = "№"
        excel_sheets.Cells(10, 2).value = "Стадия"
        excel_sheets.Cells(10, 3).value = "Наименование документа"
        excel_sheets.Cells(10, 4).value = "Код документа"
        excel_sheets.Cells(10, 5).value = "Часть проектной документации"

        ' Rotating the D10 header by 90 degrees fits the long caption into the narrow code column.
        excel_sheets.Cells(10, 4).Orientation = 90

        excel_sheets.Range("A3:E10").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        excel_sheets.Range("A10:E10").Font.Bold = True


        ' Resets the shared row counter to this sheet's header row, so the first document lands on
        ' row 11.
        stroka_excel = 10
        ' formal_num numbers only the documents that are printed, so the list reads 1, 2, 3… with
        ' no gaps, whatever their position in DG_3SP.
        Dim formal_num As Integer = 0
        Dim stroka_data2 As Integer
        For stroka_data2 = 0 To DG_3SP.Rows.Count - 1
            ' The razrab_dok value is converted to Boolean by late binding. Nothing counts as
            ' unchecked, and a value that cannot be converted raises an error and ends the export.
            If DG_3SP.Rows(stroka_data2).Cells("razrab_dok").Value Then
                stroka_excel = stroka_excel + 1
                formal_num = formal_num + 1
                excel_sheets.Cells(stroka_excel, 1).value = formal_num
                ' Stage, name, code and part are copied as text in the same column order as the
                ' header.
                excel_sheets.Cells(stroka_excel, 2).value = DG_3SP.Rows(stroka_data2).Cells("stadiya").Value.ToString
                excel_sheets.Cells(stroka_excel, 3).value = DG_3SP.Rows(stroka_data2).Cells("naimen_dok").Value.ToString
                excel_sheets.Cells(stroka_excel, 4).value = DG_3SP.Rows(stroka_data2).Cells("kod_dok").Value.ToString
                excel_sheets.Cells(stroka_excel, 5).value = DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString
            End If
        Next
        ' The number and stage columns and the code column are centred, while the name and part
        ' columns keep the sheet-wide left alignment.
        excel_sheets.Range("A11:B" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        excel_sheets.Range("D11:D" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter


        ' The box covers the header and every listed document. With nothing selected it is just
        ' the header row.
        excel_sheets.Range("A10:E" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:E" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:E" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:E" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:E" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:E" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous

        ' Leaves four blank rows, then starts the contractor and customer signature block in
        ' columns A and D.
        stroka_excel = stroka_excel + 5

        excel_sheets.Cells(stroka_excel, 1).value = "ПОДРЯДЧИК:"
        excel_sheets.Cells(stroka_excel, 4).value = "ЗАКАЗЧИК:"
        stroka_excel = stroka_excel + 1
        excel_sheets.Cells(stroka_excel, 1).value = "__________________________"
        excel_sheets.Cells(stroka_excel, 4).value = "__________________________"
        stroka_excel = stroka_excel + 1
        excel_sheets.Cells(stroka_excel, 1).value = "____________________/_________________"
        excel_sheets.Cells(stroka_excel, 4).value = "____________________/_________________"
        stroka_excel = stroka_excel + 1
        ' The date placeholder is written and then replaced with an empty string, so this row ends
        ' up blank. It is still counted in the print area.
        excel_sheets.Cells(stroka_excel, 1).value = """___""______________2014г."
        excel_sheets.Cells(stroka_excel, 1).value = ""

        excel_app.PrintCommunication = False
        ' This appendix is set to portrait, with a print area of A:E down to the blank date row,
        ' one page wide.
        excel_sheets.PageSetup.Orientation = Excel.XlPageOrientation.xlPortrait
        excel_sheets.PageSetup.PrintArea = "$A$1:$E$" & stroka_excel
        excel_sheets.PageSetup.FitToPagesWide = 1
        excel_sheets.PageSetup.FitToPagesTall = 0
        excel_app.PrintCommunication = True
        excel_app.ActiveWindow.View = Excel.XlWindowView.xlPageBreakPreview
        excel_app.ActiveWindow.Zoom = 100


        ' Page furniture is applied through kolontituli as for the estimate sheet.
        kolontituli(excel_app, excel_sheets)


        ' The cost appendix goes right after the first appendix and becomes the active sheet.
        excel_book.Sheets.Add(, excel_sheets)

        'Приложение 1 (стоимость)****************************************************************************************************************
        excel_sheets = Globals.ThisAddIn.Application.ActiveSheet
        ' This sheet repeats the first appendix and adds a price for each document in column F.
        excel_sheets.Name = "Приложение 1 (стоимость)"

        excel_sheets.Cells.Font.Name = "Calibri"
        excel_sheets.Cells.Font.Size = 11
        excel_sheets.Cells.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        excel_sheets.Cells.VerticalAlignment = Excel.XlVAlign.xlVAlignTop
        excel_sheets.Columns("A:A").ColumnWidth = 8.5
        excel_sheets.Columns("B:B").ColumnWidth = 8.5
        excel_sheets.Columns("C:C").ColumnWidth = 70
        excel_sheets.Columns("D:D").ColumnWidth = 10.5
        excel_sheets.Columns("E:E").ColumnWidth = 29
        ' Column F is added for the price, so the header centring, bolding and borders on this
        ' sheet reach F instead of E.
        excel_sheets.Columns("F:F").ColumnWidth = 15
        excel_sheets.Columns("C:C").wraptext = True
        excel_sheets.Columns("E:E").wraptext = True
        excel_sheets.Cells(1, 5).value = "Приложение №1 к смете № " + TB_number.Text

        excel_sheets.Range("A5").HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

        excel_sheets.Range("A3:E3").MergeCells = True
        excel_sheets.Cells(3, 1).value = TB_Zakazchik.Text
        excel_sheets.Range("A3:E3").Font.Bold = True
        excel_sheets.Range("A3:E3").Font.Underline = True
        excel_sheets.Range("A4:E4").MergeCells = True
        excel_sheets.Cells(4, 1).value = "наименование Заказчика"
        excel_sheets.Range("A4:E4").Font.size = 8

        excel_sheets.Range("A6:E6").MergeCells = True
        excel_sheets.Cells(6, 1).value = "Состав проектной документации на АСУТП"
        excel_sheets.Range("A6:E6").Font.Size = 12
        excel_sheets.Range("A6:E6").Font.Bold = True

        excel_sheets.Range("A8:E8").MergeCells = True
        excel_sheets.Cells(8, 1).value = TB_Projekt.Text
        excel_sheets.Range("A8:E8").Font.Underline = True

        excel_sheets.Cells(10, 1).value = "№"
        excel_sheets.Cells(10, 2).value = "Стадия"
        excel_sheets.Cells(10, 3).value = "Наименование документа"
        excel_sheets.Cells(10, 4).value = "Код документа"
        excel_sheets.Cells(10, 5).value = "Часть проектной документации"
        ' Price header for column F. The heading blocks above are still merged only over A:E.
        excel_sheets.Cells(10, 6).value = "Цена, рублей"

        excel_sheets.Cells(10, 4).Orientation = 90

        excel_sheets.Range("A3:F10").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        excel_sheets.Range("A10:F10").Font.Bold = True


        ' The counters are reset. The row walk and the selection test are the same as on the first
        ' appendix, so both sheets list the same documents in the same order.
        stroka_excel = 10
        formal_num = 0
        For stroka_data2 = 0 To DG_3SP.Rows.Count - 1
            If DG_3SP.Rows(stroka_data2).Cells("razrab_dok").Value Then
                stroka_excel = stroka_excel + 1
                formal_num = formal_num + 1

                excel_sheets.Cells(stroka_excel, 1).value = formal_num
                excel_sheets.Cells(stroka_excel, 2).value = DG_3SP.Rows(stroka_data2).Cells("stadiya").Value.ToString
                excel_sheets.Cells(stroka_excel, 3).value = DG_3SP.Rows(stroka_data2).Cells("naimen_dok").Value.ToString
                excel_sheets.Cells(stroka_excel, 4).value = DG_3SP.Rows(stroka_data2).Cells("kod_dok").Value.ToString
                excel_sheets.Cells(stroka_excel, 5).value = DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString


                ' Price = the part's final ИТОГО ÷ its Кобч × the document's ves, rounded to 2
                ' decimals and formatted with grouping. For example, ИТОГО_ТЗ 50000 with Кобч_ТЗ
                ' 100 and ves 20 gives 50000 / 100 × 20 = 10000.00. When a part's selected
                ' documents have ves summing to its Кобч, their prices add up to that part's
                ' ИТОГО, apart from rounding. An empty or non-numeric box makes CDbl raise an
                ' error.
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Предпроектная часть" Then excel_sheets.Cells(stroka_excel, 6).value = Format(Math.Round((CDbl(ИТОГО_ТЗ.Text) / CDbl(Кобч_ТЗ.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                ' Each of the remaining six parts uses the same formula with its own ИТОГО and
                ' Кобч boxes. The part name must match the text exactly.
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Общесистемные решения" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_ОР.Text) / CDbl(Кобч_ОР.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Организационное обеспечение" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_ОО.Text) / CDbl(Кобч_ОО.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Информационное обеспечение" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_ИО.Text) / CDbl(Кобч_ИО.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Техническое обеспечение" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_ТО.Text) / CDbl(Кобч_ТО.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Математическое обеспечение" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_МО.Text) / CDbl(Кобч_МО.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                ' A document whose part text matches none of the seven names gets no price, and
                ' its F cell stays empty.
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Программное обеспечение" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_ПО.Text) / CDbl(Кобч_ПО.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")

            End If
        Next
        excel_sheets.Range("A11:B" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        excel_sheets.Range("D11:D" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ' Prices are right-aligned. The number, stage and code columns are centred as on the first
        ' appendix.
        excel_sheets.Range("F11:F" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

        ' Three total rows follow, each with a label merged over A:E and its amount in F.
        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":E" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).Value = "ИТОГО, Руб.:"
        ' The total is copied from ИТОГО_Знач and is not summed from column F. Because each
        ' document price is rounded on its own, the column can differ from this figure by a few
        ' kopecks.
        excel_sheets.Cells(stroka_excel, 6).Value = ИТОГО_Знач.Text

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":E" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).Value = "НДС 18%, Руб.:"
        ' The VAT and grand-total amounts are copied from the same boxes the estimate sheet uses.
        excel_sheets.Cells(stroka_excel, 6).Value = НДС.Text

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":E" & stroka_excel).MergeCells = True
        excel_sheets.Cells(stroka_excel, 1).Value = "ИТОГО с учетом НДС, Руб.:"
        excel_sheets.Cells(stroka_excel, 6).Value = ИТОГО_С_НДС.Text

        ' The counter is on the last total row, so counter − 2 is the ИТОГО row. All three total
        ' rows are made bold, with labels left and amounts right.
        excel_sheets.Range("A" & stroka_excel - 2 & ":F" & stroka_excel).Font.Bold = True
        excel_sheets.Range("A" & stroka_excel - 2 & ":E" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        excel_sheets.Range("F" & stroka_excel - 2 & ":F" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight


        ' One box covers the header, the document rows and the three total rows.
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous

        ' The signature block mirrors the first appendix, including the date row left blank.
        stroka_excel = stroka_excel + 5

        excel_sheets.Cells(stroka_excel, 1).value = "ПОДРЯДЧИК:"
        excel_sheets.Cells(stroka_excel, 4).value = "ЗАКАЗЧИК:"
        stroka_excel = stroka_excel + 1
        excel_sheets.Cells(stroka_excel, 1).value = "__________________________"
        excel_sheets.Cells(stroka_excel, 4).value = "__________________________"
        stroka_excel = stroka_excel + 1
        excel_sheets.Cells(stroka_excel, 1).value = "____________________/_________________"
        excel_sheets.Cells(stroka_excel, 4).value = "____________________/_________________"
        stroka_excel = stroka_excel + 1
        excel_sheets.Cells(stroka_excel, 1).value = """___""______________2014г."
        ' The date placeholder is overwritten with an empty string here as well.
        excel_sheets.Cells(stroka_excel, 1).value = ""

        ' Portrait layout, with the print area widened to column F for the price.
        excel_app.PrintCommunication = False
        excel_sheets.PageSetup.Orientation = Excel.XlPageOrientation.xlPortrait
        excel_sheets.PageSetup.PrintArea = "$A$1:$F$" & stroka_excel
        excel_sheets.PageSetup.FitToPagesWide = 1
        excel_sheets.PageSetup.FitToPagesTall = 0
        excel_app.PrintCommunication = True
        excel_app.ActiveWindow.View = Excel.XlWindowView.xlPageBreakPreview
        excel_app.ActiveWindow.Zoom = 100

        ' kolontituli is called for the cost sheet.
        kolontituli(excel_app, excel_sheets)


        ' Labour total for the resources sheet. It starts at 0 on every click and is increased
        ' once for each listed document.
        Dim suma_trud As Double = 0
        ' The resources appendix is placed after the cost appendix and becomes the active sheet.
        excel_book.Sheets.Add(, excel_sheets)

        'Приложение 1 (Ресурсы)****************************************************************************************************************
        excel_sheets = Globals.ThisAddIn.Application.ActiveSheet
        ' This sheet repeats the cost appendix, but column F shows labour in the unit named by
        ' ед_измерения_ресурса instead of price.
        excel_sheets.Name = "Приложение 1 (ресурсы)"

        excel_sheets.Cells.Font.Name = "Calibri"
        excel_sheets.Cells.Font.Size = 11
        excel_sheets.Cells.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        excel_sheets.Cells.VerticalAlignment = Excel.XlVAlign.xlVAlignTop
        excel_sheets.Columns("A:A").ColumnWidth = 8.5
        excel_sheets.Columns("B:B").ColumnWidth = 8.5
        excel_sheets.Columns("C:C").ColumnWidth = 70
        excel_sheets.Columns("D:D").ColumnWidth = 10.5
        excel_sheets.Columns("E:E").ColumnWidth = 29
        excel_sheets.Columns("F:F").ColumnWidth = 15
        excel_sheets.Columns("C:C").wraptext = True
        excel_sheets.Columns("E:E").wraptext = True
        ' Column F also wraps, because its header includes the unit text and may need more than
        ' one line.
        excel_sheets.Columns("F:F").wraptext = True
        excel_sheets.Cells(1, 5).value = "Приложение №1 к смете № " + TB_number.Text

        excel_sheets.Range("A5").HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

        excel_sheets.Range("A3:E3").MergeCells = True
        excel_sheets.Cells(3, 1).value = TB_Zakazchik.Text
        excel_sheets.Range("A3:E3").Font.Bold = True
        excel_sheets.Range("A3:E3").Font.Underline = True
        excel_sheets.Range("A4:E4").MergeCells = True
        excel_sheets.Cells(4, 1).value = "наименование Заказчика"
        excel_sheets.Range("A4:E4").Font.size = 8

        excel_sheets.Range("A6:E6").MergeCells = True
        excel_sheets.Cells(6, 1).value = "Состав проектной документации на АСУТП"
        excel_sheets.Range("A6:E6").Font.Size = 12
        excel_sheets.Range("A6:E6").Font.Bold = True

        excel_sheets.Range("A8:E8").MergeCells = True
        excel_sheets.Cells(8, 1).value = TB_Projekt.Text
        excel_sheets.Range("A8:E8").Font.Underline = True

        excel_sheets.Cells(10, 1).value = "№"
        excel_sheets.Cells(10, 2).value = "Стадия"
        excel_sheets.Cells(10, 3).value = "Наименование документа"
        excel_sheets.Cells(10, 4).value = "Код документа"
        excel_sheets.Cells(10, 5).value = "Часть проектной документации"
        ' The unit name is appended directly to the header text, with the leading space taken from
        ' the literal.
        excel_sheets.Cells(10, 6).value = "Трудоёмкость в " + ед_измерения_ресурса

        excel_sheets.Cells(10, 4).Orientation = 90
        excel_sheets.Range("A3:F10").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        excel_sheets.Range("A10:F10").Font.Bold = True


        ' The counters are reset, and the documents are walked with the same selection test as the
        ' two other appendices.
        stroka_excel = 10
        formal_num = 0
        For stroka_data2 = 0 To DG_3SP.Rows.Count - 1
            If DG_3SP.Rows(stroka_data2).Cells("razrab_dok").Value Then
                stroka_excel = stroka_excel + 1
                formal_num = formal_num + 1
                excel_sheets.Cells(stroka_excel, 1).value = formal_num
                excel_sheets.Cells(stroka_excel, 2).value = DG_3SP.Rows(stroka_data2).Cells("stadiya").Value.ToString
                excel_sheets.Cells(stroka_excel, 3).value = DG_3SP.Rows(stroka_data2).Cells("naimen_dok").Value.ToString
                excel_sheets.Cells(stroka_excel, 4).value = DG_3SP.Rows(stroka_data2).Cells("kod_dok").Value.ToString
                excel_sheets.Cells(stroka_excel, 5).value = DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString

                ' The same price formula as on the cost sheet puts a price into F first. The
                ' branch below then turns it into labour in the same cell.
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Предпроектная часть" Then excel_sheets.Cells(stroka_excel, 6).value = Format(Math.Round((CDbl(ИТОГО_ТЗ.Text) / CDbl(Кобч_ТЗ.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Общесистемные решения" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_ОР.Text) / CDbl(Кобч_ОР.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Организационное обеспечение" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_ОО.Text) / CDbl(Кобч_ОО.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Информационное обеспечение" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_ИО.Text) / CDbl(Кобч_ИО.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Техническое обеспечение" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_ТО.Text) / CDbl(Кобч_ТО.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Математическое обеспечение" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_МО.Text) / CDbl(Кобч_МО.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")
                If DG_3SP.Rows(stroka_data2).Cells("chast_proekt_dok").Value.ToString = "Программное обеспечение" Then excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round((CDbl(ИТОГО_ПО.Text) / CDbl(Кобч_ПО.Text)) * DG_3SP.Rows(stroka_data2).Cells("ves").Value, 2), "#,##0.00")

                ' When Цена_ресурса is Nothing or zero, the labour cell is set to 0 so no division
                ' takes place. Or evaluates both sides of the test.
                If IsNothing(Цена_ресурса) Or Цена_ресурса = 0 Then
                    excel_sheets.Cells(stroka_excel, 6).Value = 0
                Else
                    ' Reads back the price just written to F, divides it by Цена_ресурса, rounds
                    ' to 2 decimals and formats it. For example, a price of 10000.00 with
                    ' Цена_ресурса 2500 gives 4.00. This relies on Excel returning the stored cell
                    ' in a form the division accepts.
                    excel_sheets.Cells(stroka_excel, 6).Value = Format(Math.Round(excel_sheets.Cells(stroka_excel, 6).Value / Цена_ресурса, 2), "#,##0.00")
                End If
                ' The total adds the rounded per-document figures read back from the sheet, so the
                ' labour total equals the sum of column F as printed.
                suma_trud = suma_trud + CDbl(excel_sheets.Cells(stroka_excel, 6).Value)

            End If
        Next
        excel_sheets.Range("A11:B" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        excel_sheets.Range("D11:D" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        excel_sheets.Range("F11:F" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

        stroka_excel = stroka_excel + 1
        excel_sheets.Range("A" & stroka_excel & ":E" & stroka_excel).MergeCells = True
        ' The total label is merged over A:E and names the unit, for example "ИТОГО, " followed by
        ' ед_измерения_ресурса.
        excel_sheets.Cells(stroka_excel, 1).Value = "ИТОГО, " + ед_измерения_ресурса + ":"

        ' The labour total is written as a raw number. Unlike the document rows, it is not passed
        ' through Format.
        excel_sheets.Cells(stroka_excel, 6).Value = suma_trud
        excel_sheets.Range("A" & stroka_excel & ":F" & stroka_excel).Font.Bold = True
        excel_sheets.Range("A" & stroka_excel & ":E" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        excel_sheets.Range("F" & stroka_excel & ":F" & stroka_excel).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight


        ' One box covers the header, the document rows and the single total row.
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
        excel_sheets.Range("A10:F" & stroka_excel).Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous

        ' The signature block is laid out the same way as on the other two appendices.
        stroka_excel = stroka_excel + 5

        excel_sheets.Cells(stroka_excel, 1).value = "ПОДРЯДЧИК:"
        excel_sheets.Cells(stroka_excel, 4).value = "ЗАКАЗЧИК:"
        stroka_excel = stroka_excel + 1
        excel_sheets.Cells(stroka_excel, 1).value = "__________________________"
        excel_sheets.Cells(stroka_excel, 4).value = "__________________________"
        stroka_excel = stroka_excel + 1
        excel_sheets.Cells(stroka_excel, 1).value = "____________________/_________________"
        excel_sheets.Cells(stroka_excel, 4).value = "____________________/_________________"
        stroka_excel = stroka_excel + 1
        excel_sheets.Cells(stroka_excel, 1).value = """___""______________2014г."
        ' As on the other appendices, the date row is left empty.
        excel_sheets.Cells(stroka_excel, 1).value = ""

        ' Portrait page setup, one page wide, with the print area A:F.
        excel_app.PrintCommunication = False
        excel_sheets.PageSetup.Orientation = Excel.XlPageOrientation.xlPortrait
        excel_sheets.PageSetup.PrintArea = "$A$1:$F$" & stroka_excel
        excel_sheets.PageSetup.FitToPagesWide = 1
        excel_sheets.PageSetup.FitToPagesTall = 0
        excel_app.PrintCommunication = True
        excel_app.ActiveWindow.View = Excel.XlWindowView.xlPageBreakPreview
        excel_app.ActiveWindow.Zoom = 100

        ' kolontituli is called for the last sheet.
        kolontituli(excel_app, excel_sheets)


        ' The first sheet is the estimate sheet, because every appendix was inserted after it.
        ' Selecting it leaves the workbook opening on the estimate.
        excel_book.Sheets(1).select()

        ' On the success path the two switches are restored here. Execution then falls through to
        ' the label below.
        excel_app.DisplayAlerts = True
        excel_app.EnableEvents = True

' Both paths reach this label. After a normal run Err.Number is 0, so the block below is skipped.
do_exit:
        ' On an error the alert and event switches are restored and Excel is made visible, so the
        ' partly built workbook can be seen. The error text is then shown in a message box.
        If Err.Number > 0 Then
            excel_app.DisplayAlerts = True
            excel_app.EnableEvents = True
            excel_app.Visible = True
            MsgBox(Err.Description)
        End If
    End Sub

End Class
