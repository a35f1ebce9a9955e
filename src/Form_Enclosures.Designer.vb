Partial Class Form_Enclosures
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BS_series = New System.Windows.Forms.BindingSource(Me.components)
        Me.Series = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BS_sizes = New System.Windows.Forms.BindingSource(Me.components)
        Me.BS_data = New System.Windows.Forms.BindingSource(Me.components)
        Me.napolniy_shkaf_mont_plata = New System.Windows.Forms.CheckBox()
        Me.napolniy_prozr_dver = New System.Windows.Forms.RadioButton()
        Me.napolniy_splosh_dver = New System.Windows.Forms.RadioButton()
        Me.napolniy_mont_plata = New System.Windows.Forms.CheckBox()
        Me.Kolvo_shkafov = New System.Windows.Forms.NumericUpDown()
        Me.napolniy_bok_paneli = New System.Windows.Forms.CheckBox()
        Me.napolniy_razdel_panel = New System.Windows.Forms.CheckBox()
        Me.napolniy_cokol100 = New System.Windows.Forms.RadioButton()
        Me.napolniy_cokol200 = New System.Windows.Forms.RadioButton()
        Me.napolniy_cokol_pered = New System.Windows.Forms.CheckBox()
        Me.napolniy_cokol_bok = New System.Windows.Forms.CheckBox()
        Me.napolniy_plata_kab_vvod = New System.Windows.Forms.CheckBox()
        Me.napolniy_plata_kab_vvod_1 = New System.Windows.Forms.RadioButton()
        Me.napolniy_plata_kab_vvod_2 = New System.Windows.Forms.RadioButton()
        Me.napolniy_plata_kab_vvod_3 = New System.Windows.Forms.RadioButton()
        Me.napolniy_Soed_shkaf = New System.Windows.Forms.CheckBox()
        Me.napolniy_Soed_shkaf_stand = New System.Windows.Forms.RadioButton()
        Me.napolniy_Soed_shkaf_bistr = New System.Windows.Forms.RadioButton()
        Me.napolniy_rim_bolti = New System.Windows.Forms.CheckBox()
        Me.napolniy_ogranich_dver = New System.Windows.Forms.CheckBox()
        Me.napolniy_karman_dok = New System.Windows.Forms.CheckBox()
        Me.napolniy_dver_vikl = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.status_kolvo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_Stoimost = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DGV_Basket = New System.Windows.Forms.DataGridView()
        Me.article = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kolvo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stoimost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.srok = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naimen_from_price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btn_copy_to_buf = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Tips = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Suppliers = New System.Windows.Forms.ComboBox()
        Me.v_ryad = New System.Windows.Forms.CheckBox()
        Me.cena_online = New System.Windows.Forms.CheckBox()
        Me.Btn_add_to_spec = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Specifications = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DGV_Size = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.napolniy_plata_kab_vvod_err = New System.Windows.Forms.Label()
        Me.napolniy_plata_kab_vvod_1_err = New System.Windows.Forms.Label()
        Me.napolniy_plata_kab_vvod_2_err = New System.Windows.Forms.Label()
        Me.napolniy_plata_kab_vvod_3_err = New System.Windows.Forms.Label()
        Me.napolniy_shet_upl_err = New System.Windows.Forms.Label()
        Me.napolniy_shet_upl = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.napolniy_cokol200_err = New System.Windows.Forms.Label()
        Me.napolniy_cokol100_err = New System.Windows.Forms.Label()
        Me.napolniy_cokol_err = New System.Windows.Forms.Label()
        Me.napolniy_cokol = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.napolniy_Soed_shkaf_err = New System.Windows.Forms.Label()
        Me.napolniy_Soed_shkaf_bistr_err = New System.Windows.Forms.Label()
        Me.napolniy_Soed_shkaf_stand_err = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.napolniy_dver_vikl_err = New System.Windows.Forms.Label()
        Me.napolniy_karman_dok_err = New System.Windows.Forms.Label()
        Me.napolniy_ogranich_dver_err = New System.Windows.Forms.Label()
        Me.napolniy_rim_bolti_err = New System.Windows.Forms.Label()
        Me.Panel_napolnie_shkafi = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.napolniy_poper_reik_dveri_err = New System.Windows.Forms.Label()
        Me.napolniy_poper_reik_3 = New System.Windows.Forms.CheckBox()
        Me.napolniy_poper_reik_1_kol = New System.Windows.Forms.NumericUpDown()
        Me.napolniy_poper_reik_3_kol = New System.Windows.Forms.NumericUpDown()
        Me.napolniy_poper_reik_3_err = New System.Windows.Forms.Label()
        Me.napolniy_poper_reik_2_kol = New System.Windows.Forms.NumericUpDown()
        Me.napolniy_poper_reik_2_err = New System.Windows.Forms.Label()
        Me.napolniy_poper_reik_dveri = New System.Windows.Forms.CheckBox()
        Me.napolniy_poper_reik_1 = New System.Windows.Forms.CheckBox()
        Me.napolniy_poper_reik_2 = New System.Windows.Forms.CheckBox()
        Me.napolniy_poper_reik_1_err = New System.Windows.Forms.Label()
        Me.napolniy_poper_reik_dveri_kol = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.napolniy_panel_kab_vvod_germo3_kol = New System.Windows.Forms.NumericUpDown()
        Me.napolniy_panel_kab_vvod_germo3_err = New System.Windows.Forms.Label()
        Me.napolniy_panel_kab_vvod_germo3 = New System.Windows.Forms.CheckBox()
        Me.napolniy_panel_kab_vvod_germo2_kol = New System.Windows.Forms.NumericUpDown()
        Me.napolniy_panel_kab_vvod_germo2_err = New System.Windows.Forms.Label()
        Me.napolniy_panel_kab_vvod_germo2 = New System.Windows.Forms.CheckBox()
        Me.napolniy_panel_kab_vvod_germo1_kol = New System.Windows.Forms.NumericUpDown()
        Me.napolniy_panel_kab_vvod_germo1_err = New System.Windows.Forms.Label()
        Me.napolniy_panel_kab_vvod_germo1 = New System.Windows.Forms.CheckBox()
        Me.napolniy_panel_kab_vvod_kol = New System.Windows.Forms.NumericUpDown()
        Me.napolniy_panel_kab_vvod_err = New System.Windows.Forms.Label()
        Me.napolniy_panel_kab_vvod = New System.Windows.Forms.CheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.shkaf_v_komplekte_err = New System.Windows.Forms.Label()
        Me.shkaf_v_sbore_err = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.shkaf_v_sbore = New System.Windows.Forms.RadioButton()
        Me.shkaf_v_komplekte = New System.Windows.Forms.RadioButton()
        Me.napolniy_shkaf_err = New System.Windows.Forms.Label()
        Me.napolniy_shkaf = New System.Windows.Forms.CheckBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.napolniy_zamok_err = New System.Windows.Forms.Label()
        Me.napolniy_razdel_panel_err = New System.Windows.Forms.Label()
        Me.napolniy_zamok = New System.Windows.Forms.CheckBox()
        Me.napolniy_bok_paneli_err = New System.Windows.Forms.Label()
        Me.napolniy_naves_err = New System.Windows.Forms.Label()
        Me.napolniy_mont_plata_err = New System.Windows.Forms.Label()
        Me.napolniy_naves = New System.Windows.Forms.CheckBox()
        Me.Panel_navesnie_shkafi = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.navesnoy_poper_reika_dveri_err = New System.Windows.Forms.Label()
        Me.navesnoy_poper_reika_dveri_kol = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.navesnoy_poper_reika_dveri = New System.Windows.Forms.CheckBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.navesnoy_dver_vikl_err = New System.Windows.Forms.Label()
        Me.navesnoy_karman_dok_err = New System.Windows.Forms.Label()
        Me.navesnoy_ogranich_dver_err = New System.Windows.Forms.Label()
        Me.navesnoy_rim_bolti_err = New System.Windows.Forms.Label()
        Me.navesnoy_rim_bolti = New System.Windows.Forms.CheckBox()
        Me.navesnoy_ogranich_dver = New System.Windows.Forms.CheckBox()
        Me.navesnoy_karman_dok = New System.Windows.Forms.CheckBox()
        Me.navesnoy_dver_vikl = New System.Windows.Forms.CheckBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.navesnoy_montaj_na_kolonne_err = New System.Windows.Forms.Label()
        Me.navesnoy_proushini_usil_err = New System.Windows.Forms.Label()
        Me.navesnoy_proushini_standart_err = New System.Windows.Forms.Label()
        Me.navesnoy_proushini_err = New System.Windows.Forms.Label()
        Me.navesnoy_montaj_na_kolonne = New System.Windows.Forms.CheckBox()
        Me.navesnoy_proushini = New System.Windows.Forms.CheckBox()
        Me.navesnoy_proushini_standart = New System.Windows.Forms.RadioButton()
        Me.navesnoy_proushini_usil = New System.Windows.Forms.RadioButton()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.navesnoy_zamok_err = New System.Windows.Forms.Label()
        Me.navesnoy_zamok = New System.Windows.Forms.CheckBox()
        Me.navesnoy_naves_err = New System.Windows.Forms.Label()
        Me.navesnoy_mont_plata_err = New System.Windows.Forms.Label()
        Me.navesnoy_naves = New System.Windows.Forms.CheckBox()
        Me.navesnoy_mont_plata = New System.Windows.Forms.CheckBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.navesnoy_shkaf_err = New System.Windows.Forms.Label()
        Me.navesnoy_shkaf = New System.Windows.Forms.CheckBox()
        Me.navesnoy_prozr_dver = New System.Windows.Forms.RadioButton()
        Me.navesnoy_splosh_dver = New System.Windows.Forms.RadioButton()
        Me.navesnoy_shkaf_mont_plata = New System.Windows.Forms.CheckBox()
        CType(Me.BS_series, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BS_sizes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BS_data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kolvo_shkafov, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DGV_Basket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DGV_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel_napolnie_shkafi.SuspendLayout()
        Me.Panel15.SuspendLayout()
        CType(Me.napolniy_poper_reik_1_kol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.napolniy_poper_reik_3_kol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.napolniy_poper_reik_2_kol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.napolniy_poper_reik_dveri_kol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.napolniy_panel_kab_vvod_germo3_kol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.napolniy_panel_kab_vvod_germo2_kol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.napolniy_panel_kab_vvod_germo1_kol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.napolniy_panel_kab_vvod_kol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel_navesnie_shkafi.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.navesnoy_poper_reika_dveri_kol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'BS_series
        '
        '
        'Series
        '
        Me.Series.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Series.FormattingEnabled = True
        Me.Series.Location = New System.Drawing.Point(311, 3)
        Me.Series.Name = "Series"
        Me.Series.Size = New System.Drawing.Size(159, 21)
        Me.Series.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(264, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Серия:"
        '
        'napolniy_shkaf_mont_plata
        '
        Me.napolniy_shkaf_mont_plata.AutoSize = True
        Me.napolniy_shkaf_mont_plata.Checked = True
        Me.napolniy_shkaf_mont_plata.CheckState = System.Windows.Forms.CheckState.Checked
        Me.napolniy_shkaf_mont_plata.Location = New System.Drawing.Point(29, 154)
        Me.napolniy_shkaf_mont_plata.Name = "napolniy_shkaf_mont_plata"
        Me.napolniy_shkaf_mont_plata.Size = New System.Drawing.Size(116, 17)
        Me.napolniy_shkaf_mont_plata.TabIndex = 7
        Me.napolniy_shkaf_mont_plata.Text = "Монтажная плата"
        Me.napolniy_shkaf_mont_plata.UseVisualStyleBackColor = True
        '
        'napolniy_prozr_dver
        '
        Me.napolniy_prozr_dver.AutoSize = True
        Me.napolniy_prozr_dver.Location = New System.Drawing.Point(29, 108)
        Me.napolniy_prozr_dver.Name = "napolniy_prozr_dver"
        Me.napolniy_prozr_dver.Size = New System.Drawing.Size(119, 17)
        Me.napolniy_prozr_dver.TabIndex = 0
        Me.napolniy_prozr_dver.Text = "Прозрачная дверь"
        Me.napolniy_prozr_dver.UseVisualStyleBackColor = True
        '
        'napolniy_splosh_dver
        '
        Me.napolniy_splosh_dver.AutoSize = True
        Me.napolniy_splosh_dver.Checked = True
        Me.napolniy_splosh_dver.Location = New System.Drawing.Point(29, 131)
        Me.napolniy_splosh_dver.Name = "napolniy_splosh_dver"
        Me.napolniy_splosh_dver.Size = New System.Drawing.Size(109, 17)
        Me.napolniy_splosh_dver.TabIndex = 11
        Me.napolniy_splosh_dver.TabStop = True
        Me.napolniy_splosh_dver.Text = "Сплошная дверь"
        Me.napolniy_splosh_dver.UseVisualStyleBackColor = True
        '
        'napolniy_mont_plata
        '
        Me.napolniy_mont_plata.AutoSize = True
        Me.napolniy_mont_plata.Location = New System.Drawing.Point(15, 5)
        Me.napolniy_mont_plata.Name = "napolniy_mont_plata"
        Me.napolniy_mont_plata.Size = New System.Drawing.Size(116, 17)
        Me.napolniy_mont_plata.TabIndex = 13
        Me.napolniy_mont_plata.Text = "Монтажная плата"
        Me.napolniy_mont_plata.UseVisualStyleBackColor = True
        '
        'Kolvo_shkafov
        '
        Me.Kolvo_shkafov.Location = New System.Drawing.Point(538, 6)
        Me.Kolvo_shkafov.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Kolvo_shkafov.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Kolvo_shkafov.Name = "Kolvo_shkafov"
        Me.Kolvo_shkafov.Size = New System.Drawing.Size(54, 20)
        Me.Kolvo_shkafov.TabIndex = 15
        Me.Kolvo_shkafov.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'napolniy_bok_paneli
        '
        Me.napolniy_bok_paneli.AutoSize = True
        Me.napolniy_bok_paneli.Checked = True
        Me.napolniy_bok_paneli.CheckState = System.Windows.Forms.CheckState.Checked
        Me.napolniy_bok_paneli.Location = New System.Drawing.Point(15, 30)
        Me.napolniy_bok_paneli.Name = "napolniy_bok_paneli"
        Me.napolniy_bok_paneli.Size = New System.Drawing.Size(110, 17)
        Me.napolniy_bok_paneli.TabIndex = 16
        Me.napolniy_bok_paneli.Text = "Боковые панели"
        Me.napolniy_bok_paneli.UseVisualStyleBackColor = True
        '
        'napolniy_razdel_panel
        '
        Me.napolniy_razdel_panel.AutoSize = True
        Me.napolniy_razdel_panel.Location = New System.Drawing.Point(15, 55)
        Me.napolniy_razdel_panel.Name = "napolniy_razdel_panel"
        Me.napolniy_razdel_panel.Size = New System.Drawing.Size(149, 17)
        Me.napolniy_razdel_panel.TabIndex = 17
        Me.napolniy_razdel_panel.Text = "Разделительная панель"
        Me.napolniy_razdel_panel.UseVisualStyleBackColor = True
        '
        'napolniy_cokol100
        '
        Me.napolniy_cokol100.AutoSize = True
        Me.napolniy_cokol100.Location = New System.Drawing.Point(97, 5)
        Me.napolniy_cokol100.Name = "napolniy_cokol100"
        Me.napolniy_cokol100.Size = New System.Drawing.Size(43, 17)
        Me.napolniy_cokol100.TabIndex = 19
        Me.napolniy_cokol100.Text = "100"
        Me.napolniy_cokol100.UseVisualStyleBackColor = True
        '
        'napolniy_cokol200
        '
        Me.napolniy_cokol200.AutoSize = True
        Me.napolniy_cokol200.Checked = True
        Me.napolniy_cokol200.Location = New System.Drawing.Point(165, 5)
        Me.napolniy_cokol200.Name = "napolniy_cokol200"
        Me.napolniy_cokol200.Size = New System.Drawing.Size(43, 17)
        Me.napolniy_cokol200.TabIndex = 20
        Me.napolniy_cokol200.TabStop = True
        Me.napolniy_cokol200.Text = "200"
        Me.napolniy_cokol200.UseVisualStyleBackColor = True
        '
        'napolniy_cokol_pered
        '
        Me.napolniy_cokol_pered.AutoSize = True
        Me.napolniy_cokol_pered.Checked = True
        Me.napolniy_cokol_pered.CheckState = System.Windows.Forms.CheckState.Checked
        Me.napolniy_cokol_pered.Location = New System.Drawing.Point(35, 30)
        Me.napolniy_cokol_pered.Name = "napolniy_cokol_pered"
        Me.napolniy_cokol_pered.Size = New System.Drawing.Size(76, 17)
        Me.napolniy_cokol_pered.TabIndex = 21
        Me.napolniy_cokol_pered.Text = "Передний"
        Me.napolniy_cokol_pered.UseVisualStyleBackColor = True
        '
        'napolniy_cokol_bok
        '
        Me.napolniy_cokol_bok.AutoSize = True
        Me.napolniy_cokol_bok.Checked = True
        Me.napolniy_cokol_bok.CheckState = System.Windows.Forms.CheckState.Checked
        Me.napolniy_cokol_bok.Location = New System.Drawing.Point(35, 55)
        Me.napolniy_cokol_bok.Name = "napolniy_cokol_bok"
        Me.napolniy_cokol_bok.Size = New System.Drawing.Size(69, 17)
        Me.napolniy_cokol_bok.TabIndex = 22
        Me.napolniy_cokol_bok.Text = "Боковой"
        Me.napolniy_cokol_bok.UseVisualStyleBackColor = True
        '
        'napolniy_plata_kab_vvod
        '
        Me.napolniy_plata_kab_vvod.AutoSize = True
        Me.napolniy_plata_kab_vvod.Location = New System.Drawing.Point(15, 5)
        Me.napolniy_plata_kab_vvod.Name = "napolniy_plata_kab_vvod"
        Me.napolniy_plata_kab_vvod.Size = New System.Drawing.Size(152, 17)
        Me.napolniy_plata_kab_vvod.TabIndex = 23
        Me.napolniy_plata_kab_vvod.Text = "Плата кабельного ввода"
        Me.napolniy_plata_kab_vvod.UseVisualStyleBackColor = True
        '
        'napolniy_plata_kab_vvod_1
        '
        Me.napolniy_plata_kab_vvod_1.AutoSize = True
        Me.napolniy_plata_kab_vvod_1.Checked = True
        Me.napolniy_plata_kab_vvod_1.Enabled = False
        Me.napolniy_plata_kab_vvod_1.Location = New System.Drawing.Point(35, 30)
        Me.napolniy_plata_kab_vvod_1.Name = "napolniy_plata_kab_vvod_1"
        Me.napolniy_plata_kab_vvod_1.Size = New System.Drawing.Size(76, 17)
        Me.napolniy_plata_kab_vvod_1.TabIndex = 24
        Me.napolniy_plata_kab_vvod_1.TabStop = True
        Me.napolniy_plata_kab_vvod_1.Text = "Сплошная"
        Me.napolniy_plata_kab_vvod_1.UseVisualStyleBackColor = True
        '
        'napolniy_plata_kab_vvod_2
        '
        Me.napolniy_plata_kab_vvod_2.AutoSize = True
        Me.napolniy_plata_kab_vvod_2.Enabled = False
        Me.napolniy_plata_kab_vvod_2.Location = New System.Drawing.Point(35, 55)
        Me.napolniy_plata_kab_vvod_2.Name = "napolniy_plata_kab_vvod_2"
        Me.napolniy_plata_kab_vvod_2.Size = New System.Drawing.Size(89, 17)
        Me.napolniy_plata_kab_vvod_2.TabIndex = 25
        Me.napolniy_plata_kab_vvod_2.Text = "2-модульная"
        Me.napolniy_plata_kab_vvod_2.UseVisualStyleBackColor = True
        '
        'napolniy_plata_kab_vvod_3
        '
        Me.napolniy_plata_kab_vvod_3.AutoSize = True
        Me.napolniy_plata_kab_vvod_3.Enabled = False
        Me.napolniy_plata_kab_vvod_3.Location = New System.Drawing.Point(35, 80)
        Me.napolniy_plata_kab_vvod_3.Name = "napolniy_plata_kab_vvod_3"
        Me.napolniy_plata_kab_vvod_3.Size = New System.Drawing.Size(89, 17)
        Me.napolniy_plata_kab_vvod_3.TabIndex = 26
        Me.napolniy_plata_kab_vvod_3.Text = "3-модульная"
        Me.napolniy_plata_kab_vvod_3.UseVisualStyleBackColor = True
        '
        'napolniy_Soed_shkaf
        '
        Me.napolniy_Soed_shkaf.AutoSize = True
        Me.napolniy_Soed_shkaf.Location = New System.Drawing.Point(15, 5)
        Me.napolniy_Soed_shkaf.Name = "napolniy_Soed_shkaf"
        Me.napolniy_Soed_shkaf.Size = New System.Drawing.Size(130, 17)
        Me.napolniy_Soed_shkaf.TabIndex = 27
        Me.napolniy_Soed_shkaf.Text = "Соединение шкафов"
        Me.napolniy_Soed_shkaf.UseVisualStyleBackColor = True
        '
        'napolniy_Soed_shkaf_stand
        '
        Me.napolniy_Soed_shkaf_stand.AutoSize = True
        Me.napolniy_Soed_shkaf_stand.Checked = True
        Me.napolniy_Soed_shkaf_stand.Enabled = False
        Me.napolniy_Soed_shkaf_stand.Location = New System.Drawing.Point(35, 30)
        Me.napolniy_Soed_shkaf_stand.Name = "napolniy_Soed_shkaf_stand"
        Me.napolniy_Soed_shkaf_stand.Size = New System.Drawing.Size(90, 17)
        Me.napolniy_Soed_shkaf_stand.TabIndex = 28
        Me.napolniy_Soed_shkaf_stand.TabStop = True
        Me.napolniy_Soed_shkaf_stand.Text = "Стандартное"
        Me.napolniy_Soed_shkaf_stand.UseVisualStyleBackColor = True
        '
        'napolniy_Soed_shkaf_bistr
        '
        Me.napolniy_Soed_shkaf_bistr.AutoSize = True
        Me.napolniy_Soed_shkaf_bistr.Enabled = False
        Me.napolniy_Soed_shkaf_bistr.Location = New System.Drawing.Point(35, 55)
        Me.napolniy_Soed_shkaf_bistr.Name = "napolniy_Soed_shkaf_bistr"
        Me.napolniy_Soed_shkaf_bistr.Size = New System.Drawing.Size(69, 17)
        Me.napolniy_Soed_shkaf_bistr.TabIndex = 29
        Me.napolniy_Soed_shkaf_bistr.Text = "Быстрое"
        Me.napolniy_Soed_shkaf_bistr.UseVisualStyleBackColor = True
        '
        'napolniy_rim_bolti
        '
        Me.napolniy_rim_bolti.AutoSize = True
        Me.napolniy_rim_bolti.Checked = True
        Me.napolniy_rim_bolti.CheckState = System.Windows.Forms.CheckState.Checked
        Me.napolniy_rim_bolti.Location = New System.Drawing.Point(15, 5)
        Me.napolniy_rim_bolti.Name = "napolniy_rim_bolti"
        Me.napolniy_rim_bolti.Size = New System.Drawing.Size(83, 17)
        Me.napolniy_rim_bolti.TabIndex = 30
        Me.napolniy_rim_bolti.Text = "Рым-болты"
        Me.napolniy_rim_bolti.UseVisualStyleBackColor = True
        '
        'napolniy_ogranich_dver
        '
        Me.napolniy_ogranich_dver.AutoSize = True
        Me.napolniy_ogranich_dver.Location = New System.Drawing.Point(15, 30)
        Me.napolniy_ogranich_dver.Name = "napolniy_ogranich_dver"
        Me.napolniy_ogranich_dver.Size = New System.Drawing.Size(130, 17)
        Me.napolniy_ogranich_dver.TabIndex = 31
        Me.napolniy_ogranich_dver.Text = "Ограничитель двери"
        Me.napolniy_ogranich_dver.UseVisualStyleBackColor = True
        '
        'napolniy_karman_dok
        '
        Me.napolniy_karman_dok.AutoSize = True
        Me.napolniy_karman_dok.Location = New System.Drawing.Point(15, 55)
        Me.napolniy_karman_dok.Name = "napolniy_karman_dok"
        Me.napolniy_karman_dok.Size = New System.Drawing.Size(161, 17)
        Me.napolniy_karman_dok.TabIndex = 32
        Me.napolniy_karman_dok.Text = "Карман для документации"
        Me.napolniy_karman_dok.UseVisualStyleBackColor = True
        '
        'napolniy_dver_vikl
        '
        Me.napolniy_dver_vikl.AutoSize = True
        Me.napolniy_dver_vikl.Location = New System.Drawing.Point(15, 80)
        Me.napolniy_dver_vikl.Name = "napolniy_dver_vikl"
        Me.napolniy_dver_vikl.Size = New System.Drawing.Size(142, 17)
        Me.napolniy_dver_vikl.TabIndex = 33
        Me.napolniy_dver_vikl.Text = "Дверной выключатель"
        Me.napolniy_dver_vikl.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status_kolvo, Me.ToolStripStatusLabel1, Me.Status_Stoimost})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 688)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(917, 22)
        Me.StatusStrip1.TabIndex = 34
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'status_kolvo
        '
        Me.status_kolvo.Name = "status_kolvo"
        Me.status_kolvo.Size = New System.Drawing.Size(132, 17)
        Me.status_kolvo.Text = "Выбранно элементов: "
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(770, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'Status_Stoimost
        '
        Me.Status_Stoimost.Name = "Status_Stoimost"
        Me.Status_Stoimost.Size = New System.Drawing.Size(0, 17)
        '
        'DGV_Basket
        '
        Me.DGV_Basket.AllowUserToAddRows = False
        Me.DGV_Basket.AllowUserToDeleteRows = False
        Me.DGV_Basket.AllowUserToResizeColumns = False
        Me.DGV_Basket.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightCyan
        Me.DGV_Basket.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Basket.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Basket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Basket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.article, Me.kolvo, Me.descr, Me.price, Me.stoimost, Me.srok, Me.naimen_from_price})
        Me.DGV_Basket.Location = New System.Drawing.Point(0, 441)
        Me.DGV_Basket.Name = "DGV_Basket"
        Me.DGV_Basket.RowHeadersVisible = False
        Me.DGV_Basket.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV_Basket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Basket.Size = New System.Drawing.Size(917, 247)
        Me.DGV_Basket.TabIndex = 35
        '
        'article
        '
        Me.article.HeaderText = "Артикул"
        Me.article.Name = "article"
        Me.article.ReadOnly = True
        Me.article.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.article.Width = 110
        '
        'kolvo
        '
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = "0"
        Me.kolvo.DefaultCellStyle = DataGridViewCellStyle2
        Me.kolvo.HeaderText = "Кол-во"
        Me.kolvo.Name = "kolvo"
        Me.kolvo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.kolvo.Width = 55
        '
        'descr
        '
        Me.descr.HeaderText = "Описание"
        Me.descr.Name = "descr"
        Me.descr.ReadOnly = True
        Me.descr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descr.Width = 250
        '
        'price
        '
        Me.price.HeaderText = "Цена"
        Me.price.Name = "price"
        Me.price.ReadOnly = True
        Me.price.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.price.Visible = False
        Me.price.Width = 80
        '
        'stoimost
        '
        Me.stoimost.HeaderText = "Стоимость"
        Me.stoimost.Name = "stoimost"
        Me.stoimost.ReadOnly = True
        Me.stoimost.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.stoimost.Visible = False
        Me.stoimost.Width = 80
        '
        'srok
        '
        Me.srok.HeaderText = "Срок"
        Me.srok.Name = "srok"
        Me.srok.ReadOnly = True
        Me.srok.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.srok.Visible = False
        Me.srok.Width = 50
        '
        'naimen_from_price
        '
        Me.naimen_from_price.HeaderText = "Наименование"
        Me.naimen_from_price.Name = "naimen_from_price"
        Me.naimen_from_price.ReadOnly = True
        Me.naimen_from_price.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.naimen_from_price.Visible = False
        Me.naimen_from_price.Width = 270
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Btn_copy_to_buf)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Tips)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Suppliers)
        Me.Panel1.Controls.Add(Me.v_ryad)
        Me.Panel1.Controls.Add(Me.cena_online)
        Me.Panel1.Controls.Add(Me.Btn_add_to_spec)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Specifications)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Series)
        Me.Panel1.Controls.Add(Me.Kolvo_shkafov)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(917, 68)
        Me.Panel1.TabIndex = 36
        '
        'Btn_copy_to_buf
        '
        Me.Btn_copy_to_buf.Location = New System.Drawing.Point(618, 34)
        Me.Btn_copy_to_buf.Name = "Btn_copy_to_buf"
        Me.Btn_copy_to_buf.Size = New System.Drawing.Size(119, 23)
        Me.Btn_copy_to_buf.TabIndex = 25
        Me.Btn_copy_to_buf.Text = "Копировать в буфер"
        Me.Btn_copy_to_buf.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Тип:"
        '
        'Tips
        '
        Me.Tips.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Tips.FormattingEnabled = True
        Me.Tips.Location = New System.Drawing.Point(93, 3)
        Me.Tips.Name = "Tips"
        Me.Tips.Size = New System.Drawing.Size(159, 21)
        Me.Tips.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Производитель:"
        '
        'Suppliers
        '
        Me.Suppliers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Suppliers.FormattingEnabled = True
        Me.Suppliers.Location = New System.Drawing.Point(93, 30)
        Me.Suppliers.Name = "Suppliers"
        Me.Suppliers.Size = New System.Drawing.Size(159, 21)
        Me.Suppliers.TabIndex = 21
        '
        'v_ryad
        '
        Me.v_ryad.AutoSize = True
        Me.v_ryad.Location = New System.Drawing.Point(538, 32)
        Me.v_ryad.Name = "v_ryad"
        Me.v_ryad.Size = New System.Drawing.Size(54, 17)
        Me.v_ryad.TabIndex = 20
        Me.v_ryad.Text = "В ряд"
        Me.v_ryad.UseVisualStyleBackColor = True
        '
        'cena_online
        '
        Me.cena_online.AutoSize = True
        Me.cena_online.Location = New System.Drawing.Point(601, 9)
        Me.cena_online.Name = "cena_online"
        Me.cena_online.Size = New System.Drawing.Size(91, 17)
        Me.cena_online.TabIndex = 19
        Me.cena_online.Text = "Цена онлайн"
        Me.cena_online.UseVisualStyleBackColor = True
        '
        'Btn_add_to_spec
        '
        Me.Btn_add_to_spec.Enabled = False
        Me.Btn_add_to_spec.Location = New System.Drawing.Point(743, 34)
        Me.Btn_add_to_spec.Name = "Btn_add_to_spec"
        Me.Btn_add_to_spec.Size = New System.Drawing.Size(164, 23)
        Me.Btn_add_to_spec.TabIndex = 18
        Me.Btn_add_to_spec.Text = "Добавить в спецификацию"
        Me.Btn_add_to_spec.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(698, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Спецификация"
        '
        'Specifications
        '
        Me.Specifications.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Specifications.Enabled = False
        Me.Specifications.FormattingEnabled = True
        Me.Specifications.Location = New System.Drawing.Point(786, 7)
        Me.Specifications.Name = "Specifications"
        Me.Specifications.Size = New System.Drawing.Size(121, 21)
        Me.Specifications.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(493, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Кол-во:"
        '
        'DGV_Size
        '
        Me.DGV_Size.AllowUserToAddRows = False
        Me.DGV_Size.AllowUserToDeleteRows = False
        Me.DGV_Size.AllowUserToResizeColumns = False
        Me.DGV_Size.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightCyan
        Me.DGV_Size.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Size.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DGV_Size.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Size.Location = New System.Drawing.Point(0, 74)
        Me.DGV_Size.MultiSelect = False
        Me.DGV_Size.Name = "DGV_Size"
        Me.DGV_Size.ReadOnly = True
        Me.DGV_Size.RowHeadersVisible = False
        Me.DGV_Size.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV_Size.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Size.Size = New System.Drawing.Size(253, 361)
        Me.DGV_Size.TabIndex = 37
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.napolniy_plata_kab_vvod_err)
        Me.Panel2.Controls.Add(Me.napolniy_plata_kab_vvod_1_err)
        Me.Panel2.Controls.Add(Me.napolniy_plata_kab_vvod_2_err)
        Me.Panel2.Controls.Add(Me.napolniy_plata_kab_vvod_3_err)
        Me.Panel2.Controls.Add(Me.napolniy_shet_upl_err)
        Me.Panel2.Controls.Add(Me.napolniy_shet_upl)
        Me.Panel2.Controls.Add(Me.napolniy_plata_kab_vvod)
        Me.Panel2.Controls.Add(Me.napolniy_plata_kab_vvod_1)
        Me.Panel2.Controls.Add(Me.napolniy_plata_kab_vvod_2)
        Me.Panel2.Controls.Add(Me.napolniy_plata_kab_vvod_3)
        Me.Panel2.Location = New System.Drawing.Point(192, 88)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(230, 127)
        Me.Panel2.TabIndex = 38
        '
        'napolniy_plata_kab_vvod_err
        '
        Me.napolniy_plata_kab_vvod_err.AutoSize = True
        Me.napolniy_plata_kab_vvod_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_plata_kab_vvod_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_plata_kab_vvod_err.Location = New System.Drawing.Point(3, 6)
        Me.napolniy_plata_kab_vvod_err.Name = "napolniy_plata_kab_vvod_err"
        Me.napolniy_plata_kab_vvod_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_plata_kab_vvod_err.TabIndex = 52
        Me.napolniy_plata_kab_vvod_err.Text = "!"
        Me.napolniy_plata_kab_vvod_err.Visible = False
        '
        'napolniy_plata_kab_vvod_1_err
        '
        Me.napolniy_plata_kab_vvod_1_err.AutoSize = True
        Me.napolniy_plata_kab_vvod_1_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_plata_kab_vvod_1_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_plata_kab_vvod_1_err.Location = New System.Drawing.Point(20, 32)
        Me.napolniy_plata_kab_vvod_1_err.Name = "napolniy_plata_kab_vvod_1_err"
        Me.napolniy_plata_kab_vvod_1_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_plata_kab_vvod_1_err.TabIndex = 51
        Me.napolniy_plata_kab_vvod_1_err.Text = "!"
        Me.napolniy_plata_kab_vvod_1_err.Visible = False
        '
        'napolniy_plata_kab_vvod_2_err
        '
        Me.napolniy_plata_kab_vvod_2_err.AutoSize = True
        Me.napolniy_plata_kab_vvod_2_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_plata_kab_vvod_2_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_plata_kab_vvod_2_err.Location = New System.Drawing.Point(20, 57)
        Me.napolniy_plata_kab_vvod_2_err.Name = "napolniy_plata_kab_vvod_2_err"
        Me.napolniy_plata_kab_vvod_2_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_plata_kab_vvod_2_err.TabIndex = 50
        Me.napolniy_plata_kab_vvod_2_err.Text = "!"
        Me.napolniy_plata_kab_vvod_2_err.Visible = False
        '
        'napolniy_plata_kab_vvod_3_err
        '
        Me.napolniy_plata_kab_vvod_3_err.AutoSize = True
        Me.napolniy_plata_kab_vvod_3_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_plata_kab_vvod_3_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_plata_kab_vvod_3_err.Location = New System.Drawing.Point(20, 82)
        Me.napolniy_plata_kab_vvod_3_err.Name = "napolniy_plata_kab_vvod_3_err"
        Me.napolniy_plata_kab_vvod_3_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_plata_kab_vvod_3_err.TabIndex = 49
        Me.napolniy_plata_kab_vvod_3_err.Text = "!"
        Me.napolniy_plata_kab_vvod_3_err.Visible = False
        '
        'napolniy_shet_upl_err
        '
        Me.napolniy_shet_upl_err.AutoSize = True
        Me.napolniy_shet_upl_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_shet_upl_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_shet_upl_err.Location = New System.Drawing.Point(20, 107)
        Me.napolniy_shet_upl_err.Name = "napolniy_shet_upl_err"
        Me.napolniy_shet_upl_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_shet_upl_err.TabIndex = 48
        Me.napolniy_shet_upl_err.Text = "!"
        Me.napolniy_shet_upl_err.Visible = False
        '
        'napolniy_shet_upl
        '
        Me.napolniy_shet_upl.AutoSize = True
        Me.napolniy_shet_upl.Checked = True
        Me.napolniy_shet_upl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.napolniy_shet_upl.Enabled = False
        Me.napolniy_shet_upl.Location = New System.Drawing.Point(35, 105)
        Me.napolniy_shet_upl.Name = "napolniy_shet_upl"
        Me.napolniy_shet_upl.Size = New System.Drawing.Size(137, 17)
        Me.napolniy_shet_upl.TabIndex = 27
        Me.napolniy_shet_upl.Text = "Щеточное уплотнение"
        Me.napolniy_shet_upl.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.napolniy_cokol200_err)
        Me.Panel3.Controls.Add(Me.napolniy_cokol100_err)
        Me.Panel3.Controls.Add(Me.napolniy_cokol_err)
        Me.Panel3.Controls.Add(Me.napolniy_cokol_pered)
        Me.Panel3.Controls.Add(Me.napolniy_cokol)
        Me.Panel3.Controls.Add(Me.napolniy_cokol100)
        Me.Panel3.Controls.Add(Me.napolniy_cokol200)
        Me.Panel3.Controls.Add(Me.napolniy_cokol_bok)
        Me.Panel3.Location = New System.Drawing.Point(192, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(230, 77)
        Me.Panel3.TabIndex = 39
        '
        'napolniy_cokol200_err
        '
        Me.napolniy_cokol200_err.AutoSize = True
        Me.napolniy_cokol200_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_cokol200_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_cokol200_err.Location = New System.Drawing.Point(151, 8)
        Me.napolniy_cokol200_err.Name = "napolniy_cokol200_err"
        Me.napolniy_cokol200_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_cokol200_err.TabIndex = 48
        Me.napolniy_cokol200_err.Text = "!"
        Me.napolniy_cokol200_err.Visible = False
        '
        'napolniy_cokol100_err
        '
        Me.napolniy_cokol100_err.AutoSize = True
        Me.napolniy_cokol100_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_cokol100_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_cokol100_err.Location = New System.Drawing.Point(81, 7)
        Me.napolniy_cokol100_err.Name = "napolniy_cokol100_err"
        Me.napolniy_cokol100_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_cokol100_err.TabIndex = 47
        Me.napolniy_cokol100_err.Text = "!"
        Me.napolniy_cokol100_err.Visible = False
        '
        'napolniy_cokol_err
        '
        Me.napolniy_cokol_err.AutoSize = True
        Me.napolniy_cokol_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_cokol_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_cokol_err.Location = New System.Drawing.Point(3, 6)
        Me.napolniy_cokol_err.Name = "napolniy_cokol_err"
        Me.napolniy_cokol_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_cokol_err.TabIndex = 46
        Me.napolniy_cokol_err.Text = "!"
        Me.napolniy_cokol_err.Visible = False
        '
        'napolniy_cokol
        '
        Me.napolniy_cokol.AutoSize = True
        Me.napolniy_cokol.Checked = True
        Me.napolniy_cokol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.napolniy_cokol.Location = New System.Drawing.Point(15, 5)
        Me.napolniy_cokol.Name = "napolniy_cokol"
        Me.napolniy_cokol.Size = New System.Drawing.Size(64, 17)
        Me.napolniy_cokol.TabIndex = 18
        Me.napolniy_cokol.Text = "Цоколь"
        Me.napolniy_cokol.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.napolniy_Soed_shkaf_err)
        Me.Panel4.Controls.Add(Me.napolniy_Soed_shkaf_bistr_err)
        Me.Panel4.Controls.Add(Me.napolniy_Soed_shkaf_stand_err)
        Me.Panel4.Controls.Add(Me.napolniy_Soed_shkaf)
        Me.Panel4.Controls.Add(Me.napolniy_Soed_shkaf_stand)
        Me.Panel4.Controls.Add(Me.napolniy_Soed_shkaf_bistr)
        Me.Panel4.Location = New System.Drawing.Point(428, 139)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(197, 79)
        Me.Panel4.TabIndex = 40
        '
        'napolniy_Soed_shkaf_err
        '
        Me.napolniy_Soed_shkaf_err.AutoSize = True
        Me.napolniy_Soed_shkaf_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_Soed_shkaf_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_Soed_shkaf_err.Location = New System.Drawing.Point(3, 6)
        Me.napolniy_Soed_shkaf_err.Name = "napolniy_Soed_shkaf_err"
        Me.napolniy_Soed_shkaf_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_Soed_shkaf_err.TabIndex = 50
        Me.napolniy_Soed_shkaf_err.Text = "!"
        Me.napolniy_Soed_shkaf_err.Visible = False
        '
        'napolniy_Soed_shkaf_bistr_err
        '
        Me.napolniy_Soed_shkaf_bistr_err.AutoSize = True
        Me.napolniy_Soed_shkaf_bistr_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_Soed_shkaf_bistr_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_Soed_shkaf_bistr_err.Location = New System.Drawing.Point(20, 57)
        Me.napolniy_Soed_shkaf_bistr_err.Name = "napolniy_Soed_shkaf_bistr_err"
        Me.napolniy_Soed_shkaf_bistr_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_Soed_shkaf_bistr_err.TabIndex = 49
        Me.napolniy_Soed_shkaf_bistr_err.Text = "!"
        Me.napolniy_Soed_shkaf_bistr_err.Visible = False
        '
        'napolniy_Soed_shkaf_stand_err
        '
        Me.napolniy_Soed_shkaf_stand_err.AutoSize = True
        Me.napolniy_Soed_shkaf_stand_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_Soed_shkaf_stand_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_Soed_shkaf_stand_err.Location = New System.Drawing.Point(20, 32)
        Me.napolniy_Soed_shkaf_stand_err.Name = "napolniy_Soed_shkaf_stand_err"
        Me.napolniy_Soed_shkaf_stand_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_Soed_shkaf_stand_err.TabIndex = 48
        Me.napolniy_Soed_shkaf_stand_err.Text = "!"
        Me.napolniy_Soed_shkaf_stand_err.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.napolniy_dver_vikl_err)
        Me.Panel5.Controls.Add(Me.napolniy_karman_dok_err)
        Me.Panel5.Controls.Add(Me.napolniy_ogranich_dver_err)
        Me.Panel5.Controls.Add(Me.napolniy_rim_bolti_err)
        Me.Panel5.Controls.Add(Me.napolniy_rim_bolti)
        Me.Panel5.Controls.Add(Me.napolniy_ogranich_dver)
        Me.Panel5.Controls.Add(Me.napolniy_karman_dok)
        Me.Panel5.Controls.Add(Me.napolniy_dver_vikl)
        Me.Panel5.Location = New System.Drawing.Point(428, 224)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(197, 102)
        Me.Panel5.TabIndex = 40
        '
        'napolniy_dver_vikl_err
        '
        Me.napolniy_dver_vikl_err.AutoSize = True
        Me.napolniy_dver_vikl_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_dver_vikl_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_dver_vikl_err.Location = New System.Drawing.Point(3, 81)
        Me.napolniy_dver_vikl_err.Name = "napolniy_dver_vikl_err"
        Me.napolniy_dver_vikl_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_dver_vikl_err.TabIndex = 50
        Me.napolniy_dver_vikl_err.Text = "!"
        Me.napolniy_dver_vikl_err.Visible = False
        '
        'napolniy_karman_dok_err
        '
        Me.napolniy_karman_dok_err.AutoSize = True
        Me.napolniy_karman_dok_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_karman_dok_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_karman_dok_err.Location = New System.Drawing.Point(3, 56)
        Me.napolniy_karman_dok_err.Name = "napolniy_karman_dok_err"
        Me.napolniy_karman_dok_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_karman_dok_err.TabIndex = 49
        Me.napolniy_karman_dok_err.Text = "!"
        Me.napolniy_karman_dok_err.Visible = False
        '
        'napolniy_ogranich_dver_err
        '
        Me.napolniy_ogranich_dver_err.AutoSize = True
        Me.napolniy_ogranich_dver_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_ogranich_dver_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_ogranich_dver_err.Location = New System.Drawing.Point(3, 31)
        Me.napolniy_ogranich_dver_err.Name = "napolniy_ogranich_dver_err"
        Me.napolniy_ogranich_dver_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_ogranich_dver_err.TabIndex = 48
        Me.napolniy_ogranich_dver_err.Text = "!"
        Me.napolniy_ogranich_dver_err.Visible = False
        '
        'napolniy_rim_bolti_err
        '
        Me.napolniy_rim_bolti_err.AutoSize = True
        Me.napolniy_rim_bolti_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_rim_bolti_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_rim_bolti_err.Location = New System.Drawing.Point(3, 6)
        Me.napolniy_rim_bolti_err.Name = "napolniy_rim_bolti_err"
        Me.napolniy_rim_bolti_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_rim_bolti_err.TabIndex = 47
        Me.napolniy_rim_bolti_err.Text = "!"
        Me.napolniy_rim_bolti_err.Visible = False
        '
        'Panel_napolnie_shkafi
        '
        Me.Panel_napolnie_shkafi.Controls.Add(Me.Panel15)
        Me.Panel_napolnie_shkafi.Controls.Add(Me.Panel6)
        Me.Panel_napolnie_shkafi.Controls.Add(Me.Panel8)
        Me.Panel_napolnie_shkafi.Controls.Add(Me.Panel7)
        Me.Panel_napolnie_shkafi.Controls.Add(Me.Panel4)
        Me.Panel_napolnie_shkafi.Controls.Add(Me.Panel5)
        Me.Panel_napolnie_shkafi.Controls.Add(Me.Panel3)
        Me.Panel_napolnie_shkafi.Controls.Add(Me.Panel2)
        Me.Panel_napolnie_shkafi.Location = New System.Drawing.Point(259, 74)
        Me.Panel_napolnie_shkafi.Name = "Panel_napolnie_shkafi"
        Me.Panel_napolnie_shkafi.Size = New System.Drawing.Size(634, 355)
        Me.Panel_napolnie_shkafi.TabIndex = 41
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Label11)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_dveri_err)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_3)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_1_kol)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_3_kol)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_3_err)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_2_kol)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_2_err)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_dveri)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_1)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_2)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_1_err)
        Me.Panel15.Controls.Add(Me.napolniy_poper_reik_dveri_kol)
        Me.Panel15.Controls.Add(Me.Label4)
        Me.Panel15.Location = New System.Drawing.Point(428, 5)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(197, 128)
        Me.Panel15.TabIndex = 50
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 13)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "Поперечные рейки:"
        '
        'napolniy_poper_reik_dveri_err
        '
        Me.napolniy_poper_reik_dveri_err.AutoSize = True
        Me.napolniy_poper_reik_dveri_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_poper_reik_dveri_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_poper_reik_dveri_err.Location = New System.Drawing.Point(3, 100)
        Me.napolniy_poper_reik_dveri_err.Name = "napolniy_poper_reik_dveri_err"
        Me.napolniy_poper_reik_dveri_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_poper_reik_dveri_err.TabIndex = 55
        Me.napolniy_poper_reik_dveri_err.Text = "!"
        Me.napolniy_poper_reik_dveri_err.Visible = False
        '
        'napolniy_poper_reik_3
        '
        Me.napolniy_poper_reik_3.AutoSize = True
        Me.napolniy_poper_reik_3.Location = New System.Drawing.Point(15, 75)
        Me.napolniy_poper_reik_3.Name = "napolniy_poper_reik_3"
        Me.napolniy_poper_reik_3.Size = New System.Drawing.Size(71, 17)
        Me.napolniy_poper_reik_3.TabIndex = 36
        Me.napolniy_poper_reik_3.Text = "3-рядная"
        Me.napolniy_poper_reik_3.UseVisualStyleBackColor = True
        '
        'napolniy_poper_reik_1_kol
        '
        Me.napolniy_poper_reik_1_kol.Location = New System.Drawing.Point(148, 25)
        Me.napolniy_poper_reik_1_kol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.napolniy_poper_reik_1_kol.Name = "napolniy_poper_reik_1_kol"
        Me.napolniy_poper_reik_1_kol.Size = New System.Drawing.Size(41, 20)
        Me.napolniy_poper_reik_1_kol.TabIndex = 32
        Me.napolniy_poper_reik_1_kol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'napolniy_poper_reik_3_kol
        '
        Me.napolniy_poper_reik_3_kol.Location = New System.Drawing.Point(148, 75)
        Me.napolniy_poper_reik_3_kol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.napolniy_poper_reik_3_kol.Name = "napolniy_poper_reik_3_kol"
        Me.napolniy_poper_reik_3_kol.Size = New System.Drawing.Size(41, 20)
        Me.napolniy_poper_reik_3_kol.TabIndex = 37
        Me.napolniy_poper_reik_3_kol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'napolniy_poper_reik_3_err
        '
        Me.napolniy_poper_reik_3_err.AutoSize = True
        Me.napolniy_poper_reik_3_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_poper_reik_3_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_poper_reik_3_err.Location = New System.Drawing.Point(3, 75)
        Me.napolniy_poper_reik_3_err.Name = "napolniy_poper_reik_3_err"
        Me.napolniy_poper_reik_3_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_poper_reik_3_err.TabIndex = 54
        Me.napolniy_poper_reik_3_err.Text = "!"
        Me.napolniy_poper_reik_3_err.Visible = False
        '
        'napolniy_poper_reik_2_kol
        '
        Me.napolniy_poper_reik_2_kol.Location = New System.Drawing.Point(148, 50)
        Me.napolniy_poper_reik_2_kol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.napolniy_poper_reik_2_kol.Name = "napolniy_poper_reik_2_kol"
        Me.napolniy_poper_reik_2_kol.Size = New System.Drawing.Size(41, 20)
        Me.napolniy_poper_reik_2_kol.TabIndex = 35
        Me.napolniy_poper_reik_2_kol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'napolniy_poper_reik_2_err
        '
        Me.napolniy_poper_reik_2_err.AutoSize = True
        Me.napolniy_poper_reik_2_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_poper_reik_2_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_poper_reik_2_err.Location = New System.Drawing.Point(3, 50)
        Me.napolniy_poper_reik_2_err.Name = "napolniy_poper_reik_2_err"
        Me.napolniy_poper_reik_2_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_poper_reik_2_err.TabIndex = 53
        Me.napolniy_poper_reik_2_err.Text = "!"
        Me.napolniy_poper_reik_2_err.Visible = False
        '
        'napolniy_poper_reik_dveri
        '
        Me.napolniy_poper_reik_dveri.AutoSize = True
        Me.napolniy_poper_reik_dveri.Location = New System.Drawing.Point(15, 100)
        Me.napolniy_poper_reik_dveri.Name = "napolniy_poper_reik_dveri"
        Me.napolniy_poper_reik_dveri.Size = New System.Drawing.Size(77, 17)
        Me.napolniy_poper_reik_dveri.TabIndex = 38
        Me.napolniy_poper_reik_dveri.Text = "для двери"
        Me.napolniy_poper_reik_dveri.UseVisualStyleBackColor = True
        '
        'napolniy_poper_reik_1
        '
        Me.napolniy_poper_reik_1.AutoSize = True
        Me.napolniy_poper_reik_1.Location = New System.Drawing.Point(15, 25)
        Me.napolniy_poper_reik_1.Name = "napolniy_poper_reik_1"
        Me.napolniy_poper_reik_1.Size = New System.Drawing.Size(71, 17)
        Me.napolniy_poper_reik_1.TabIndex = 31
        Me.napolniy_poper_reik_1.Text = "1-рядная"
        Me.napolniy_poper_reik_1.UseVisualStyleBackColor = True
        '
        'napolniy_poper_reik_2
        '
        Me.napolniy_poper_reik_2.AutoSize = True
        Me.napolniy_poper_reik_2.Location = New System.Drawing.Point(15, 50)
        Me.napolniy_poper_reik_2.Name = "napolniy_poper_reik_2"
        Me.napolniy_poper_reik_2.Size = New System.Drawing.Size(71, 17)
        Me.napolniy_poper_reik_2.TabIndex = 34
        Me.napolniy_poper_reik_2.Text = "2-рядная"
        Me.napolniy_poper_reik_2.UseVisualStyleBackColor = True
        '
        'napolniy_poper_reik_1_err
        '
        Me.napolniy_poper_reik_1_err.AutoSize = True
        Me.napolniy_poper_reik_1_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_poper_reik_1_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_poper_reik_1_err.Location = New System.Drawing.Point(3, 25)
        Me.napolniy_poper_reik_1_err.Name = "napolniy_poper_reik_1_err"
        Me.napolniy_poper_reik_1_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_poper_reik_1_err.TabIndex = 52
        Me.napolniy_poper_reik_1_err.Text = "!"
        Me.napolniy_poper_reik_1_err.Visible = False
        '
        'napolniy_poper_reik_dveri_kol
        '
        Me.napolniy_poper_reik_dveri_kol.Location = New System.Drawing.Point(148, 100)
        Me.napolniy_poper_reik_dveri_kol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.napolniy_poper_reik_dveri_kol.Name = "napolniy_poper_reik_dveri_kol"
        Me.napolniy_poper_reik_dveri_kol.Size = New System.Drawing.Size(41, 20)
        Me.napolniy_poper_reik_dveri_kol.TabIndex = 39
        Me.napolniy_poper_reik_dveri_kol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(146, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Кол-во:"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod_germo3_kol)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod_germo3_err)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod_germo3)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod_germo2_kol)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod_germo2_err)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod_germo2)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod_germo1_kol)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod_germo1_err)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod_germo1)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod_kol)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod_err)
        Me.Panel6.Controls.Add(Me.napolniy_panel_kab_vvod)
        Me.Panel6.Location = New System.Drawing.Point(192, 221)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(230, 128)
        Me.Panel6.TabIndex = 43
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(178, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Кол-во:"
        '
        'napolniy_panel_kab_vvod_germo3_kol
        '
        Me.napolniy_panel_kab_vvod_germo3_kol.Location = New System.Drawing.Point(180, 100)
        Me.napolniy_panel_kab_vvod_germo3_kol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.napolniy_panel_kab_vvod_germo3_kol.Name = "napolniy_panel_kab_vvod_germo3_kol"
        Me.napolniy_panel_kab_vvod_germo3_kol.Size = New System.Drawing.Size(41, 20)
        Me.napolniy_panel_kab_vvod_germo3_kol.TabIndex = 62
        Me.napolniy_panel_kab_vvod_germo3_kol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'napolniy_panel_kab_vvod_germo3_err
        '
        Me.napolniy_panel_kab_vvod_germo3_err.AutoSize = True
        Me.napolniy_panel_kab_vvod_germo3_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_panel_kab_vvod_germo3_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_panel_kab_vvod_germo3_err.Location = New System.Drawing.Point(3, 100)
        Me.napolniy_panel_kab_vvod_germo3_err.Name = "napolniy_panel_kab_vvod_germo3_err"
        Me.napolniy_panel_kab_vvod_germo3_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_panel_kab_vvod_germo3_err.TabIndex = 61
        Me.napolniy_panel_kab_vvod_germo3_err.Text = "!"
        Me.napolniy_panel_kab_vvod_germo3_err.Visible = False
        '
        'napolniy_panel_kab_vvod_germo3
        '
        Me.napolniy_panel_kab_vvod_germo3.AutoSize = True
        Me.napolniy_panel_kab_vvod_germo3.Location = New System.Drawing.Point(15, 100)
        Me.napolniy_panel_kab_vvod_germo3.Name = "napolniy_panel_kab_vvod_germo3"
        Me.napolniy_panel_kab_vvod_germo3.Size = New System.Drawing.Size(155, 17)
        Me.napolniy_panel_kab_vvod_germo3.TabIndex = 60
        Me.napolniy_panel_kab_vvod_germo3.Text = "Гермоввод (Dкаб - макс.)"
        Me.napolniy_panel_kab_vvod_germo3.UseVisualStyleBackColor = True
        '
        'napolniy_panel_kab_vvod_germo2_kol
        '
        Me.napolniy_panel_kab_vvod_germo2_kol.Location = New System.Drawing.Point(180, 75)
        Me.napolniy_panel_kab_vvod_germo2_kol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.napolniy_panel_kab_vvod_germo2_kol.Name = "napolniy_panel_kab_vvod_germo2_kol"
        Me.napolniy_panel_kab_vvod_germo2_kol.Size = New System.Drawing.Size(41, 20)
        Me.napolniy_panel_kab_vvod_germo2_kol.TabIndex = 59
        Me.napolniy_panel_kab_vvod_germo2_kol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'napolniy_panel_kab_vvod_germo2_err
        '
        Me.napolniy_panel_kab_vvod_germo2_err.AutoSize = True
        Me.napolniy_panel_kab_vvod_germo2_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_panel_kab_vvod_germo2_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_panel_kab_vvod_germo2_err.Location = New System.Drawing.Point(3, 75)
        Me.napolniy_panel_kab_vvod_germo2_err.Name = "napolniy_panel_kab_vvod_germo2_err"
        Me.napolniy_panel_kab_vvod_germo2_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_panel_kab_vvod_germo2_err.TabIndex = 58
        Me.napolniy_panel_kab_vvod_germo2_err.Text = "!"
        Me.napolniy_panel_kab_vvod_germo2_err.Visible = False
        '
        'napolniy_panel_kab_vvod_germo2
        '
        Me.napolniy_panel_kab_vvod_germo2.AutoSize = True
        Me.napolniy_panel_kab_vvod_germo2.Location = New System.Drawing.Point(15, 75)
        Me.napolniy_panel_kab_vvod_germo2.Name = "napolniy_panel_kab_vvod_germo2"
        Me.napolniy_panel_kab_vvod_germo2.Size = New System.Drawing.Size(153, 17)
        Me.napolniy_panel_kab_vvod_germo2.TabIndex = 57
        Me.napolniy_panel_kab_vvod_germo2.Text = "Гермоввод (Dкаб - сред.)"
        Me.napolniy_panel_kab_vvod_germo2.UseVisualStyleBackColor = True
        '
        'napolniy_panel_kab_vvod_germo1_kol
        '
        Me.napolniy_panel_kab_vvod_germo1_kol.Location = New System.Drawing.Point(180, 50)
        Me.napolniy_panel_kab_vvod_germo1_kol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.napolniy_panel_kab_vvod_germo1_kol.Name = "napolniy_panel_kab_vvod_germo1_kol"
        Me.napolniy_panel_kab_vvod_germo1_kol.Size = New System.Drawing.Size(41, 20)
        Me.napolniy_panel_kab_vvod_germo1_kol.TabIndex = 56
        Me.napolniy_panel_kab_vvod_germo1_kol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'napolniy_panel_kab_vvod_germo1_err
        '
        Me.napolniy_panel_kab_vvod_germo1_err.AutoSize = True
        Me.napolniy_panel_kab_vvod_germo1_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_panel_kab_vvod_germo1_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_panel_kab_vvod_germo1_err.Location = New System.Drawing.Point(3, 50)
        Me.napolniy_panel_kab_vvod_germo1_err.Name = "napolniy_panel_kab_vvod_germo1_err"
        Me.napolniy_panel_kab_vvod_germo1_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_panel_kab_vvod_germo1_err.TabIndex = 55
        Me.napolniy_panel_kab_vvod_germo1_err.Text = "!"
        Me.napolniy_panel_kab_vvod_germo1_err.Visible = False
        '
        'napolniy_panel_kab_vvod_germo1
        '
        Me.napolniy_panel_kab_vvod_germo1.AutoSize = True
        Me.napolniy_panel_kab_vvod_germo1.Location = New System.Drawing.Point(15, 50)
        Me.napolniy_panel_kab_vvod_germo1.Name = "napolniy_panel_kab_vvod_germo1"
        Me.napolniy_panel_kab_vvod_germo1.Size = New System.Drawing.Size(149, 17)
        Me.napolniy_panel_kab_vvod_germo1.TabIndex = 54
        Me.napolniy_panel_kab_vvod_germo1.Text = "Гермоввод (Dкаб - мин.)"
        Me.napolniy_panel_kab_vvod_germo1.UseVisualStyleBackColor = True
        '
        'napolniy_panel_kab_vvod_kol
        '
        Me.napolniy_panel_kab_vvod_kol.Location = New System.Drawing.Point(180, 25)
        Me.napolniy_panel_kab_vvod_kol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.napolniy_panel_kab_vvod_kol.Name = "napolniy_panel_kab_vvod_kol"
        Me.napolniy_panel_kab_vvod_kol.Size = New System.Drawing.Size(41, 20)
        Me.napolniy_panel_kab_vvod_kol.TabIndex = 53
        Me.napolniy_panel_kab_vvod_kol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'napolniy_panel_kab_vvod_err
        '
        Me.napolniy_panel_kab_vvod_err.AutoSize = True
        Me.napolniy_panel_kab_vvod_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_panel_kab_vvod_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_panel_kab_vvod_err.Location = New System.Drawing.Point(3, 25)
        Me.napolniy_panel_kab_vvod_err.Name = "napolniy_panel_kab_vvod_err"
        Me.napolniy_panel_kab_vvod_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_panel_kab_vvod_err.TabIndex = 52
        Me.napolniy_panel_kab_vvod_err.Text = "!"
        Me.napolniy_panel_kab_vvod_err.Visible = False
        '
        'napolniy_panel_kab_vvod
        '
        Me.napolniy_panel_kab_vvod.AutoSize = True
        Me.napolniy_panel_kab_vvod.Location = New System.Drawing.Point(15, 25)
        Me.napolniy_panel_kab_vvod.Name = "napolniy_panel_kab_vvod"
        Me.napolniy_panel_kab_vvod.Size = New System.Drawing.Size(159, 17)
        Me.napolniy_panel_kab_vvod.TabIndex = 23
        Me.napolniy_panel_kab_vvod.Text = "Панель кабельного ввода"
        Me.napolniy_panel_kab_vvod.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Controls.Add(Me.napolniy_shkaf_err)
        Me.Panel8.Controls.Add(Me.napolniy_shkaf)
        Me.Panel8.Controls.Add(Me.napolniy_prozr_dver)
        Me.Panel8.Controls.Add(Me.napolniy_splosh_dver)
        Me.Panel8.Controls.Add(Me.napolniy_shkaf_mont_plata)
        Me.Panel8.Location = New System.Drawing.Point(5, 5)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(181, 176)
        Me.Panel8.TabIndex = 43
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.shkaf_v_komplekte_err)
        Me.Panel9.Controls.Add(Me.shkaf_v_sbore_err)
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Controls.Add(Me.shkaf_v_sbore)
        Me.Panel9.Controls.Add(Me.shkaf_v_komplekte)
        Me.Panel9.Location = New System.Drawing.Point(6, 25)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(145, 77)
        Me.Panel9.TabIndex = 46
        '
        'shkaf_v_komplekte_err
        '
        Me.shkaf_v_komplekte_err.AutoSize = True
        Me.shkaf_v_komplekte_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.shkaf_v_komplekte_err.ForeColor = System.Drawing.Color.Red
        Me.shkaf_v_komplekte_err.Location = New System.Drawing.Point(9, 53)
        Me.shkaf_v_komplekte_err.Name = "shkaf_v_komplekte_err"
        Me.shkaf_v_komplekte_err.Size = New System.Drawing.Size(11, 13)
        Me.shkaf_v_komplekte_err.TabIndex = 47
        Me.shkaf_v_komplekte_err.Text = "!"
        Me.shkaf_v_komplekte_err.Visible = False
        '
        'shkaf_v_sbore_err
        '
        Me.shkaf_v_sbore_err.AutoSize = True
        Me.shkaf_v_sbore_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.shkaf_v_sbore_err.ForeColor = System.Drawing.Color.Red
        Me.shkaf_v_sbore_err.Location = New System.Drawing.Point(9, 30)
        Me.shkaf_v_sbore_err.Name = "shkaf_v_sbore_err"
        Me.shkaf_v_sbore_err.Size = New System.Drawing.Size(11, 13)
        Me.shkaf_v_sbore_err.TabIndex = 46
        Me.shkaf_v_sbore_err.Text = "!"
        Me.shkaf_v_sbore_err.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "Поставка:"
        '
        'shkaf_v_sbore
        '
        Me.shkaf_v_sbore.AutoSize = True
        Me.shkaf_v_sbore.Checked = True
        Me.shkaf_v_sbore.Location = New System.Drawing.Point(22, 28)
        Me.shkaf_v_sbore.Name = "shkaf_v_sbore"
        Me.shkaf_v_sbore.Size = New System.Drawing.Size(65, 17)
        Me.shkaf_v_sbore.TabIndex = 43
        Me.shkaf_v_sbore.TabStop = True
        Me.shkaf_v_sbore.Text = "В сборе"
        Me.shkaf_v_sbore.UseVisualStyleBackColor = True
        '
        'shkaf_v_komplekte
        '
        Me.shkaf_v_komplekte.AutoSize = True
        Me.shkaf_v_komplekte.Location = New System.Drawing.Point(22, 51)
        Me.shkaf_v_komplekte.Name = "shkaf_v_komplekte"
        Me.shkaf_v_komplekte.Size = New System.Drawing.Size(117, 17)
        Me.shkaf_v_komplekte.TabIndex = 44
        Me.shkaf_v_komplekte.Text = "В виде комплекта"
        Me.shkaf_v_komplekte.UseVisualStyleBackColor = True
        '
        'napolniy_shkaf_err
        '
        Me.napolniy_shkaf_err.AutoSize = True
        Me.napolniy_shkaf_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_shkaf_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_shkaf_err.Location = New System.Drawing.Point(3, 6)
        Me.napolniy_shkaf_err.Name = "napolniy_shkaf_err"
        Me.napolniy_shkaf_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_shkaf_err.TabIndex = 45
        Me.napolniy_shkaf_err.Text = "!"
        Me.napolniy_shkaf_err.Visible = False
        '
        'napolniy_shkaf
        '
        Me.napolniy_shkaf.AutoSize = True
        Me.napolniy_shkaf.Checked = True
        Me.napolniy_shkaf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.napolniy_shkaf.Location = New System.Drawing.Point(15, 5)
        Me.napolniy_shkaf.Name = "napolniy_shkaf"
        Me.napolniy_shkaf.Size = New System.Drawing.Size(55, 17)
        Me.napolniy_shkaf.TabIndex = 44
        Me.napolniy_shkaf.Text = "Шкаф"
        Me.napolniy_shkaf.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.napolniy_zamok_err)
        Me.Panel7.Controls.Add(Me.napolniy_razdel_panel_err)
        Me.Panel7.Controls.Add(Me.napolniy_zamok)
        Me.Panel7.Controls.Add(Me.napolniy_bok_paneli_err)
        Me.Panel7.Controls.Add(Me.napolniy_naves_err)
        Me.Panel7.Controls.Add(Me.napolniy_mont_plata_err)
        Me.Panel7.Controls.Add(Me.napolniy_naves)
        Me.Panel7.Controls.Add(Me.napolniy_bok_paneli)
        Me.Panel7.Controls.Add(Me.napolniy_razdel_panel)
        Me.Panel7.Controls.Add(Me.napolniy_mont_plata)
        Me.Panel7.Location = New System.Drawing.Point(5, 187)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(181, 127)
        Me.Panel7.TabIndex = 42
        '
        'napolniy_zamok_err
        '
        Me.napolniy_zamok_err.AutoSize = True
        Me.napolniy_zamok_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_zamok_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_zamok_err.Location = New System.Drawing.Point(3, 106)
        Me.napolniy_zamok_err.Name = "napolniy_zamok_err"
        Me.napolniy_zamok_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_zamok_err.TabIndex = 54
        Me.napolniy_zamok_err.Text = "!"
        Me.napolniy_zamok_err.Visible = False
        '
        'napolniy_razdel_panel_err
        '
        Me.napolniy_razdel_panel_err.AutoSize = True
        Me.napolniy_razdel_panel_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_razdel_panel_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_razdel_panel_err.Location = New System.Drawing.Point(3, 56)
        Me.napolniy_razdel_panel_err.Name = "napolniy_razdel_panel_err"
        Me.napolniy_razdel_panel_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_razdel_panel_err.TabIndex = 45
        Me.napolniy_razdel_panel_err.Text = "!"
        Me.napolniy_razdel_panel_err.Visible = False
        '
        'napolniy_zamok
        '
        Me.napolniy_zamok.AutoSize = True
        Me.napolniy_zamok.Location = New System.Drawing.Point(15, 105)
        Me.napolniy_zamok.Name = "napolniy_zamok"
        Me.napolniy_zamok.Size = New System.Drawing.Size(99, 17)
        Me.napolniy_zamok.TabIndex = 53
        Me.napolniy_zamok.Text = "Замок в ручке"
        Me.napolniy_zamok.UseVisualStyleBackColor = True
        '
        'napolniy_bok_paneli_err
        '
        Me.napolniy_bok_paneli_err.AutoSize = True
        Me.napolniy_bok_paneli_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_bok_paneli_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_bok_paneli_err.Location = New System.Drawing.Point(3, 31)
        Me.napolniy_bok_paneli_err.Name = "napolniy_bok_paneli_err"
        Me.napolniy_bok_paneli_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_bok_paneli_err.TabIndex = 44
        Me.napolniy_bok_paneli_err.Text = "!"
        Me.napolniy_bok_paneli_err.Visible = False
        '
        'napolniy_naves_err
        '
        Me.napolniy_naves_err.AutoSize = True
        Me.napolniy_naves_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_naves_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_naves_err.Location = New System.Drawing.Point(3, 81)
        Me.napolniy_naves_err.Name = "napolniy_naves_err"
        Me.napolniy_naves_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_naves_err.TabIndex = 52
        Me.napolniy_naves_err.Text = "!"
        Me.napolniy_naves_err.Visible = False
        '
        'napolniy_mont_plata_err
        '
        Me.napolniy_mont_plata_err.AutoSize = True
        Me.napolniy_mont_plata_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.napolniy_mont_plata_err.ForeColor = System.Drawing.Color.Red
        Me.napolniy_mont_plata_err.Location = New System.Drawing.Point(3, 6)
        Me.napolniy_mont_plata_err.Name = "napolniy_mont_plata_err"
        Me.napolniy_mont_plata_err.Size = New System.Drawing.Size(11, 13)
        Me.napolniy_mont_plata_err.TabIndex = 43
        Me.napolniy_mont_plata_err.Text = "!"
        Me.napolniy_mont_plata_err.Visible = False
        '
        'napolniy_naves
        '
        Me.napolniy_naves.AutoSize = True
        Me.napolniy_naves.Location = New System.Drawing.Point(15, 80)
        Me.napolniy_naves.Name = "napolniy_naves"
        Me.napolniy_naves.Size = New System.Drawing.Size(58, 17)
        Me.napolniy_naves.TabIndex = 51
        Me.napolniy_naves.Text = "Навес"
        Me.napolniy_naves.UseVisualStyleBackColor = True
        '
        'Panel_navesnie_shkafi
        '
        Me.Panel_navesnie_shkafi.Controls.Add(Me.Panel14)
        Me.Panel_navesnie_shkafi.Controls.Add(Me.Panel13)
        Me.Panel_navesnie_shkafi.Controls.Add(Me.Panel12)
        Me.Panel_navesnie_shkafi.Controls.Add(Me.Panel11)
        Me.Panel_navesnie_shkafi.Controls.Add(Me.Panel10)
        Me.Panel_navesnie_shkafi.Location = New System.Drawing.Point(259, 74)
        Me.Panel_navesnie_shkafi.Name = "Panel_navesnie_shkafi"
        Me.Panel_navesnie_shkafi.Size = New System.Drawing.Size(424, 355)
        Me.Panel_navesnie_shkafi.TabIndex = 42
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label7)
        Me.Panel14.Controls.Add(Me.navesnoy_poper_reika_dveri_err)
        Me.Panel14.Controls.Add(Me.navesnoy_poper_reika_dveri_kol)
        Me.Panel14.Controls.Add(Me.Label6)
        Me.Panel14.Controls.Add(Me.navesnoy_poper_reika_dveri)
        Me.Panel14.Location = New System.Drawing.Point(211, 5)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(204, 56)
        Me.Panel14.TabIndex = 48
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 13)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "Поперечные рейки:"
        '
        'navesnoy_poper_reika_dveri_err
        '
        Me.navesnoy_poper_reika_dveri_err.AutoSize = True
        Me.navesnoy_poper_reika_dveri_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_poper_reika_dveri_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_poper_reika_dveri_err.Location = New System.Drawing.Point(3, 25)
        Me.navesnoy_poper_reika_dveri_err.Name = "navesnoy_poper_reika_dveri_err"
        Me.navesnoy_poper_reika_dveri_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_poper_reika_dveri_err.TabIndex = 53
        Me.navesnoy_poper_reika_dveri_err.Text = "!"
        Me.navesnoy_poper_reika_dveri_err.Visible = False
        '
        'navesnoy_poper_reika_dveri_kol
        '
        Me.navesnoy_poper_reika_dveri_kol.Enabled = False
        Me.navesnoy_poper_reika_dveri_kol.Location = New System.Drawing.Point(148, 25)
        Me.navesnoy_poper_reika_dveri_kol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.navesnoy_poper_reika_dveri_kol.Name = "navesnoy_poper_reika_dveri_kol"
        Me.navesnoy_poper_reika_dveri_kol.Size = New System.Drawing.Size(41, 20)
        Me.navesnoy_poper_reika_dveri_kol.TabIndex = 39
        Me.navesnoy_poper_reika_dveri_kol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(146, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Кол-во:"
        '
        'navesnoy_poper_reika_dveri
        '
        Me.navesnoy_poper_reika_dveri.AutoSize = True
        Me.navesnoy_poper_reika_dveri.Location = New System.Drawing.Point(15, 25)
        Me.navesnoy_poper_reika_dveri.Name = "navesnoy_poper_reika_dveri"
        Me.navesnoy_poper_reika_dveri.Size = New System.Drawing.Size(77, 17)
        Me.navesnoy_poper_reika_dveri.TabIndex = 38
        Me.navesnoy_poper_reika_dveri.Text = "для двери"
        Me.navesnoy_poper_reika_dveri.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.navesnoy_dver_vikl_err)
        Me.Panel13.Controls.Add(Me.navesnoy_karman_dok_err)
        Me.Panel13.Controls.Add(Me.navesnoy_ogranich_dver_err)
        Me.Panel13.Controls.Add(Me.navesnoy_rim_bolti_err)
        Me.Panel13.Controls.Add(Me.navesnoy_rim_bolti)
        Me.Panel13.Controls.Add(Me.navesnoy_ogranich_dver)
        Me.Panel13.Controls.Add(Me.navesnoy_karman_dok)
        Me.Panel13.Controls.Add(Me.navesnoy_dver_vikl)
        Me.Panel13.Location = New System.Drawing.Point(211, 67)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(204, 107)
        Me.Panel13.TabIndex = 47
        '
        'navesnoy_dver_vikl_err
        '
        Me.navesnoy_dver_vikl_err.AutoSize = True
        Me.navesnoy_dver_vikl_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_dver_vikl_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_dver_vikl_err.Location = New System.Drawing.Point(3, 81)
        Me.navesnoy_dver_vikl_err.Name = "navesnoy_dver_vikl_err"
        Me.navesnoy_dver_vikl_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_dver_vikl_err.TabIndex = 56
        Me.navesnoy_dver_vikl_err.Text = "!"
        Me.navesnoy_dver_vikl_err.Visible = False
        '
        'navesnoy_karman_dok_err
        '
        Me.navesnoy_karman_dok_err.AutoSize = True
        Me.navesnoy_karman_dok_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_karman_dok_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_karman_dok_err.Location = New System.Drawing.Point(3, 56)
        Me.navesnoy_karman_dok_err.Name = "navesnoy_karman_dok_err"
        Me.navesnoy_karman_dok_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_karman_dok_err.TabIndex = 55
        Me.navesnoy_karman_dok_err.Text = "!"
        Me.navesnoy_karman_dok_err.Visible = False
        '
        'navesnoy_ogranich_dver_err
        '
        Me.navesnoy_ogranich_dver_err.AutoSize = True
        Me.navesnoy_ogranich_dver_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_ogranich_dver_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_ogranich_dver_err.Location = New System.Drawing.Point(3, 31)
        Me.navesnoy_ogranich_dver_err.Name = "navesnoy_ogranich_dver_err"
        Me.navesnoy_ogranich_dver_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_ogranich_dver_err.TabIndex = 54
        Me.navesnoy_ogranich_dver_err.Text = "!"
        Me.navesnoy_ogranich_dver_err.Visible = False
        '
        'navesnoy_rim_bolti_err
        '
        Me.navesnoy_rim_bolti_err.AutoSize = True
        Me.navesnoy_rim_bolti_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_rim_bolti_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_rim_bolti_err.Location = New System.Drawing.Point(3, 6)
        Me.navesnoy_rim_bolti_err.Name = "navesnoy_rim_bolti_err"
        Me.navesnoy_rim_bolti_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_rim_bolti_err.TabIndex = 52
        Me.navesnoy_rim_bolti_err.Text = "!"
        Me.navesnoy_rim_bolti_err.Visible = False
        '
        'navesnoy_rim_bolti
        '
        Me.navesnoy_rim_bolti.AutoSize = True
        Me.navesnoy_rim_bolti.Location = New System.Drawing.Point(15, 5)
        Me.navesnoy_rim_bolti.Name = "navesnoy_rim_bolti"
        Me.navesnoy_rim_bolti.Size = New System.Drawing.Size(83, 17)
        Me.navesnoy_rim_bolti.TabIndex = 30
        Me.navesnoy_rim_bolti.Text = "Рым-болты"
        Me.navesnoy_rim_bolti.UseVisualStyleBackColor = True
        '
        'navesnoy_ogranich_dver
        '
        Me.navesnoy_ogranich_dver.AutoSize = True
        Me.navesnoy_ogranich_dver.Location = New System.Drawing.Point(15, 30)
        Me.navesnoy_ogranich_dver.Name = "navesnoy_ogranich_dver"
        Me.navesnoy_ogranich_dver.Size = New System.Drawing.Size(130, 17)
        Me.navesnoy_ogranich_dver.TabIndex = 31
        Me.navesnoy_ogranich_dver.Text = "Ограничитель двери"
        Me.navesnoy_ogranich_dver.UseVisualStyleBackColor = True
        '
        'navesnoy_karman_dok
        '
        Me.navesnoy_karman_dok.AutoSize = True
        Me.navesnoy_karman_dok.Location = New System.Drawing.Point(15, 55)
        Me.navesnoy_karman_dok.Name = "navesnoy_karman_dok"
        Me.navesnoy_karman_dok.Size = New System.Drawing.Size(161, 17)
        Me.navesnoy_karman_dok.TabIndex = 32
        Me.navesnoy_karman_dok.Text = "Карман для документации"
        Me.navesnoy_karman_dok.UseVisualStyleBackColor = True
        '
        'navesnoy_dver_vikl
        '
        Me.navesnoy_dver_vikl.AutoSize = True
        Me.navesnoy_dver_vikl.Location = New System.Drawing.Point(15, 80)
        Me.navesnoy_dver_vikl.Name = "navesnoy_dver_vikl"
        Me.navesnoy_dver_vikl.Size = New System.Drawing.Size(142, 17)
        Me.navesnoy_dver_vikl.TabIndex = 33
        Me.navesnoy_dver_vikl.Text = "Дверной выключатель"
        Me.navesnoy_dver_vikl.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.navesnoy_montaj_na_kolonne_err)
        Me.Panel12.Controls.Add(Me.navesnoy_proushini_usil_err)
        Me.Panel12.Controls.Add(Me.navesnoy_proushini_standart_err)
        Me.Panel12.Controls.Add(Me.navesnoy_proushini_err)
        Me.Panel12.Controls.Add(Me.navesnoy_montaj_na_kolonne)
        Me.Panel12.Controls.Add(Me.navesnoy_proushini)
        Me.Panel12.Controls.Add(Me.navesnoy_proushini_standart)
        Me.Panel12.Controls.Add(Me.navesnoy_proushini_usil)
        Me.Panel12.Location = New System.Drawing.Point(5, 204)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(200, 101)
        Me.Panel12.TabIndex = 46
        '
        'navesnoy_montaj_na_kolonne_err
        '
        Me.navesnoy_montaj_na_kolonne_err.AutoSize = True
        Me.navesnoy_montaj_na_kolonne_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_montaj_na_kolonne_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_montaj_na_kolonne_err.Location = New System.Drawing.Point(3, 81)
        Me.navesnoy_montaj_na_kolonne_err.Name = "navesnoy_montaj_na_kolonne_err"
        Me.navesnoy_montaj_na_kolonne_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_montaj_na_kolonne_err.TabIndex = 57
        Me.navesnoy_montaj_na_kolonne_err.Text = "!"
        Me.navesnoy_montaj_na_kolonne_err.Visible = False
        '
        'navesnoy_proushini_usil_err
        '
        Me.navesnoy_proushini_usil_err.AutoSize = True
        Me.navesnoy_proushini_usil_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_proushini_usil_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_proushini_usil_err.Location = New System.Drawing.Point(20, 57)
        Me.navesnoy_proushini_usil_err.Name = "navesnoy_proushini_usil_err"
        Me.navesnoy_proushini_usil_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_proushini_usil_err.TabIndex = 56
        Me.navesnoy_proushini_usil_err.Text = "!"
        Me.navesnoy_proushini_usil_err.Visible = False
        '
        'navesnoy_proushini_standart_err
        '
        Me.navesnoy_proushini_standart_err.AutoSize = True
        Me.navesnoy_proushini_standart_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_proushini_standart_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_proushini_standart_err.Location = New System.Drawing.Point(20, 32)
        Me.navesnoy_proushini_standart_err.Name = "navesnoy_proushini_standart_err"
        Me.navesnoy_proushini_standart_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_proushini_standart_err.TabIndex = 55
        Me.navesnoy_proushini_standart_err.Text = "!"
        Me.navesnoy_proushini_standart_err.Visible = False
        '
        'navesnoy_proushini_err
        '
        Me.navesnoy_proushini_err.AutoSize = True
        Me.navesnoy_proushini_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_proushini_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_proushini_err.Location = New System.Drawing.Point(3, 3)
        Me.navesnoy_proushini_err.Name = "navesnoy_proushini_err"
        Me.navesnoy_proushini_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_proushini_err.TabIndex = 53
        Me.navesnoy_proushini_err.Text = "!"
        Me.navesnoy_proushini_err.Visible = False
        '
        'navesnoy_montaj_na_kolonne
        '
        Me.navesnoy_montaj_na_kolonne.AutoSize = True
        Me.navesnoy_montaj_na_kolonne.Location = New System.Drawing.Point(15, 80)
        Me.navesnoy_montaj_na_kolonne.Name = "navesnoy_montaj_na_kolonne"
        Me.navesnoy_montaj_na_kolonne.Size = New System.Drawing.Size(126, 17)
        Me.navesnoy_montaj_na_kolonne.TabIndex = 30
        Me.navesnoy_montaj_na_kolonne.Text = "Монтаж на колонне"
        Me.navesnoy_montaj_na_kolonne.UseVisualStyleBackColor = True
        '
        'navesnoy_proushini
        '
        Me.navesnoy_proushini.AutoSize = True
        Me.navesnoy_proushini.Checked = True
        Me.navesnoy_proushini.CheckState = System.Windows.Forms.CheckState.Checked
        Me.navesnoy_proushini.Location = New System.Drawing.Point(15, 5)
        Me.navesnoy_proushini.Name = "navesnoy_proushini"
        Me.navesnoy_proushini.Size = New System.Drawing.Size(79, 17)
        Me.navesnoy_proushini.TabIndex = 27
        Me.navesnoy_proushini.Text = "Проушины"
        Me.navesnoy_proushini.UseVisualStyleBackColor = True
        '
        'navesnoy_proushini_standart
        '
        Me.navesnoy_proushini_standart.AutoSize = True
        Me.navesnoy_proushini_standart.Checked = True
        Me.navesnoy_proushini_standart.Location = New System.Drawing.Point(35, 30)
        Me.navesnoy_proushini_standart.Name = "navesnoy_proushini_standart"
        Me.navesnoy_proushini_standart.Size = New System.Drawing.Size(92, 17)
        Me.navesnoy_proushini_standart.TabIndex = 28
        Me.navesnoy_proushini_standart.TabStop = True
        Me.navesnoy_proushini_standart.Text = "Стандартные"
        Me.navesnoy_proushini_standart.UseVisualStyleBackColor = True
        '
        'navesnoy_proushini_usil
        '
        Me.navesnoy_proushini_usil.AutoSize = True
        Me.navesnoy_proushini_usil.Location = New System.Drawing.Point(35, 55)
        Me.navesnoy_proushini_usil.Name = "navesnoy_proushini_usil"
        Me.navesnoy_proushini_usil.Size = New System.Drawing.Size(83, 17)
        Me.navesnoy_proushini_usil.TabIndex = 29
        Me.navesnoy_proushini_usil.Text = "Усиленные"
        Me.navesnoy_proushini_usil.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.navesnoy_zamok_err)
        Me.Panel11.Controls.Add(Me.navesnoy_zamok)
        Me.Panel11.Controls.Add(Me.navesnoy_naves_err)
        Me.Panel11.Controls.Add(Me.navesnoy_mont_plata_err)
        Me.Panel11.Controls.Add(Me.navesnoy_naves)
        Me.Panel11.Controls.Add(Me.navesnoy_mont_plata)
        Me.Panel11.Location = New System.Drawing.Point(5, 117)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(200, 81)
        Me.Panel11.TabIndex = 45
        '
        'navesnoy_zamok_err
        '
        Me.navesnoy_zamok_err.AutoSize = True
        Me.navesnoy_zamok_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_zamok_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_zamok_err.Location = New System.Drawing.Point(3, 56)
        Me.navesnoy_zamok_err.Name = "navesnoy_zamok_err"
        Me.navesnoy_zamok_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_zamok_err.TabIndex = 56
        Me.navesnoy_zamok_err.Text = "!"
        Me.navesnoy_zamok_err.Visible = False
        '
        'navesnoy_zamok
        '
        Me.navesnoy_zamok.AutoSize = True
        Me.navesnoy_zamok.Location = New System.Drawing.Point(15, 55)
        Me.navesnoy_zamok.Name = "navesnoy_zamok"
        Me.navesnoy_zamok.Size = New System.Drawing.Size(99, 17)
        Me.navesnoy_zamok.TabIndex = 55
        Me.navesnoy_zamok.Text = "Замок в ручке"
        Me.navesnoy_zamok.UseVisualStyleBackColor = True
        '
        'navesnoy_naves_err
        '
        Me.navesnoy_naves_err.AutoSize = True
        Me.navesnoy_naves_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_naves_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_naves_err.Location = New System.Drawing.Point(3, 31)
        Me.navesnoy_naves_err.Name = "navesnoy_naves_err"
        Me.navesnoy_naves_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_naves_err.TabIndex = 54
        Me.navesnoy_naves_err.Text = "!"
        Me.navesnoy_naves_err.Visible = False
        '
        'navesnoy_mont_plata_err
        '
        Me.navesnoy_mont_plata_err.AutoSize = True
        Me.navesnoy_mont_plata_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_mont_plata_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_mont_plata_err.Location = New System.Drawing.Point(3, 6)
        Me.navesnoy_mont_plata_err.Name = "navesnoy_mont_plata_err"
        Me.navesnoy_mont_plata_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_mont_plata_err.TabIndex = 53
        Me.navesnoy_mont_plata_err.Text = "!"
        Me.navesnoy_mont_plata_err.Visible = False
        '
        'navesnoy_naves
        '
        Me.navesnoy_naves.AutoSize = True
        Me.navesnoy_naves.Location = New System.Drawing.Point(15, 30)
        Me.navesnoy_naves.Name = "navesnoy_naves"
        Me.navesnoy_naves.Size = New System.Drawing.Size(58, 17)
        Me.navesnoy_naves.TabIndex = 34
        Me.navesnoy_naves.Text = "Навес"
        Me.navesnoy_naves.UseVisualStyleBackColor = True
        '
        'navesnoy_mont_plata
        '
        Me.navesnoy_mont_plata.AutoSize = True
        Me.navesnoy_mont_plata.Location = New System.Drawing.Point(15, 5)
        Me.navesnoy_mont_plata.Name = "navesnoy_mont_plata"
        Me.navesnoy_mont_plata.Size = New System.Drawing.Size(116, 17)
        Me.navesnoy_mont_plata.TabIndex = 13
        Me.navesnoy_mont_plata.Text = "Монтажная плата"
        Me.navesnoy_mont_plata.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.navesnoy_shkaf_err)
        Me.Panel10.Controls.Add(Me.navesnoy_shkaf)
        Me.Panel10.Controls.Add(Me.navesnoy_prozr_dver)
        Me.Panel10.Controls.Add(Me.navesnoy_splosh_dver)
        Me.Panel10.Controls.Add(Me.navesnoy_shkaf_mont_plata)
        Me.Panel10.Location = New System.Drawing.Point(5, 5)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(200, 106)
        Me.Panel10.TabIndex = 44
        '
        'navesnoy_shkaf_err
        '
        Me.navesnoy_shkaf_err.AutoSize = True
        Me.navesnoy_shkaf_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.navesnoy_shkaf_err.ForeColor = System.Drawing.Color.Red
        Me.navesnoy_shkaf_err.Location = New System.Drawing.Point(3, 6)
        Me.navesnoy_shkaf_err.Name = "navesnoy_shkaf_err"
        Me.navesnoy_shkaf_err.Size = New System.Drawing.Size(11, 13)
        Me.navesnoy_shkaf_err.TabIndex = 53
        Me.navesnoy_shkaf_err.Text = "!"
        Me.navesnoy_shkaf_err.Visible = False
        '
        'navesnoy_shkaf
        '
        Me.navesnoy_shkaf.AutoSize = True
        Me.navesnoy_shkaf.Checked = True
        Me.navesnoy_shkaf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.navesnoy_shkaf.Location = New System.Drawing.Point(15, 5)
        Me.navesnoy_shkaf.Name = "navesnoy_shkaf"
        Me.navesnoy_shkaf.Size = New System.Drawing.Size(55, 17)
        Me.navesnoy_shkaf.TabIndex = 44
        Me.navesnoy_shkaf.Text = "Шкаф"
        Me.navesnoy_shkaf.UseVisualStyleBackColor = True
        '
        'navesnoy_prozr_dver
        '
        Me.navesnoy_prozr_dver.AutoSize = True
        Me.navesnoy_prozr_dver.Location = New System.Drawing.Point(35, 30)
        Me.navesnoy_prozr_dver.Name = "navesnoy_prozr_dver"
        Me.navesnoy_prozr_dver.Size = New System.Drawing.Size(119, 17)
        Me.navesnoy_prozr_dver.TabIndex = 0
        Me.navesnoy_prozr_dver.Text = "Прозрачная дверь"
        Me.navesnoy_prozr_dver.UseVisualStyleBackColor = True
        '
        'navesnoy_splosh_dver
        '
        Me.navesnoy_splosh_dver.AutoSize = True
        Me.navesnoy_splosh_dver.Checked = True
        Me.navesnoy_splosh_dver.Location = New System.Drawing.Point(35, 55)
        Me.navesnoy_splosh_dver.Name = "navesnoy_splosh_dver"
        Me.navesnoy_splosh_dver.Size = New System.Drawing.Size(109, 17)
        Me.navesnoy_splosh_dver.TabIndex = 11
        Me.navesnoy_splosh_dver.TabStop = True
        Me.navesnoy_splosh_dver.Text = "Сплошная дверь"
        Me.navesnoy_splosh_dver.UseVisualStyleBackColor = True
        '
        'navesnoy_shkaf_mont_plata
        '
        Me.navesnoy_shkaf_mont_plata.AutoSize = True
        Me.navesnoy_shkaf_mont_plata.Checked = True
        Me.navesnoy_shkaf_mont_plata.CheckState = System.Windows.Forms.CheckState.Checked
        Me.navesnoy_shkaf_mont_plata.Location = New System.Drawing.Point(35, 80)
        Me.navesnoy_shkaf_mont_plata.Name = "navesnoy_shkaf_mont_plata"
        Me.navesnoy_shkaf_mont_plata.Size = New System.Drawing.Size(116, 17)
        Me.navesnoy_shkaf_mont_plata.TabIndex = 7
        Me.navesnoy_shkaf_mont_plata.Text = "Монтажная плата"
        Me.navesnoy_shkaf_mont_plata.UseVisualStyleBackColor = True
        '
        'Form_Enclosures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(917, 710)
        Me.Controls.Add(Me.Panel_navesnie_shkafi)
        Me.Controls.Add(Me.Panel_napolnie_shkafi)
        Me.Controls.Add(Me.DGV_Size)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DGV_Basket)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form_Enclosures"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Конфигуратор корпусов"
        CType(Me.BS_series, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BS_sizes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BS_data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kolvo_shkafov, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DGV_Basket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DGV_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel_napolnie_shkafi.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.napolniy_poper_reik_1_kol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.napolniy_poper_reik_3_kol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.napolniy_poper_reik_2_kol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.napolniy_poper_reik_dveri_kol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.napolniy_panel_kab_vvod_germo3_kol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.napolniy_panel_kab_vvod_germo2_kol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.napolniy_panel_kab_vvod_germo1_kol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.napolniy_panel_kab_vvod_kol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel_navesnie_shkafi.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.navesnoy_poper_reika_dveri_kol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
