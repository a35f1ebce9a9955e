<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSettings
    Inherits System.Windows.Forms.Form

    Const UID_KTS As String = "YOUR_UID_KTS"
    Dim Access_bd As New Class_access_bd

    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Btn_read_ini As System.Windows.Forms.Button
    Friend WithEvents Btn_write_ini As System.Windows.Forms.Button
    Friend WithEvents Btn_reset As System.Windows.Forms.Button
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents BD_Lab_status2 As System.Windows.Forms.Label
    Friend WithEvents BD_Lab_status1 As System.Windows.Forms.Label
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents Btn_connect_BD As System.Windows.Forms.Button
    Friend WithEvents Btn_admin As System.Windows.Forms.Button
    Friend WithEvents ON_full_path_bd As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Btn_redaktor_BD As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Nacenka_po_tarifu As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_nacenka_save As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Nacenka_min As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Nacenka_rek As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Nacenka_def As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TKP_Prim_znach10 As System.Windows.Forms.TextBox
    Friend WithEvents TKP_Prim_znach9 As System.Windows.Forms.TextBox
    Friend WithEvents TKP_Prim_znach8 As System.Windows.Forms.TextBox
    Friend WithEvents TKP_Prim_znach7 As System.Windows.Forms.TextBox
    Friend WithEvents TKP_Prim_znach6 As System.Windows.Forms.TextBox
    Friend WithEvents TKP_Prim_znach5 As System.Windows.Forms.TextBox
    Friend WithEvents TKP_Prim_znach4 As System.Windows.Forms.TextBox
    Friend WithEvents TKP_Prim_znach3 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_prim_save As System.Windows.Forms.Button
    Friend WithEvents TKP_Prim10 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim9 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim8 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim7 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim6 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim5 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim4 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim3 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim2 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim1 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents Btn_ZS_save As System.Windows.Forms.Button
    Friend WithEvents ZS_status_to As System.Windows.Forms.ComboBox
    Friend WithEvents ZS_status_from As System.Windows.Forms.ComboBox
    Friend WithEvents ZS_izmenit_status_poziciy As System.Windows.Forms.CheckBox
    Friend WithEvents ZS_po_statusu As System.Windows.Forms.RadioButton
    Friend WithEvents ZS_dlya_vseh As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents btn_tkp_shrift_odin_shrift As System.Windows.Forms.Button
    Friend WithEvents tkp_shrift_prim As System.Windows.Forms.TextBox
    Friend WithEvents btn_tkp_shrift_prim As System.Windows.Forms.Button
    Friend WithEvents tkp_shrift_dan_tebl As System.Windows.Forms.TextBox
    Friend WithEvents btn_tkp_shrift_dan_tebl As System.Windows.Forms.Button
    Friend WithEvents tkp_shrift_dan_proekt As System.Windows.Forms.TextBox
    Friend WithEvents btn_tkp_shrift_dan_proekt As System.Windows.Forms.Button
    Friend WithEvents tkp_shrift_zagolovok As System.Windows.Forms.TextBox
    Friend WithEvents btn_tkp_shrift_zagolovok As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Btn_DK_save As System.Windows.Forms.Button
    Friend WithEvents DK_bik As System.Windows.Forms.TextBox
    Friend WithEvents DK_kschet As System.Windows.Forms.TextBox
    Friend WithEvents DK_rschet As System.Windows.Forms.TextBox
    Friend WithEvents DK_nazvanie_banka As System.Windows.Forms.TextBox
    Friend WithEvents DK_kpp As System.Windows.Forms.TextBox
    Friend WithEvents DK_inn As System.Windows.Forms.TextBox
    Friend WithEvents DK_cite As System.Windows.Forms.TextBox
    Friend WithEvents DK_email As System.Windows.Forms.TextBox
    Friend WithEvents DK_telephone As System.Windows.Forms.TextBox
    Friend WithEvents DK_adres As System.Windows.Forms.TextBox
    Friend WithEvents DK_logotip As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DK_nazvanie_organizacii As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ON_pokazivat_blok_reklami As System.Windows.Forms.CheckBox
    Friend WithEvents ON_pokazivat_name_file_in_kolontitul As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DK_Ruk_s_pravom_podpis As System.Windows.Forms.CheckBox
    Friend WithEvents DK_podpisant As System.Windows.Forms.TextBox
    Friend WithEvents DK_podpisant_doljnost As System.Windows.Forms.TextBox
    Friend WithEvents TKP_Prim_tip2 As System.Windows.Forms.TextBox
    Friend WithEvents TKP_Prim_tip1 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_FO_save As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Log2 As System.Windows.Forms.RichTextBox
    Friend WithEvents BD_local_BD As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_poumolch_all As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Smeta_skidka_ot_tarifa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Smeta_popr_koef As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Smeta_resurs_supplier As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Smeta_resurs_article As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Smeta_resurs_ed_izm As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Smeta_resurs_naimen As System.Windows.Forms.TextBox
    Friend WithEvents Smeta_resurs_from_bd As System.Windows.Forms.CheckBox
    Friend WithEvents Smeta_resurs_cena_res As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TKP_procent_rabot As System.Windows.Forms.NumericUpDown
    Friend WithEvents TKP_pokaz_kommen As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents TKP_naimenovanie_rabot As System.Windows.Forms.TextBox
    Friend WithEvents TKP_grup_odinak_poz As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TKP_raboti_odnoy_poz As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TKP_skrit_raboti_v_mater As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TKP_SPEC_kolvo As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_SPEC_supplier As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_SPEC_article As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_SPEC_price_for_poz As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_SPEC_obsh_stoimost As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_SR_group As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_SR_article As System.Windows.Forms.CheckBox
    Friend WithEvents Not_use1 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Specification As System.Windows.Forms.CheckBox
    Friend WithEvents Lab_spec As System.Windows.Forms.Label
    Friend WithEvents TKP_Proekt As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Lab_proekt As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Btn_TKP_save As System.Windows.Forms.Button
    Friend WithEvents TKP_SR_price_for_poz As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_prices As System.Windows.Forms.Button
    Friend WithEvents Btn_DK_Add_to_BD As System.Windows.Forms.Button
    Friend WithEvents BTN_DK_Delete_from_BD As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents ZS_Grup_suppliers As System.Windows.Forms.CheckBox
End Class
