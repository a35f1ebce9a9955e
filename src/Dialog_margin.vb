''' <summary>
''' Lets the user set a target markup, price, margin, discount off the current price or discount off
''' tariff for a set of estimate rows, and writes the resulting per-row markups to column 14 of a
''' worksheet. A caller fills arr with one line per item and sets k_arr and sheet_name;
''' Dialog_margin_Load turns those lines into totals and min/max figures. Each ValueChanged handler
''' derives the other target controls from the one edited, and clears enable_events while it writes
''' so the sibling handlers stay quiet. make_nacenka2, run by the apply and OK buttons, turns the
''' chosen target into per-row markups by the selected tab, updates arr and reloads the totals.
''' rashchet_tek_nacenku, make_nacenka and the equal-markup button work on an Excel table named from
''' the active row of the "Проект" sheet rather than on arr.
''' </summary>
Public Class Dialog_margin

    ''' <summary>
    ''' Worksheet whose column 14 make_nacenka2 overwrites, at the sheet rows held in arr(1, i).
    ''' </summary>
    Public sheet_name As String
    ''' <summary>
    ''' Sum of arr(2, i) * arr(3, i); the divisor of every discount-from-tariff figure.
    ''' </summary>
    Private r_stoimost_po_tarifu As Double                           'Цена при на основании тарифа с учетом проектных скидок
    Private r_sebestoimost As Double                           'Себестоимость (ресурсоперечислений)
    ''' <summary>
    ''' Sum of arr(7, i) over all rows; the divisor of the discount shown in skidka.
    ''' </summary>
    Private r_stoimost As Double
    Private r_max_tek_nacenka As Double
    ''' <summary>
    ''' Starts far above any markup so the first row always replaces it; with k_arr = 0 it and the
    ''' other min/max fields keep their starting values.
    ''' </summary>
    Private r_min_tek_nacenka As Double = 100000000000.0
    Private r_Tek_skidka_ot_tarifa_max As Double = -10000000000
    Private r_Tek_skidka_ot_tarifa_min As Double = +1000000000
    Private r_Tarif_skidka_max As Double
    Private r_Tarif_skidka_min As Double = +10000000000

    ''' <summary>
    ''' Cleared while a routine writes to the target controls, so the ValueChanged handlers it sets
    ''' off return at once instead of deriving values again.
    ''' </summary>
    Private enable_events As Boolean = True

    ''' <summary>
    ''' Per-item table, items 1 to k_arr, index 0 unused. Column 1 is a sheet row. Columns 2 and 3
    ''' multiply into the tariff amount. Column 4 is a fraction, and arr(3)*(1-arr(4)) is the unit
    ''' base in the tariff tab. Column 5 is cost, column 6 the markup fraction and column 7 the
    ''' price, kept as arr(5)*(1+arr(6)) after each apply. Columns 8 to 17 are scratch values for
    ''' make_nacenka2.
    ''' </summary>
    Public arr(17, 10000) As Object
    ''' <summary>
    ''' Number of filled items in arr; set it before the form is shown.
    ''' </summary>
    Public k_arr As Integer = 0
    ''' <summary>
    ''' Builds every displayed figure from arr. make_nacenka2 calls it again after it changes arr(6)
    ''' and arr(7).
    ''' </summary>
    Sub Dialog_margin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Reset here, not only by the field initialisers, because this runs again after every
        ' apply.
        r_stoimost_po_tarifu = 0
        r_sebestoimost = 0
        r_stoimost = 0
        r_max_tek_nacenka = 0
        r_min_tek_nacenka = 100000000000.0
        r_Tek_skidka_ot_tarifa_max = -10000000000
        r_Tek_skidka_ot_tarifa_min = +1000000000
        r_Tarif_skidka_max = 0
        r_Tarif_skidka_min = +10000000000

        For i1 = 1 To k_arr

            r_stoimost_po_tarifu = r_stoimost_po_tarifu + arr(2, i1) * arr(3, i1)
            If arr(4, i1) > r_Tarif_skidka_max Then
                r_Tarif_skidka_max = arr(4, i1)
            End If
            If arr(4, i1) < r_Tarif_skidka_min Then
                r_Tarif_skidka_min = arr(4, i1)
            End If
            r_sebestoimost = r_sebestoimost + arr(5, i1)
            If arr(6, i1) > r_max_tek_nacenka Then
                r_max_tek_nacenka = arr(6, i1)
            End If

            If arr(6, i1) < r_min_tek_nacenka Then
                r_min_tek_nacenka = arr(6, i1)
            End If
            r_stoimost = r_stoimost + arr(7, i1)
            ' Per-item discount off tariff, 1 - price / tariff amount; for example arr(2) = 2,
            ' arr(3) = 50 and arr(7) = 80 give 1 - 80/100 = 0.20.
            If 1 - arr(7, i1) / (arr(3, i1) * arr(2, i1)) > r_Tek_skidka_ot_tarifa_max Then
                r_Tek_skidka_ot_tarifa_max = 1 - arr(7, i1) / (arr(3, i1) * arr(2, i1))
            End If
            If 1 - arr(7, i1) / (arr(3, i1) * arr(2, i1)) < r_Tek_skidka_ot_tarifa_min Then
                r_Tek_skidka_ot_tarifa_min = 1 - arr(7, i1) / (arr(3, i1) * arr(2, i1))
            End If

        Next
        max_tek_nacenka.Text = Format(Math.Round(r_max_tek_nacenka * 100, 2), "#,##0.00")
        ' Average markup from the totals, not an average of item markups: cost 1000 and price 1200
        ' give (1.2 - 1) * 100 = 20.00.
        tek_nacenka.Text = Format(Math.Round(((r_stoimost / r_sebestoimost) - 1) * 100, 2), "#,##0.00")
        min_tek_nacenka.Text = Format(Math.Round(r_min_tek_nacenka * 100, 2), "#,##0.00")

        ' Minimum and recommended markups come from cells B254 and B253 of the first worksheet,
        ' already in percent, since the code divides them by 100 wherever it uses them.
        min_nacenka.Text = Format(Math.Round(Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(1).cells(254, 2).value, 2), "#,##0.00")
        nacenka_rek.Text = Format(Math.Round(Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(1).cells(253, 2).value, 2), "#,##0.00")

        ' Starts the target at the current markup. The direct handler call at the end derives the
        ' other targets even if this assignment raises no event.
        ust_nacenku.Value = CDbl(tek_nacenka.Text)
        Tek_skidka_ot_tarifa_max.Text = Format(Math.Round(r_Tek_skidka_ot_tarifa_max * 100, 2), "#,##0.00")
        ' With price 1200 and tariff amount 1500 this shows (1 - 0.8) * 100 = 20.00.
        Tek_skidka_ot_tarifa_sred.Text = Format(Math.Round(((1 - r_stoimost / r_stoimost_po_tarifu) * 100), 2), "#,##0.00")
        Tek_skidka_ot_tarifa_min.Text = Format(Math.Round(r_Tek_skidka_ot_tarifa_min * 100, 2), "#,##0.00")
        Tarif_skidka_max.Text = Format(Math.Round(r_Tarif_skidka_max * 100, 2), "#,##0.00")
        Tarif_skidka_sred.Text = Format(Math.Round(((1 - r_sebestoimost / r_stoimost_po_tarifu) * 100), 2), "#,##0.00")
        Tarif_skidka_min.Text = Format(Math.Round(r_Tarif_skidka_min * 100, 2), "#,##0.00")
        Tarif_stoimost.Text = Format(Math.Round(r_stoimost_po_tarifu, 2), "#,##0.00")
        ' Largest discount off the current price that still keeps the minimum markup: cost 1000,
        ' minimum 10 and price 1200 give (1 - 1100/1200) * 100 = 8.33. The result is left without
        ' the grouping format.
        max_skidka.Text = Math.Round(((1 - (r_sebestoimost * (1 + (min_nacenka.Text / 100)) / r_stoimost)) * 100), 2)

        tek_stoimost.Text = Format(Math.Round(r_stoimost, 2), "#,##0.00")
        tek_marja.Text = Format(Math.Round((r_stoimost - r_sebestoimost), 2), "#,##0.00")
        sebestoimost.Text = Format(Math.Round(r_sebestoimost, 2), "#,##0.00")

        ' The formatted text is parsed back as a number: cost 1000 and minimum 10.00 give 1100.00,
        ' and the next line gives a margin of 100.00.
        min_stoimost.Text = Format(Math.Round(r_sebestoimost * ((min_nacenka.Text / 100) + 1), 2), "#,##0.00")
        min_marja.Text = Format(Math.Round((min_stoimost.Text - r_sebestoimost), 2), "#,##0.00")
        stoimost_rek.Text = Format(Math.Round(r_sebestoimost * ((nacenka_rek.Text / 100) + 1), 2), "#,##0.00")
        marja_rek.Text = Format(Math.Round((stoimost_rek.Text - r_sebestoimost), 2), "#,##0.00")

        ' Discount off tariff at the minimum price: 1100 against a tariff amount of 1500 gives
        ' 26.67.
        Skidka_ot_tarifa_max.Text = Format(Math.Round((1 - (min_stoimost.Text / r_stoimost_po_tarifu)) * 100, 2), "#,##0.00")

        ust_nacenku_ValueChanged(Nothing, Nothing)

    End Sub
    ''' <summary>
    ''' Refreshes the current figures from the Excel table of the active row instead of from arr.
    ''' Column 1 of that row on the "Проект" sheet names both the worksheet and its table "Tabl_"
    ''' &amp; name. enable_events stays off throughout, so its writes to the target controls do not
    ''' run the derivations based on r_sebestoimost.
    ''' </summary>
    Sub rashchet_tek_nacenku()
        enable_events = False

        Dim tabl_name As String
        tabl_name = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").cells(Globals.ThisAddIn.Application.ActiveCell.Row, 1).value

        Dim tabl As Microsoft.Office.Interop.Excel.ListObject
        tabl = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(tabl_name).ListObjects("Tabl_" & tabl_name)

        Dim minimal_tekushaya_nacenka As Double, maksimalnaya_tekushaya_nacenka As Double
        minimal_tekushaya_nacenka = 100000000000000.0R
        maksimalnaya_tekushaya_nacenka = 0.0R
        For i5 = 1 To tabl.ListRows.Count
            ' Items whose first column starts with "*" are skipped here and in every routine that
            ' edits the table.
            If Mid(tabl.DataBodyRange(i5, 1).Value, 1, 1) <> "*" Then
                If tabl.DataBodyRange(i5, 14).Value < minimal_tekushaya_nacenka Then
                    minimal_tekushaya_nacenka = tabl.DataBodyRange(i5, 14).Value
                End If
                If tabl.DataBodyRange(i5, 14).Value > maksimalnaya_tekushaya_nacenka Then
                    maksimalnaya_tekushaya_nacenka = tabl.DataBodyRange(i5, 14).Value
                End If
            End If
        Next
        min_tek_nacenka.Text = Math.Round(minimal_tekushaya_nacenka * 100, 7)
        max_tek_nacenka.Text = Math.Round(maksimalnaya_tekushaya_nacenka * 100, 7)

        ' The active cell's value is read as the item's markup fraction and shown times 100.
        tek_nacenka.Text = Math.Round(100 * Globals.ThisAddIn.Application.ActiveCell.Value, 7)
        ust_nacenku.Value = CDbl(tek_nacenka.Text)

        ' Column 4 of the active row is the base the markup applies to, and column 6 is the price.
        ' With 1000 and 1200 and a minimum of 10, min_stoimost is 1100, min_marja 100 and
        ' tek_marja 200.
        tek_stoimost.Text = Math.Round(Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").cells(Globals.ThisAddIn.Application.ActiveCell.Row, 6).value, 2)

        min_stoimost.Text = Math.Round(((min_nacenka.Text / 100) + 1) * Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 4).Value, 2)
        min_marja.Text = Math.Round(Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 4).Value * min_nacenka.Text / 100)
        tek_marja.Text = Math.Round(Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").cells(Globals.ThisAddIn.Application.ActiveCell.Row, 6).value - Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").cells(Globals.ThisAddIn.Application.ActiveCell.Row, 4).value)

        ' Margin rounded to a whole number: 15 percent on a base of 1000 gives 150.
        ust_marja.Value = Math.Round(ust_nacenku.Value * Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 4).Value / 100)

        If CStr(ust_nacenku.Value) <> "" And Convert.ToDouble(ust_nacenku.Value) >= CDbl(min_nacenka.Text) Then
            ust_stoimost.Value = Math.Round(Globals.ThisAddIn.Application.ActiveSheet.Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 4).Value, 2) * (1 + ust_nacenku.Value / 100)
            ' Discount of the target price from the column 6 price: 1000 * 1.15 / 1200 gives
            ' -(0.9583 - 1) * 100 = 4.167.
            skidka.Value = -1 * Math.Round((((Globals.ThisAddIn.Application.ActiveSheet.Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 4).Value * ((ust_nacenku.Value / 100) + 1) / Globals.ThisAddIn.Application.ActiveSheet.Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 6).Value) - 1)) * 100, 3)
        Else
            ust_stoimost.Value = 0
            skidka.Value = 0
        End If
        enable_events = True
    End Sub
    ''' <summary>
    ''' Derives markup, margin and both discounts from a typed total price.
    ''' </summary>
    Private Sub ust_stoimost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ust_stoimost.ValueChanged
        If enable_events = True Then
            enable_events = False
            ' Unchecking raises Stoimost_po_tarifu_CheckedChanged, which enables the
            ' tariff-discount control again; that handler does not look at enable_events.
            Stoimost_po_tarifu.Checked = False
            ' A price below min_stoimost zeroes the other targets and paints all five red. The
            ' typed price itself is left in place.
            If CStr(ust_stoimost.Value) <> "" And Convert.ToDouble(ust_stoimost.Value) >= CDbl(min_stoimost.Text) Then
                ' Cost 1000 and price 1140 give markup 14 and margin 140. With current price 1200
                ' skidka is 5.000, and with tariff amount 1500 the tariff discount is 24.
                ust_nacenku.Value = Math.Round(((ust_stoimost.Value / r_sebestoimost) - 1) * 100, 10)
                ust_marja.Value = Math.Round(ust_nacenku.Value * r_sebestoimost / 100)
                skidka_ot_tarifa.Value = ((1 - (ust_stoimost.Value / r_stoimost_po_tarifu)) * 100)
                skidka.Value = -1 * Math.Round(((r_sebestoimost * ((ust_nacenku.Value / 100) + 1) / r_stoimost) - 1) * 100, 3)

                ust_nacenku.ForeColor = Color.Black
                ust_stoimost.ForeColor = Color.Black
                ust_marja.ForeColor = Color.Black
                skidka_ot_tarifa.ForeColor = Color.Black
                skidka.ForeColor = Color.Black
            Else
                ust_nacenku.Value = 0
                ust_marja.Value = 0
                skidka_ot_tarifa.Value = 0
                skidka.Value = 0

                ust_nacenku.ForeColor = Color.Red
                ust_stoimost.ForeColor = Color.Red
                ust_marja.ForeColor = Color.Red
                skidka_ot_tarifa.ForeColor = Color.Red
                skidka.ForeColor = Color.Red
            End If
            enable_events = True
        End If
    End Sub

    ''' <summary>
    ''' Derives price, margin and both discounts from the target markup. Dialog_margin_Load also
    ''' calls it directly.
    ''' </summary>
    Private Sub ust_nacenku_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ust_nacenku.ValueChanged
        If enable_events = True Then
            enable_events = False
            Stoimost_po_tarifu.Checked = False
            If CStr(ust_nacenku.Value) <> "" And Convert.ToDouble(ust_nacenku.Value) >= CDbl(min_nacenka.Text) Then
                ' Markup 15 on cost 1000 gives price 1150 and margin 150. Against tariff amount
                ' 1500 the tariff discount is 23.33, and against current price 1200 skidka is
                ' 4.167.
                ust_stoimost.Value = r_sebestoimost * (1 + ust_nacenku.Value / 100)
                ust_marja.Value = r_sebestoimost * (ust_nacenku.Value / 100)
                skidka_ot_tarifa.Value = ((1 - (ust_stoimost.Value / r_stoimost_po_tarifu)) * 100)
                skidka.Value = -1 * Math.Round(((r_sebestoimost * ((ust_nacenku.Value / 100) + 1) / r_stoimost) - 1) * 100, 3)

                ust_nacenku.ForeColor = Color.Black
                ust_stoimost.ForeColor = Color.Black
                ust_marja.ForeColor = Color.Black
                skidka_ot_tarifa.ForeColor = Color.Black
                skidka.ForeColor = Color.Black
            Else
                ust_stoimost.Value = 0
                ust_marja.Value = 0
                skidka_ot_tarifa.Value = 0
                skidka.Value = 0

                ust_nacenku.ForeColor = Color.Red
                ust_stoimost.ForeColor = Color.Red
                ust_marja.ForeColor = Color.Red
                skidka_ot_tarifa.ForeColor = Color.Red
                skidka.ForeColor = Color.Red
            End If
            enable_events = True
        End If
    End Sub

    ''' <summary>
    ''' Treats the value as a percent discount off the current total price and derives the markup
    ''' from it.
    ''' </summary>
    Private Sub skidka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skidka.ValueChanged
        If enable_events = True Then
            enable_events = False
            Stoimost_po_tarifu.Checked = False
            ' Price 1200 and discount 5 give (1140 / 1000 - 1) * 100 = 14 with cost 1000.
            ust_nacenku.Value = ((r_stoimost - r_stoimost * (Val(skidka.Value) / 100)) / r_sebestoimost - 1) * 100
            ' Val reads only a period as decimal separator and stops at the first other character,
            ' whereas the sibling handlers parse with CDbl.
            If CStr(ust_nacenku.Value) <> "" And Val(ust_nacenku.Value) >= Val(min_nacenka.Text) Then
                ust_stoimost.Value = Math.Round(r_sebestoimost, 2) * (1 + Val(ust_nacenku.Value) / 100)
                ust_marja.Value = Math.Round(ust_nacenku.Value * r_sebestoimost / 100)
                skidka_ot_tarifa.Value = ((1 - (ust_stoimost.Value / r_stoimost_po_tarifu)) * 100)

                ust_nacenku.ForeColor = Color.Black
                ust_stoimost.ForeColor = Color.Black
                ust_marja.ForeColor = Color.Black
                skidka_ot_tarifa.ForeColor = Color.Black
                skidka.ForeColor = Color.Black
            Else
                ust_stoimost.Value = 0
                ust_marja.Value = 0
                skidka_ot_tarifa.Value = 0

                ust_nacenku.ForeColor = Color.Red
                ust_stoimost.ForeColor = Color.Red
                ust_marja.ForeColor = Color.Red
                skidka_ot_tarifa.ForeColor = Color.Red
                skidka.ForeColor = Color.Red
            End If

            ' Runs with enable_events still off, so zeroing a markup below the minimum sets off no
            ' other handler.
            If Val(ust_nacenku.Value) < Val(min_nacenka.Text) Then
                ust_nacenku.Value = 0
            End If
            enable_events = True
        End If
    End Sub

    Private Sub Btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the target markup as one fraction to column 14 of every item not marked "*" in the
    ''' active row's table, then reloads the figures from the table.
    ''' </summary>
    Private Sub Btn_odinak_nacenk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_odinak_nacenk.Click
        'Устанавливаем одинаковую наценку
        enable_events = False

        Dim tabl_name As Object
        tabl_name = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 1).Value
        Dim tabl As Microsoft.Office.Interop.Excel.ListObject
        tabl = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(tabl_name).ListObjects("Tabl_" & tabl_name)

        Dim ob_min_nacenka As Double
        ob_min_nacenka = Val(min_nacenka.Text) / 100

        Dim ust_min_marja As Object
        ust_min_marja = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 8).Value

        Dim ust_nacenka1 As Double
        ust_nacenka1 = Val(ust_nacenku.Value) / 100

        ' Compared at 3 decimals, so 12.0004 percent against a minimum of 12 passes: both round to
        ' 0.120.
        If Math.Round(ust_nacenka1, 3) < Math.Round(ob_min_nacenka, 3) Then
            MsgBox("Наценка не может быть меньше минимальной")
            ' Restored before the early return; otherwise every ValueChanged handler would stay
            ' silent.
            enable_events = True
            Return
        End If

        For i = 1 To tabl.ListRows.Count

            If Mid(tabl.DataBodyRange(i, 1).Value, 1, 1) <> "*" Then

                tabl.DataBodyRange(i, 14).Value = ust_nacenka1

            End If

        Next

        ' Turned back on before the call, which clears it again for its own writes.
        enable_events = True

        rashchet_tek_nacenku()

    End Sub
    ''' <summary>
    ''' Moves the active row's overall markup toward the target by adding a share of the needed
    ''' extra margin to each table item's markup, repeating until the row's markup from columns 4
    ''' and 6 meets the target.
    ''' </summary>
    Sub make_nacenka()

        Dim tabl_name As Object
        tabl_name = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 1).Value
        Dim tabl As Microsoft.Office.Interop.Excel.ListObject

        'Находим минимальную наценку

        Dim ob_min_nacenka As Double
        ob_min_nacenka = Val(min_nacenka.Text) / 100
        'Находим коээфициенты

        Dim tek_marja As Object
        Dim tek_stoimost As Object

        tek_stoimost = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 4).Value
        tek_marja = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 6).Value

        Dim k_tek_marge As Object
        ' Current overall markup: base 1000 and price 1200 give 0.20. A target of 15 gives stepen
        ' = -0.05.
        k_tek_marge = (tek_marja / tek_stoimost) - 1

        Dim stepen As Object
        stepen = (Val(ust_nacenku.Value) / 100 - k_tek_marge)

        Dim proeden As Object
        proeden = tek_stoimost * stepen

        Dim stepen1 As Object
        stepen1 = Val(ust_nacenku.Value) / 100 - k_tek_marge

        ' k_tek_marge + stepen equals the target fraction, so this checks the target against the
        ' minimum at 3 decimals.
        If Math.Round(k_tek_marge + stepen, 3) < Math.Round(ob_min_nacenka, 3) Then
            MsgBox("Наценка не может быть меньше минимальной")
            Return
        End If

        tabl = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets(tabl_name).ListObjects("Tabl_" & tabl_name)

        Dim stoimost_cikl As Object
        Dim marja_cikl As Object
        Dim k_marge_cikl As Object
        Dim prirost As Object
        Dim est_minimum As Object
        Dim dobavka As Object
        Dim stoimost_posle As Object
        Dim marja_posle As Object
        Dim k_marge_posle As Object
        Dim ostatok As Object

        While True
            ' Read again each pass, so the loop depends on columns 4 and 6 of the active row
            ' reflecting the column 14 values written in the previous pass.
            stoimost_cikl = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 4).Value
            marja_cikl = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 6).Value
            k_marge_cikl = (marja_cikl / stoimost_cikl) - 1
            prirost = stoimost_cikl * stepen1
            est_minimum = False

            For i = 1 To tabl.ListRows.Count

                If Mid(tabl.DataBodyRange(i, 1).Value, 1, 1) <> "*" Then

                    ' Each item gets the needed extra margin in proportion to its column 16 value
                    ' against the row total, divided by column 13 to turn it into a markup change.
                    dobavka = tabl.DataBodyRange(i, 16).Value / marja_cikl * prirost / tabl.DataBodyRange(i, 13).Value
                    tabl.DataBodyRange(i, 14).Value = tabl.DataBodyRange(i, 14).Value + dobavka
                    ' An item pushed below the minimum is held at it, and est_minimum records that
                    ' some of the change was lost.
                    If tabl.DataBodyRange(i, 14).Value < ob_min_nacenka Then
                        tabl.DataBodyRange(i, 14).Value = ob_min_nacenka
                        est_minimum = True
                    End If

                End If

            Next

            stoimost_posle = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 4).Value
            marja_posle = Globals.ThisAddIn.Application.ActiveWorkbook.Worksheets("Проект").Cells(Globals.ThisAddIn.Application.ActiveCell.Row, 6).Value
            k_marge_posle = (marja_posle / stoimost_posle) - 1

            ' Exits once the achieved change equals stepen at 7 decimals.
            If Math.Round(k_marge_posle - k_tek_marge - stepen, 7) = 0 Then
                Exit While
            End If

            ' When lowering, if the change so far is smaller than asked and items were held at the
            ' minimum, the next pass uses a fixed step of -0.01.
            If stepen < 0 And k_tek_marge - k_marge_posle < stepen * -1 And est_minimum Then
                stepen1 = -0.01
            Else
                ' Otherwise the remaining gap drives the next pass. A gap of 0.0001 or less, or an
                ' overshoot, which gives a negative gap, ends the loop.
                ostatok = -1 * Math.Round(k_marge_posle - k_tek_marge - stepen, 5)
                If ostatok > 0.0001 Then
                    stepen1 = ostatok
                Else
                    Exit While
                End If
            End If
        End While

        rashchet_tek_nacenku()

    End Sub

    Private Sub Btn_prim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_prim.Click
        'Применяем результат
        make_nacenka2()

    End Sub

    ''' <summary>
    ''' Closes even when make_nacenka2 returned early after its minimum-markup message.
    ''' </summary>
    Private Sub Btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ok.Click
        make_nacenka2()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Derives markup, price and both discounts from a target margin, compared with min_marja.
    ''' </summary>
    Private Sub ust_marja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ust_marja.ValueChanged
        If enable_events = True Then
            enable_events = False
            Stoimost_po_tarifu.Checked = False
            If CStr(ust_marja.Value) <> "" And Convert.ToDouble(ust_marja.Value) >= CDbl(min_marja.Text) Then
                ' Markup is rounded to a whole percent, with halves going to the even number:
                ' margin 145 on cost 1000 gives 14.5, then 14, so the next line sets the price to
                ' 1140.
                ust_nacenku.Value = Math.Round((((r_sebestoimost + ust_marja.Value) / r_sebestoimost) - 1) * 100)
                ust_stoimost.Value = Math.Round(((ust_nacenku.Value / 100) + 1) * r_sebestoimost)
                skidka_ot_tarifa.Value = ((1 - (ust_stoimost.Value / r_stoimost_po_tarifu)) * 100)
                skidka.Value = -1 * Math.Round(((r_sebestoimost * ((ust_nacenku.Value / 100) + 1) / r_stoimost) - 1) * 100, 3)

                ust_nacenku.ForeColor = Color.Black
                ust_stoimost.ForeColor = Color.Black
                ust_marja.ForeColor = Color.Black
                skidka_ot_tarifa.ForeColor = Color.Black
                skidka.ForeColor = Color.Black
            Else
                ust_nacenku.Value = 0
                ust_stoimost.Value = 0
                skidka_ot_tarifa.Value = 0
                skidka.Value = 0

                ust_nacenku.ForeColor = Color.Red
                ust_stoimost.ForeColor = Color.Red
                ust_marja.ForeColor = Color.Red
                skidka_ot_tarifa.ForeColor = Color.Red
                skidka.ForeColor = Color.Red
            End If
            enable_events = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the total price for a uniform discount off tariff, with each item held at no less
    ''' than its minimum-markup price.
    ''' </summary>
    Private Sub skidka_ot_tarifa_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skidka_ot_tarifa.ValueChanged
        If enable_events = True Then
            enable_events = False
            ' Discounts of 100 or more are rejected like an empty value.
            If CStr(skidka_ot_tarifa.Value) <> "" And skidka_ot_tarifa.Value < 100 Then
                Dim r_stoimost1 As Double
                For i = 1 To k_arr
                    ' Unit base arr(3)*(1-arr(4)): tariff 100 with arr(4) = 0.40 gives 60, and the
                    ' minimum price at 10 percent is 66. A 25 percent discount gives 75, above 66,
                    ' so 75 is used. A 35 percent discount gives 65, so 66 is used.
                    If ((1 + (min_nacenka.Text / 100)) * arr(3, i) * (1 - arr(4, i)) < (arr(3, i) * (1 - (skidka_ot_tarifa.Value / 100)))) Then
                        r_stoimost1 = r_stoimost1 + arr(2, i) * arr(3, i) * (1 - (skidka_ot_tarifa.Value / 100))
                    Else
                        r_stoimost1 = r_stoimost1 + arr(2, i) * arr(3, i) * (1 - arr(4, i)) * (1 + (min_nacenka.Text / 100))
                    End If
                Next
                ust_stoimost.Value = r_stoimost1
                ust_nacenku.Value = ((ust_stoimost.Value / r_sebestoimost) - 1) * 100
                ust_marja.Value = r_stoimost1 - r_sebestoimost
                skidka.Value = -1 * Math.Round(((r_sebestoimost * ((ust_nacenku.Value / 100) + 1) / r_stoimost) - 1) * 100, 3)

                ust_nacenku.ForeColor = Color.Black
                ust_stoimost.ForeColor = Color.Black
                ust_marja.ForeColor = Color.Black
                skidka_ot_tarifa.ForeColor = Color.Black
                skidka.ForeColor = Color.Black
            Else
                ust_stoimost.Value = 0
                ust_marja.Value = 0
                skidka_ot_tarifa.Value = 0
                skidka.Value = 0

                ust_nacenku.ForeColor = Color.Red
                ust_stoimost.ForeColor = Color.Red
                ust_marja.ForeColor = Color.Red
                skidka_ot_tarifa.ForeColor = Color.Red
                skidka.ForeColor = Color.Red
            End If
            enable_events = True
        End If
    End Sub
    
    ''' <summary>
    ''' Applies the target of the selected tab to arr and to column 14 of sheet_name, then reloads.
    ''' Tab 0 uses markup, either uniform or spread by margin. Tab 1 uses discount off tariff. Tab 2
    ''' runs the tab-0 path with proportional spreading forced on.
    ''' </summary>
    Sub make_nacenka2()

        ' Set once tab 2 has jumped back to nazad, so the second pass reaches the reload instead
        ' of jumping again.
        Dim Isklu As Boolean = False

        If TabControl1.SelectedIndex = 0 Then
nazad:
            ' Exits before the reload, so on this message the dialog's figures stay as they were.
            If CStr(ust_nacenku.Value) = "" Or Convert.ToDouble(ust_nacenku.Value) < CDbl(min_nacenka.Text) Then
                MsgBox("Наценка не может быть меньше минимальной.")
                Exit Sub
            End If

            If Prop_izmen_stoimost.Checked = True Then

                Dim marja_ko As Double = 0
                Dim raznica_marj As Double = 0
                Dim summa_marj_po_strochke As Double = 0
                Dim summa_marj_na_stoimost As Double = 0
                Dim novaya_marja As Double = 0
                Dim proverka_marji As Double = 0
                Dim marja As Double = 0
                Dim znachenie_nacenki As Double = 0
                Dim iteraciya As Double = 1
                Dim ddd As Boolean

                marja_ko = ust_marja.Value / tek_marja.Text
                raznica_marj = ust_marja.Value - tek_marja.Text
                ' When the target is below the current markup, margin is taken away item by item
                ' in proportion to each item's current margin.
                If ust_nacenku.Value < tek_nacenka.Text Then
povtor:
                    ddd = False
                    For i1 = 1 To k_arr
                        ' Item share of the current total margin, then its share of raznica_marj,
                        ' its new price and its new markup fraction.
                        arr(8, i1) = (arr(7, i1) - arr(5, i1)) / CDbl(tek_marja.Text)
                        arr(9, i1) = arr(8, i1) * raznica_marj
                        arr(10, i1) = arr(7, i1) + arr(9, i1)
                        arr(11, i1) = ((arr(10, i1) / arr(5, i1)) - 1)
                        ' Markups below the minimum are held at the minimum; arr(14) records the
                        ' margin change actually made, and arr(16) keeps the new margin only for
                        ' items not held.
                        If arr(11, i1) < (min_nacenka.Text / 100) Then
                            arr(13, i1) = (min_nacenka.Text / 100)
                        Else
                            arr(13, i1) = arr(11, i1)
                        End If
                        arr(14, i1) = (arr(13, i1) - arr(6, i1)) * arr(5, i1)
                        arr(15, i1) = arr(5, i1) * arr(13, i1)
                        If Not (arr(11, i1) < (min_nacenka.Text / 100)) Then
                            arr(16, i1) = arr(15, i1)
                        Else
                            arr(16, i1) = 0
                        End If
                        summa_marj_po_strochke = summa_marj_po_strochke + arr(9, i1)
                        summa_marj_na_stoimost = summa_marj_na_stoimost + arr(14, i1)
                        proverka_marji = proverka_marji + arr(15, i1)
                        marja = marja + arr(16, i1)
                    Next
                    If (proverka_marji = ust_marja.Value) Then
                        ddd = True
                    End If
                    ' Margin that could not be removed because items were held at the minimum.
                    novaya_marja = summa_marj_po_strochke - summa_marj_na_stoimost
                    For i2 = 1 To k_arr
                        ' Weights for spreading that remainder over the items not held; held items
                        ' get weight 0.
                        arr(17, i2) = arr(16, i2) / marja
                    Next

                    If Not ddd Then
                        ' Repeats the spreading until the total margin matches the target at 2
                        ' decimals, for at most 10000 passes.
                        While Math.Round(ust_marja.Value, 2) <> Math.Round(proverka_marji, 2) And iteraciya < 10000
                            iteraciya = iteraciya + 1
                            summa_marj_po_strochke = 0
                            summa_marj_na_stoimost = 0
                            proverka_marji = 0
                            marja = 0
                            For i1 = 1 To k_arr
                                If arr(11, i1) < (min_nacenka.Text / 100) Then
                                    arr(9, i1) = 0
                                Else
                                    arr(9, i1) = arr(17, i1) * novaya_marja
                                End If
                                arr(10, i1) = arr(9, i1) + arr(10, i1)
                                arr(11, i1) = ((arr(10, i1) / arr(5, i1)) - 1)

                                znachenie_nacenki = arr(13, i1)
                                If (arr(11, i1) < (min_nacenka.Text / 100)) Then
                                    arr(13, i1) = (min_nacenka.Text / 100)
                                Else
                                    arr(13, i1) = arr(11, i1)
                                End If
                                ' Measured against this pass's starting markup, so only the change
                                ' made in this pass is summed.
                                arr(14, i1) = (arr(13, i1) - znachenie_nacenki) * arr(5, i1)
                                arr(15, i1) = arr(5, i1) * arr(13, i1)
                                If Not (arr(11, i1) < (min_nacenka.Text / 100)) Then
                                    arr(16, i1) = arr(15, i1)
                                Else
                                    arr(16, i1) = 0
                                End If
                                summa_marj_po_strochke = summa_marj_po_strochke + arr(9, i1)
                                summa_marj_na_stoimost = summa_marj_na_stoimost + arr(14, i1)
                                proverka_marji = proverka_marji + arr(15, i1)
                                marja = marja + arr(16, i1)
                            Next
                            If (proverka_marji = ust_marja.Value) Then
                                Exit While
                            End If
                            novaya_marja = summa_marj_po_strochke - summa_marj_na_stoimost
                            For i2 = 1 To k_arr
                                arr(17, i2) = arr(16, i2) / marja
                            Next
                        End While
                    End If

                    ' Writes the final markups and keeps arr(7) = arr(5)*(1+arr(6)) for the
                    ' reload.
                    For i3 = 1 To k_arr
                        Globals.ThisAddIn.Application.Worksheets(sheet_name).cells(arr(1, i3), 14).value = arr(13, i3)
                        arr(6, i3) = arr(13, i3)
                        arr(7, i3) = arr(5, i3) * (arr(6, i3) + 1)
                    Next
                    r_stoimost = 0
                Else
                    ' When the target is at or above the current markup, items below the minimum
                    ' are first raised to it and r_stoimost is rebuilt.
                    r_stoimost = 0
                    For i1 = 1 To k_arr
                        If arr(6, i1) < (min_nacenka.Text / 100) Then
                            arr(6, i1) = (min_nacenka.Text / 100)
                            arr(7, i1) = arr(5, i1) * (1 + arr(6, i1))
                        End If

                        r_stoimost = r_stoimost + arr(7, i1)
                    Next
                    For i1 = 1 To k_arr
                        arr(8, i1) = (arr(7, i1) - arr(5, i1)) / CDbl(tek_marja.Text)
                    Next
                    ' If that raise already gives more margin than the target, the new margin
                    ' becomes the baseline and the decrease path at povtor runs.
                    If r_stoimost - r_sebestoimost > ust_marja.Value Then
                        tek_marja.Text = r_stoimost - r_sebestoimost
                        marja_ko = ust_marja.Value / (r_stoimost - r_sebestoimost)
                        raznica_marj = ust_marja.Value - (r_stoimost - r_sebestoimost)
                        GoTo povtor
                    Else
                        ' Scales every markup by target margin over current margin. Item margin is
                        ' cost times markup, so the total hits the target: markups 0.10 and 0.30
                        ' on cost 1000 each give margin 400, and a target of 600 gives 0.15 and
                        ' 0.45.
                        marja_ko = ust_marja.Value / (r_stoimost - r_sebestoimost)
                        For i1 = 1 To k_arr
                            arr(6, i1) = arr(6, i1) * marja_ko
                            Globals.ThisAddIn.Application.Worksheets(sheet_name).cells(arr(1, i1), 14).value = arr(6, i1)
                            arr(7, i1) = arr(5, i1) * (arr(6, i1) + 1)
                        Next
                    End If
                End If
            Else
                ' Without proportional spreading, every item gets the same target markup.
                For i3 = 1 To k_arr
                    Globals.ThisAddIn.Application.Worksheets(sheet_name).cells(arr(1, i3), 14).value = ust_nacenku.Value / 100
                    arr(6, i3) = ust_nacenku.Value / 100
                    arr(7, i3) = arr(5, i3) * (arr(6, i3) + 1)
                Next
            End If
        End If

        If TabControl1.SelectedIndex = 1 Then
            For i1 = 1 To k_arr

                ' Same rule as skidka_ot_tarifa_ValueChanged: markup is (1 - discount) / (1 -
                ' arr(4)) - 1, so a 25 percent discount with arr(4) = 0.40 gives 0.75 / 0.60 - 1 =
                ' 0.25, unless that falls under the minimum.
                If ((1 + (min_nacenka.Text / 100)) * arr(3, i1) * (1 - arr(4, i1)) < (arr(3, i1) * (1 - (skidka_ot_tarifa.Value / 100)))) Then
                    Globals.ThisAddIn.Application.Worksheets(sheet_name).cells(arr(1, i1), 14).value = ((1 - (skidka_ot_tarifa.Value / 100)) / (1 - arr(4, i1))) - 1
                    arr(6, i1) = ((1 - (skidka_ot_tarifa.Value / 100)) / (1 - arr(4, i1))) - 1
                    arr(7, i1) = arr(5, i1) * (arr(6, i1) + 1)
                Else
                    Globals.ThisAddIn.Application.Worksheets(sheet_name).cells(arr(1, i1), 14).value = min_nacenka.Text / 100
                    arr(6, i1) = min_nacenka.Text / 100
                    arr(7, i1) = arr(5, i1) * (arr(6, i1) + 1)
                End If

            Next
        End If

        ' Tab 2 forces proportional spreading and reruns the tab-0 path from nazad.
        If TabControl1.SelectedIndex = 2 And Isklu = False Then
            Prop_izmen_stoimost.Checked = True
            Isklu = True
            GoTo nazad
        Else
            Dialog_margin_Load(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' When checked, locks the tariff discount at 0. If that changes the value with enable_events
    ''' on, the target becomes the full-tariff price, with items held at their minimum markup.
    ''' </summary>
    Private Sub Stoimost_po_tarifu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stoimost_po_tarifu.CheckedChanged
        If Stoimost_po_tarifu.Checked Then
            skidka_ot_tarifa.Enabled = False
            skidka_ot_tarifa.Value = 0
        Else
            skidka_ot_tarifa.Enabled = True
        End If
    End Sub
   
End Class
