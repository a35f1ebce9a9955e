Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class FormTKP
    Inherits System.Windows.Forms.Form

    '------------------------------------------------ Процедура формирования ПРЕДЛОЖЕНИЯ -------------------

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        apply_settings_TKP()

        ' Capture the estimate workbook before Workbooks.Add, because the new workbook becomes the
        ' active one.
        WB_raschet = Globals.ThisAddIn.Application.ActiveWorkbook
        ' From here on, ActiveWorkbook and ActiveSheet refer to the new offer workbook, not the
        ' estimate.
        apl.Workbooks.Add()                    ' добавление нового бланка

        ' Alerts, events and screen updating stay off until the offer build below returns, and are
        ' then switched back on in reverse order.
        apl.DisplayAlerts = False

        apl.EnableEvents = False
        apl.ScreenUpdating = False

        ' Settings go to the first sheet of the estimate workbook, not the new offer workbook.
        save_options(WB_raschet.Sheets(1))

        ' This must come after Workbooks.Add so that WB_KP and WS_KP refer to the new workbook and
        ' its first active sheet.
        WB_KP = Globals.ThisAddIn.Application.ActiveWorkbook
        WS_KP = Globals.ThisAddIn.Application.ActiveSheet

        'запрет кнопок
        Globals.Ribbons.Ribbon1.Btn_add.Enabled = False
        ' These ribbon commands are disabled here and are not re-enabled anywhere in this handler.
        Globals.Ribbons.Ribbon1.Btn_delete.Enabled = False
        Globals.Ribbons.Ribbon1.Btn_change.Enabled = False
        Globals.Ribbons.Ribbon1.Btn_move_to_left.Enabled = False
        Globals.Ribbons.Ribbon1.Btn_move_to_right.Enabled = False
        Globals.Ribbons.Ribbon1.Btn_copy.Enabled = False
        Globals.Ribbons.Ribbon1.Btn_refresh_all.Enabled = False
        Globals.Ribbons.Ribbon1.Btn_nacenka.Enabled = False

        Globals.Ribbons.Ribbon1.vid.Enabled = False
        Globals.Ribbons.Ribbon1.vid_z.Enabled = False
        Globals.Ribbons.Ribbon1.vid_p.Enabled = False
        Globals.Ribbons.Ribbon1.vid_zp.Enabled = False
        Globals.Ribbons.Ribbon1.vid_all.Enabled = False
        Globals.Ribbons.Ribbon1.vid_stat.Enabled = False

        Globals.Ribbons.Ribbon1.Btn_KP.Enabled = False
        Globals.Ribbons.Ribbon1.Btn_zakaz.Enabled = False
        Globals.Ribbons.Ribbon1.Btn_gant.Enabled = False
        Globals.Ribbons.Ribbon1.Btn_analog.Enabled = False

        ' The estimate workbook must have a sheet "Проект" with the table "Tabl_KTS", or this
        ' lookup fails before any offer is built.
        list_KTS = WB_raschet.Sheets("Проект").ListObjects("Tabl_KTS")

        ' Only index 0 builds the proposal. Any other index, including -1 when nothing is
        ' selected, builds the detailed breakdown.
        If Istochnik.SelectedIndex = 0 Then
            make_TKP()
        Else
            make_detalizaciya_1_list()

        End If

        apl.ScreenUpdating = True

        apl.EnableEvents = True

        apl.DisplayAlerts = True
        Me.Close()

    End Sub
    '-----------------------------------------------------------------------------------------------------
    Sub save_options(ByVal worksheet_set As Excel.Worksheet)

        ' Rows 21 to 27 keep one field each in this order: offer number, date, project number,
        ' manager, basis, site, customer. The text goes in column B and its checkbox flag in
        ' column C.
        worksheet_set.Cells(21, 2).value = DP_kom_pred_nomer.Text
        worksheet_set.Cells(22, 2).value = DP_ot_data.Text
        worksheet_set.Cells(23, 2).value = DP_nomer_proekta.Text
        worksheet_set.Cells(24, 2).value = DP_meneger.Text
        worksheet_set.Cells(25, 2).value = DP_osnovanie.Text
        worksheet_set.Cells(26, 2).value = DP_obekt.Text
        worksheet_set.Cells(27, 2).value = DP_zakazchik.Text

        worksheet_set.Cells(21, 3).value = DP_kom_pred_nomer_CB.Checked
        worksheet_set.Cells(22, 3).value = DP_ot_data_CB.Checked
        worksheet_set.Cells(23, 3).value = DP_nomer_proekta_CB.Checked
        worksheet_set.Cells(24, 3).value = DP_meneger_CB.Checked
        worksheet_set.Cells(25, 3).value = DP_osnovanie_CB.Checked
        worksheet_set.Cells(26, 3).value = DP_obekt_CB.Checked
        worksheet_set.Cells(27, 3).value = DP_zakazchik_CB.Checked


        ' Row 83 holds the signer's position in B and the signing flag in C. Row 84 holds the
        ' signer's name.
        worksheet_set.Cells(83, 2).value = DK_podpisant_doljnost.Text
        worksheet_set.Cells(84, 2).value = DK_podpisant.Text
        worksheet_set.Cells(83, 3).value = DK_Ruk_s_pravom_podpis.Checked

        ' Notes 1 and 2 store only flags, in B148 and D148.
        worksheet_set.Cells(148, 2).value = TKP_Prim1.Checked
        worksheet_set.Cells(148, 4).value = TKP_Prim2.Checked

        ' Note n (3 to 10) goes to row 148 + n, with its value in column C and its flag in column
        ' E. For example, note 5 goes to row 153.
        worksheet_set.Cells(151, 5).value = TKP_Prim3.Checked
        worksheet_set.Cells(151, 3).value = TKP_Prim_znach3.Text
        worksheet_set.Cells(152, 5).value = TKP_Prim4.Checked
        worksheet_set.Cells(152, 3).value = TKP_Prim_znach4.Text
        worksheet_set.Cells(153, 5).value = TKP_Prim5.Checked
        worksheet_set.Cells(153, 3).value = TKP_Prim_znach5.Text
        worksheet_set.Cells(154, 5).value = TKP_Prim6.Checked
        worksheet_set.Cells(154, 3).value = TKP_Prim_znach6.Text
        worksheet_set.Cells(155, 5).value = TKP_Prim7.Checked
        worksheet_set.Cells(155, 3).value = TKP_Prim_znach7.Text
        worksheet_set.Cells(156, 5).value = TKP_Prim8.Checked
        worksheet_set.Cells(156, 3).value = TKP_Prim_znach8.Text
        worksheet_set.Cells(157, 5).value = TKP_Prim9.Checked
        worksheet_set.Cells(157, 3).value = TKP_Prim_znach9.Text
        worksheet_set.Cells(158, 5).value = TKP_Prim10.Checked
        worksheet_set.Cells(158, 3).value = TKP_Prim_znach10.Text


    End Sub


End Class
