' Searches for articles by article text, description and supplier, shows the results in a grid,
' and appends a chosen article to a specification table in the active Excel workbook. On load, the
' supplier list is filled from the database. The specification list is filled from the Tabl_KTS
' table on the "Проект" sheet only when the workbook carries the UID_KTS marker. The name chosen
' in the Specification box decides which worksheet is activated, which table "Tabl_" plus that
' name receives added articles, and whether a grid double click adds an article or copies a cell.
Imports Microsoft.Office.Interop
Public Class FormFind
    ''' <summary>
    ''' FormFind_Load compares this marker with cell A1 of the workbook's first sheet. The
    ''' specification controls stay enabled only when they are equal.
    ''' </summary>
    Public Const UID_KTS As String = "324123falkfqsdgnpn534dshd265"

    '----------------------------------------------------------------------------------------------------------------------
    'нажатие кнопки 
    '----------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        label_naideno.Text = "Выполняется поиск"
        ' Repainting here lets the status text appear before the search call blocks the form.
        Me.Update()
        ' At least one of the article or description fields must be filled. The supplier filter
        ' alone is not enough to start a search.
        If article.Text = "" And description.Text = "" Then
            MsgBox("Для поиска необходимо заполнить хотя бы одно из полей.")
            label_naideno.Text = "Заполните поля для поиска"
            Exit Sub
        End If

        Dim tabl_to_raskenka As DataTable
        tabl_to_raskenka = New DataTable
        Dim class_bd As Class_access_bd
        class_bd = New Class_access_bd
        Dim str_suppliers As String
        str_suppliers = Suppliers.Text
        ' "Все" is the first item that загрузка_фильтров_для_поиска puts in the list. Choosing it
        ' sends an empty supplier argument instead of a supplier name.
        If str_suppliers = "Все" Then
            str_suppliers = ""
        End If

        tabl_to_raskenka = class_bd.read_on_art_descr(article.Text, description.Text, str_suppliers, "", "", "", "", _
                                                      "", "", "", "", "", "", False)

        ' A Nothing result ends the handler quietly, so the grid and status text keep their
        ' previous contents.
        If IsNothing(tabl_to_raskenka) Then
            Exit Sub
        End If
        DataGridView1.DataSource = tabl_to_raskenka
        label_naideno.Text = "Всего найдено: " & DataGridView1.Rows.Count

        ' The fixed widths index columns 0 through 11, so the result table needs at least twelve
        ' columns.
        DataGridView1.Columns(0).Width = 85
        DataGridView1.Columns(1).Width = 85
        DataGridView1.Columns(2).Width = 250
        DataGridView1.Columns(3).Width = 50
        DataGridView1.Columns(4).Width = 40
        DataGridView1.Columns(5).Width = 30
        DataGridView1.Columns(6).Width = 50
        DataGridView1.Columns(7).Width = 50
        DataGridView1.Columns(8).Width = 30
        DataGridView1.Columns(9).Width = 30
        DataGridView1.Columns(10).Width = 50
        DataGridView1.Columns(11).Width = 30

    End Sub

    
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' With a specification chosen, a double click adds the article from column 0; otherwise it
        ' copies the current cell's value, when there is one, to the clipboard.
        If Specification.Text <> "" Then
            ' Double clicks on the column header arrive with RowIndex -1 and are ignored.
            If e.RowIndex >= 0 Then
                add_to_specification(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString())
            End If
        ElseIf DataGridView1.CurrentCell IsNot Nothing AndAlso Convert.ToString(DataGridView1.CurrentCell.Value) <> "" Then
            My.Computer.Clipboard.SetText(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(DataGridView1.CurrentCell.ColumnIndex).Value.ToString())
        End If
    End Sub

  
    
    '----------------------------------------------------------------------------------------------------------------------

    '----------------------------------------------------------------------------------------------------------------------
    'загрузка формы
    '----------------------------------------------------------------------------------------------------------------------
    Private Sub FormFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without the marker, both the specification box and Btn_add are disabled. The grid double
        ' click then only copies cell values.
        If CStr(Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(1).cells(1, 1).value) = FormFind.UID_KTS Then
            Dim tabl_KTS_list As Microsoft.Office.Interop.Excel.ListObject
            tabl_KTS_list = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").ListObjects("Tabl_KTS")
            ' Each data row of Tabl_KTS holds one specification name in its first column. An empty
            ' table disables adding.
            If tabl_KTS_list.ListRows.Count > 0 Then
                '-------------------------------заполняем комбобокс спецификации------------------------------
                For i As Integer = 1 To tabl_KTS_list.ListRows.Count
                    Specification.Items.Add(tabl_KTS_list.DataBodyRange(i, 1).value)
                Next
            Else
                Specification.Enabled = False
                Btn_add.Enabled = False
            End If

            ' If the active sheet is itself one of the listed specifications, it is preselected.
            If proverka_tek_list_element_kts() = True Then
                Specification.Text = Globals.ThisAddIn.Application.ActiveSheet.name
            End If
        Else
            Specification.Enabled = False
            Btn_add.Enabled = False
        End If

        ' A single selected cell that holds a value is used to prefill the article field.
        ' Multi-cell selections are ignored.
        If Globals.ThisAddIn.Application.Selection.Rows.Count = 1 And _
        Globals.ThisAddIn.Application.Selection.columns.Count = 1 Then
            If Not (IsNothing(Globals.ThisAddIn.Application.ActiveCell.value)) Then
                article.Text = Globals.ThisAddIn.Application.ActiveCell.value().ToString()
            End If
        End If
        загрузка_фильтров_для_поиска()
    End Sub


    Sub загрузка_фильтров_для_поиска()
        Dim class_bd As Class_access_bd

        class_bd = New Class_access_bd
        ' The supplier list is only rebuilt when a connection to the "Price" database is obtained.
        If Not IsNothing(class_bd.connect_to_bd("Price", True, "", "")) Then

            Dim tabl_all_value As DataTable
            tabl_all_value = New DataTable

            '------------------------------postachik---------------------------------------------------------
            Suppliers.Items.Clear()
            Suppliers.Items.Add("Все")
            ' Suppliers are returned distinct and sorted, and are added after "Все".
            tabl_all_value = class_bd.read_on_zapros("select distinct supplier from suppliers order by supplier")

            ' A failed query closes the connection, and the list keeps only "Все".
            If IsNothing(tabl_all_value) Then
                MsgBox("Ошибка обращения к БД.")
                class_bd.connect_close()
                Exit Sub
            End If
            For Each postachik In tabl_all_value.Rows
                Suppliers.Items.Add(postachik.Item(0).ToString())
            Next

        End If
    End Sub
    '----------------------------------------------------------------------------------------------------------------------

    '----------------------------------------------------------------------------------------------------------------------
    'проверка на совпадение имени текущего листа с именами в табилце ктс спецификации, если есть - вернет true
    '----------------------------------------------------------------------------------------------------------------------
    Function proverka_tek_list_element_kts() As Boolean

        Dim worksheet_current As Excel.Worksheet
        Dim workbook_NS As Excel.Worksheet
        Dim all_element_list As Microsoft.Office.Interop.Excel.ListObject

        worksheet_current = Globals.ThisAddIn.Application.ActiveWorkbook.ActiveSheet
        workbook_NS = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект")
        all_element_list = workbook_NS.ListObjects("Tabl_KTS")

        ' The scan compares each name in column 1 with the active sheet's name and returns True at
        ' the first match. An empty table gives False.
        For i As Integer = 1 To all_element_list.ListRows.Count
            If all_element_list.DataBodyRange(i, 1).value = worksheet_current.Name Then
                Return True
            End If
        Next
        Return False
    End Function


    Private Sub article_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles article.KeyPress

        ' Only the apostrophe key is altered. Every other keystroke in the article field passes
        ' through unchanged.
        If e.KeyChar = "'" Then
            e.KeyChar = ""
        End If
    End Sub

    Private Sub Btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_add.Click
        ' The article comes from column 0 of the current grid row, and is added only when a
        ' specification is chosen.
        If Specification.Text <> "" And DataGridView1.Rows.Count > 0 Then
            add_to_specification(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString())
        End If
    End Sub

    Sub add_to_specification(art As String)
        Dim tabl_KTS_list As Microsoft.Office.Interop.Excel.ListObject
      
        ' The target worksheet and table are both derived from the chosen name. For a
        ' specification "X", the code uses sheet "X" and its table "Tabl_X".
        tabl_KTS_list = Globals.ThisAddIn.Application.ActiveWorkbook.Sheets(Specification.Text).ListObjects("Tabl_" & Specification.Text)
        tabl_KTS_list.ListRows.Add()

        ' ListRows.Add appends a row at the end, so after the call ListRows.Count is the index of
        ' the new row. The count must be read after Add for the article to land in that row's
        ' first column.
        tabl_KTS_list.DataBodyRange(tabl_KTS_list.ListRows.Count, 1).Value = art

    End Sub

    Private Sub Specification_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Specification.SelectedIndexChanged
        ' Picking a specification activates its worksheet, so the table that add_to_specification
        ' writes to is on screen.
        Globals.ThisAddIn.Application.Worksheets(Specification.Text).Select()
    End Sub
End Class
