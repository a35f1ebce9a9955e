Partial Class Form_Pusko_Reg
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Pusko_Reg))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sposobpuska = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Power = New System.Windows.Forms.ComboBox()
        Me.kolvo = New System.Windows.Forms.NumericUpDown()
        Me.pozition = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.MultiPage1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Pages0 = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Tepl_rele = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PP_ComboBox_tip_kontaktor = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Pages1 = New System.Windows.Forms.Panel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.UPP_kont_dvig = New System.Windows.Forms.CheckBox()
        Me.baypas = New System.Windows.Forms.CheckBox()
        Me.UPP_setevoy_kont = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tip_upp = New System.Windows.Forms.ComboBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Pages2 = New System.Windows.Forms.Panel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.tormoz_sopr = New System.Windows.Forms.CheckBox()
        Me.drossel_dvig = New System.Windows.Forms.CheckBox()
        Me.kontaktor_dvig = New System.Windows.Forms.CheckBox()
        Me.setevoy_drossel = New System.Windows.Forms.CheckBox()
        Me.FC_setevoy_kont = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tip_fc = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.revers = New System.Windows.Forms.CheckBox()
        Me.tipPuska_Hard = New System.Windows.Forms.RadioButton()
        Me.tipPuska_standart = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.tip_mehanizma_drugoy = New System.Windows.Forms.TextBox()
        Me.tip_mehan_drugoy = New System.Windows.Forms.CheckBox()
        Me.tip_mehanizma = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBox_napr_upr = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tok_kz = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox_napr_pit = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Tip_koord2 = New System.Windows.Forms.RadioButton()
        Me.Tip_koord1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Tip_predl_ekonom = New System.Windows.Forms.RadioButton()
        Me.Tip_predl_standart = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_knopki = New System.Windows.Forms.ComboBox()
        Me.perekl_ruch_avt = New System.Windows.Forms.CheckBox()
        Me.knopki = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.lampa_avariya = New System.Windows.Forms.CheckBox()
        Me.lampa_rabota = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.klemmi_dvig = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.zash_cepey_upr = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.avt_rejim_rab = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.dop_kont_kontaktora = New System.Windows.Forms.CheckBox()
        Me.avar_otkl = New System.Windows.Forms.CheckBox()
        Me.kontrol_sost = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Svetilnik_s_rozetkoy = New System.Windows.Forms.CheckBox()
        Me.Svetilnik = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Microklimat_termostat = New System.Windows.Forms.CheckBox()
        Me.Avt_vikl_fan = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Reshetka = New System.Windows.Forms.CheckBox()
        Me.CB_Reshetka = New System.Windows.Forms.ComboBox()
        Me.Obogrevatel = New System.Windows.Forms.CheckBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Ventilyator = New System.Windows.Forms.CheckBox()
        Me.CB_Ventilyator = New System.Windows.Forms.ComboBox()
        Me.Specifications = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_add_to_spec = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btn_ok = New System.Windows.Forms.Button()
        Me.Grid_Basket = New System.Windows.Forms.DataGridView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Label_poziciy = New System.Windows.Forms.ToolStripStatusLabel()
        Me.image1 = New System.Windows.Forms.PictureBox()
        Me.cena_online = New System.Windows.Forms.CheckBox()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_Stoimost = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.kolvo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.MultiPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Pages0.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Pages1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Pages2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Grid_Basket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(135, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Способ пуска"
        '
        'sposobpuska
        '
        Me.sposobpuska.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sposobpuska.FormattingEnabled = True
        Me.sposobpuska.Items.AddRange(New Object() {"Прямой пуск", "Плавный пуск", "Частотный пуск", "1хУПП + NхСЕТЬ", "1хПЧ + NхСЕТЬ", "1хПЧ + NхУПП", "NхУПП + NхСЕТЬ", "NхПЧ + NхСЕТЬ"})
        Me.sposobpuska.Location = New System.Drawing.Point(135, 27)
        Me.sposobpuska.Name = "sposobpuska"
        Me.sposobpuska.Size = New System.Drawing.Size(121, 21)
        Me.sposobpuska.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(262, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Мощность двигателя, кВт"
        '
        'ComboBox_Power
        '
        Me.ComboBox_Power.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Power.FormattingEnabled = True
        Me.ComboBox_Power.Location = New System.Drawing.Point(262, 27)
        Me.ComboBox_Power.Name = "ComboBox_Power"
        Me.ComboBox_Power.Size = New System.Drawing.Size(139, 21)
        Me.ComboBox_Power.TabIndex = 4
        '
        'kolvo
        '
        Me.kolvo.Location = New System.Drawing.Point(416, 27)
        Me.kolvo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.kolvo.Name = "kolvo"
        Me.kolvo.Size = New System.Drawing.Size(57, 20)
        Me.kolvo.TabIndex = 6
        Me.kolvo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.kolvo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pozition
        '
        Me.pozition.Location = New System.Drawing.Point(489, 26)
        Me.pozition.Name = "pozition"
        Me.pozition.Size = New System.Drawing.Size(62, 20)
        Me.pozition.TabIndex = 7
        Me.pozition.Text = "M1"
        Me.pozition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.pozition.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(413, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Кол-во, шт"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(486, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Позиция"
        Me.Label5.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(11, 62)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(509, 363)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.MultiPage1)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.ComboBox_napr_upr)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.tok_kz)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.ComboBox_napr_pit)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(501, 337)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Основное"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'MultiPage1
        '
        Me.MultiPage1.Controls.Add(Me.TabPage3)
        Me.MultiPage1.Controls.Add(Me.TabPage4)
        Me.MultiPage1.Controls.Add(Me.TabPage5)
        Me.MultiPage1.Location = New System.Drawing.Point(0, 184)
        Me.MultiPage1.Name = "MultiPage1"
        Me.MultiPage1.SelectedIndex = 0
        Me.MultiPage1.Size = New System.Drawing.Size(501, 151)
        Me.MultiPage1.TabIndex = 10
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Pages0)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(493, 125)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Прямой пуск"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Pages0
        '
        Me.Pages0.Controls.Add(Me.GroupBox5)
        Me.Pages0.Controls.Add(Me.Label9)
        Me.Pages0.Controls.Add(Me.PP_ComboBox_tip_kontaktor)
        Me.Pages0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pages0.Location = New System.Drawing.Point(3, 3)
        Me.Pages0.Name = "Pages0"
        Me.Pages0.Size = New System.Drawing.Size(487, 119)
        Me.Pages0.TabIndex = 18
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Tepl_rele)
        Me.GroupBox5.Location = New System.Drawing.Point(5, 54)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(482, 66)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Дополнительной оборудование"
        '
        'Tepl_rele
        '
        Me.Tepl_rele.AutoSize = True
        Me.Tepl_rele.Location = New System.Drawing.Point(7, 20)
        Me.Tepl_rele.Name = "Tepl_rele"
        Me.Tepl_rele.Size = New System.Drawing.Size(102, 17)
        Me.Tepl_rele.TabIndex = 0
        Me.Tepl_rele.Text = "Тепловое реле"
        Me.Tepl_rele.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Тип контактора"
        '
        'PP_ComboBox_tip_kontaktor
        '
        Me.PP_ComboBox_tip_kontaktor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PP_ComboBox_tip_kontaktor.FormattingEnabled = True
        Me.PP_ComboBox_tip_kontaktor.Location = New System.Drawing.Point(5, 26)
        Me.PP_ComboBox_tip_kontaktor.Name = "PP_ComboBox_tip_kontaktor"
        Me.PP_ComboBox_tip_kontaktor.Size = New System.Drawing.Size(177, 21)
        Me.PP_ComboBox_tip_kontaktor.TabIndex = 5
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Pages1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(493, 125)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Плавный пуск"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Pages1
        '
        Me.Pages1.Controls.Add(Me.GroupBox6)
        Me.Pages1.Controls.Add(Me.Label10)
        Me.Pages1.Controls.Add(Me.tip_upp)
        Me.Pages1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pages1.Location = New System.Drawing.Point(3, 3)
        Me.Pages1.Name = "Pages1"
        Me.Pages1.Size = New System.Drawing.Size(487, 119)
        Me.Pages1.TabIndex = 18
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.UPP_kont_dvig)
        Me.GroupBox6.Controls.Add(Me.baypas)
        Me.GroupBox6.Controls.Add(Me.UPP_setevoy_kont)
        Me.GroupBox6.Location = New System.Drawing.Point(5, 54)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(482, 66)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Дополнительной оборудование"
        '
        'UPP_kont_dvig
        '
        Me.UPP_kont_dvig.AutoSize = True
        Me.UPP_kont_dvig.Location = New System.Drawing.Point(165, 20)
        Me.UPP_kont_dvig.Name = "UPP_kont_dvig"
        Me.UPP_kont_dvig.Size = New System.Drawing.Size(134, 17)
        Me.UPP_kont_dvig.TabIndex = 2
        Me.UPP_kont_dvig.Text = "Контактор двигателя"
        Me.UPP_kont_dvig.UseVisualStyleBackColor = True
        '
        'baypas
        '
        Me.baypas.AutoSize = True
        Me.baypas.Enabled = False
        Me.baypas.Location = New System.Drawing.Point(7, 43)
        Me.baypas.Name = "baypas"
        Me.baypas.Size = New System.Drawing.Size(63, 17)
        Me.baypas.TabIndex = 1
        Me.baypas.Text = "Байпас"
        Me.baypas.UseVisualStyleBackColor = True
        '
        'UPP_setevoy_kont
        '
        Me.UPP_setevoy_kont.AutoSize = True
        Me.UPP_setevoy_kont.Location = New System.Drawing.Point(7, 20)
        Me.UPP_setevoy_kont.Name = "UPP_setevoy_kont"
        Me.UPP_setevoy_kont.Size = New System.Drawing.Size(123, 17)
        Me.UPP_setevoy_kont.TabIndex = 0
        Me.UPP_setevoy_kont.Text = "Сетевой контактор"
        Me.UPP_setevoy_kont.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Тип УПП"
        '
        'tip_upp
        '
        Me.tip_upp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tip_upp.FormattingEnabled = True
        Me.tip_upp.Location = New System.Drawing.Point(5, 26)
        Me.tip_upp.Name = "tip_upp"
        Me.tip_upp.Size = New System.Drawing.Size(177, 21)
        Me.tip_upp.TabIndex = 5
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Pages2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(493, 125)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Частотный пуск"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Pages2
        '
        Me.Pages2.Controls.Add(Me.GroupBox7)
        Me.Pages2.Controls.Add(Me.Label11)
        Me.Pages2.Controls.Add(Me.tip_fc)
        Me.Pages2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pages2.Location = New System.Drawing.Point(3, 3)
        Me.Pages2.Name = "Pages2"
        Me.Pages2.Size = New System.Drawing.Size(487, 119)
        Me.Pages2.TabIndex = 18
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.tormoz_sopr)
        Me.GroupBox7.Controls.Add(Me.drossel_dvig)
        Me.GroupBox7.Controls.Add(Me.kontaktor_dvig)
        Me.GroupBox7.Controls.Add(Me.setevoy_drossel)
        Me.GroupBox7.Controls.Add(Me.FC_setevoy_kont)
        Me.GroupBox7.Location = New System.Drawing.Point(5, 54)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(482, 66)
        Me.GroupBox7.TabIndex = 7
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Дополнительной оборудование"
        '
        'tormoz_sopr
        '
        Me.tormoz_sopr.AutoSize = True
        Me.tormoz_sopr.Location = New System.Drawing.Point(320, 20)
        Me.tormoz_sopr.Name = "tormoz_sopr"
        Me.tormoz_sopr.Size = New System.Drawing.Size(163, 17)
        Me.tormoz_sopr.TabIndex = 4
        Me.tormoz_sopr.Text = "Тормозное сопротивление"
        Me.tormoz_sopr.UseVisualStyleBackColor = True
        '
        'drossel_dvig
        '
        Me.drossel_dvig.AutoSize = True
        Me.drossel_dvig.Location = New System.Drawing.Point(165, 43)
        Me.drossel_dvig.Name = "drossel_dvig"
        Me.drossel_dvig.Size = New System.Drawing.Size(132, 17)
        Me.drossel_dvig.TabIndex = 3
        Me.drossel_dvig.Text = "Дроссель двигателя"
        Me.drossel_dvig.UseVisualStyleBackColor = True
        '
        'kontaktor_dvig
        '
        Me.kontaktor_dvig.AutoSize = True
        Me.kontaktor_dvig.Location = New System.Drawing.Point(165, 20)
        Me.kontaktor_dvig.Name = "kontaktor_dvig"
        Me.kontaktor_dvig.Size = New System.Drawing.Size(134, 17)
        Me.kontaktor_dvig.TabIndex = 2
        Me.kontaktor_dvig.Text = "Контактор двигателя"
        Me.kontaktor_dvig.UseVisualStyleBackColor = True
        '
        'setevoy_drossel
        '
        Me.setevoy_drossel.AutoSize = True
        Me.setevoy_drossel.Location = New System.Drawing.Point(7, 43)
        Me.setevoy_drossel.Name = "setevoy_drossel"
        Me.setevoy_drossel.Size = New System.Drawing.Size(119, 17)
        Me.setevoy_drossel.TabIndex = 1
        Me.setevoy_drossel.Text = "Сетевой дроссель"
        Me.setevoy_drossel.UseVisualStyleBackColor = True
        '
        'FC_setevoy_kont
        '
        Me.FC_setevoy_kont.AutoSize = True
        Me.FC_setevoy_kont.Location = New System.Drawing.Point(7, 20)
        Me.FC_setevoy_kont.Name = "FC_setevoy_kont"
        Me.FC_setevoy_kont.Size = New System.Drawing.Size(123, 17)
        Me.FC_setevoy_kont.TabIndex = 0
        Me.FC_setevoy_kont.Text = "Сетевой контактор"
        Me.FC_setevoy_kont.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(87, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Тип контактора"
        '
        'tip_fc
        '
        Me.tip_fc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tip_fc.FormattingEnabled = True
        Me.tip_fc.Items.AddRange(New Object() {"Altivar 212", "Altivar 61"})
        Me.tip_fc.Location = New System.Drawing.Point(5, 26)
        Me.tip_fc.Name = "tip_fc"
        Me.tip_fc.Size = New System.Drawing.Size(177, 21)
        Me.tip_fc.TabIndex = 5
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.revers)
        Me.GroupBox4.Controls.Add(Me.tipPuska_Hard)
        Me.GroupBox4.Controls.Add(Me.tipPuska_standart)
        Me.GroupBox4.Location = New System.Drawing.Point(322, 90)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(173, 90)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Режим работы"
        '
        'revers
        '
        Me.revers.AutoSize = True
        Me.revers.Enabled = False
        Me.revers.Location = New System.Drawing.Point(7, 65)
        Me.revers.Name = "revers"
        Me.revers.Size = New System.Drawing.Size(63, 17)
        Me.revers.TabIndex = 5
        Me.revers.Text = "Реверс"
        Me.revers.UseVisualStyleBackColor = True
        '
        'tipPuska_Hard
        '
        Me.tipPuska_Hard.AutoSize = True
        Me.tipPuska_Hard.Enabled = False
        Me.tipPuska_Hard.Location = New System.Drawing.Point(7, 42)
        Me.tipPuska_Hard.Name = "tipPuska_Hard"
        Me.tipPuska_Hard.Size = New System.Drawing.Size(127, 17)
        Me.tipPuska_Hard.TabIndex = 3
        Me.tipPuska_Hard.Text = "Тяжелый (Класс 20)"
        Me.tipPuska_Hard.UseVisualStyleBackColor = True
        '
        'tipPuska_standart
        '
        Me.tipPuska_standart.AutoSize = True
        Me.tipPuska_standart.Checked = True
        Me.tipPuska_standart.Location = New System.Drawing.Point(7, 19)
        Me.tipPuska_standart.Name = "tipPuska_standart"
        Me.tipPuska_standart.Size = New System.Drawing.Size(146, 17)
        Me.tipPuska_standart.TabIndex = 2
        Me.tipPuska_standart.TabStop = True
        Me.tipPuska_standart.Text = "Нормальный (Класс 10)"
        Me.tipPuska_standart.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.tip_mehanizma_drugoy)
        Me.GroupBox3.Controls.Add(Me.tip_mehan_drugoy)
        Me.GroupBox3.Controls.Add(Me.tip_mehanizma)
        Me.GroupBox3.Location = New System.Drawing.Point(322, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(173, 78)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Тип механизма"
        '
        'tip_mehanizma_drugoy
        '
        Me.tip_mehanizma_drugoy.Location = New System.Drawing.Point(71, 46)
        Me.tip_mehanizma_drugoy.Name = "tip_mehanizma_drugoy"
        Me.tip_mehanizma_drugoy.Size = New System.Drawing.Size(94, 20)
        Me.tip_mehanizma_drugoy.TabIndex = 8
        '
        'tip_mehan_drugoy
        '
        Me.tip_mehan_drugoy.AutoSize = True
        Me.tip_mehan_drugoy.Location = New System.Drawing.Point(7, 49)
        Me.tip_mehan_drugoy.Name = "tip_mehan_drugoy"
        Me.tip_mehan_drugoy.Size = New System.Drawing.Size(63, 17)
        Me.tip_mehan_drugoy.TabIndex = 4
        Me.tip_mehan_drugoy.Text = "Другое"
        Me.tip_mehan_drugoy.UseVisualStyleBackColor = True
        '
        'tip_mehanizma
        '
        Me.tip_mehanizma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tip_mehanizma.FormattingEnabled = True
        Me.tip_mehanizma.Items.AddRange(New Object() {"Насос, вентилятор"})
        Me.tip_mehanizma.Location = New System.Drawing.Point(6, 18)
        Me.tip_mehanizma.Name = "tip_mehanizma"
        Me.tip_mehanizma.Size = New System.Drawing.Size(159, 21)
        Me.tip_mehanizma.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(169, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(146, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Напряжение управления, В"
        '
        'ComboBox_napr_upr
        '
        Me.ComboBox_napr_upr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_napr_upr.FormattingEnabled = True
        Me.ComboBox_napr_upr.Location = New System.Drawing.Point(163, 123)
        Me.ComboBox_napr_upr.Name = "ComboBox_napr_upr"
        Me.ComboBox_napr_upr.Size = New System.Drawing.Size(152, 21)
        Me.ComboBox_napr_upr.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(166, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Ток КЗ (не более), кА"
        '
        'tok_kz
        '
        Me.tok_kz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tok_kz.FormattingEnabled = True
        Me.tok_kz.Items.AddRange(New Object() {"25", "36", "50", "70"})
        Me.tok_kz.Location = New System.Drawing.Point(163, 74)
        Me.tok_kz.Name = "tok_kz"
        Me.tok_kz.Size = New System.Drawing.Size(152, 21)
        Me.tok_kz.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(163, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Напряжение питания, В"
        '
        'ComboBox_napr_pit
        '
        Me.ComboBox_napr_pit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_napr_pit.FormattingEnabled = True
        Me.ComboBox_napr_pit.Location = New System.Drawing.Point(163, 25)
        Me.ComboBox_napr_pit.Name = "ComboBox_napr_pit"
        Me.ComboBox_napr_pit.Size = New System.Drawing.Size(152, 21)
        Me.ComboBox_napr_pit.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Tip_koord2)
        Me.GroupBox2.Controls.Add(Me.Tip_koord1)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 59)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(151, 47)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Координация"
        '
        'Tip_koord2
        '
        Me.Tip_koord2.AutoSize = True
        Me.Tip_koord2.Location = New System.Drawing.Point(87, 19)
        Me.Tip_koord2.Name = "Tip_koord2"
        Me.Tip_koord2.Size = New System.Drawing.Size(53, 17)
        Me.Tip_koord2.TabIndex = 1
        Me.Tip_koord2.Text = "Тип 2"
        Me.Tip_koord2.UseVisualStyleBackColor = True
        '
        'Tip_koord1
        '
        Me.Tip_koord1.AutoSize = True
        Me.Tip_koord1.Checked = True
        Me.Tip_koord1.Location = New System.Drawing.Point(6, 19)
        Me.Tip_koord1.Name = "Tip_koord1"
        Me.Tip_koord1.Size = New System.Drawing.Size(53, 17)
        Me.Tip_koord1.TabIndex = 0
        Me.Tip_koord1.TabStop = True
        Me.Tip_koord1.Text = "Тип 1"
        Me.Tip_koord1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Tip_predl_ekonom)
        Me.GroupBox1.Controls.Add(Me.Tip_predl_standart)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(151, 47)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Тип предложения"
        '
        'Tip_predl_ekonom
        '
        Me.Tip_predl_ekonom.AutoSize = True
        Me.Tip_predl_ekonom.Location = New System.Drawing.Point(87, 19)
        Me.Tip_predl_ekonom.Name = "Tip_predl_ekonom"
        Me.Tip_predl_ekonom.Size = New System.Drawing.Size(64, 17)
        Me.Tip_predl_ekonom.TabIndex = 1
        Me.Tip_predl_ekonom.Text = "Эконом"
        Me.Tip_predl_ekonom.UseVisualStyleBackColor = True
        '
        'Tip_predl_standart
        '
        Me.Tip_predl_standart.AutoSize = True
        Me.Tip_predl_standart.Checked = True
        Me.Tip_predl_standart.Location = New System.Drawing.Point(6, 19)
        Me.Tip_predl_standart.Name = "Tip_predl_standart"
        Me.Tip_predl_standart.Size = New System.Drawing.Size(72, 17)
        Me.Tip_predl_standart.TabIndex = 0
        Me.Tip_predl_standart.TabStop = True
        Me.Tip_predl_standart.Text = "Стандарт"
        Me.Tip_predl_standart.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox12)
        Me.TabPage2.Controls.Add(Me.GroupBox11)
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(501, 337)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Дополнительно"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.ComboBox_knopki)
        Me.GroupBox12.Controls.Add(Me.perekl_ruch_avt)
        Me.GroupBox12.Controls.Add(Me.knopki)
        Me.GroupBox12.Location = New System.Drawing.Point(255, 82)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(235, 68)
        Me.GroupBox12.TabIndex = 4
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Органы управления"
        '
        'ComboBox_knopki
        '
        Me.ComboBox_knopki.FormattingEnabled = True
        Me.ComboBox_knopki.Items.AddRange(New Object() {"Вкл|Откл"})
        Me.ComboBox_knopki.Location = New System.Drawing.Point(76, 13)
        Me.ComboBox_knopki.Name = "ComboBox_knopki"
        Me.ComboBox_knopki.Size = New System.Drawing.Size(153, 21)
        Me.ComboBox_knopki.TabIndex = 3
        '
        'perekl_ruch_avt
        '
        Me.perekl_ruch_avt.AutoSize = True
        Me.perekl_ruch_avt.Location = New System.Drawing.Point(7, 43)
        Me.perekl_ruch_avt.Name = "perekl_ruch_avt"
        Me.perekl_ruch_avt.Size = New System.Drawing.Size(164, 17)
        Me.perekl_ruch_avt.TabIndex = 1
        Me.perekl_ruch_avt.Text = "Переключатель ""Руч|0|Авт"""
        Me.perekl_ruch_avt.UseVisualStyleBackColor = True
        '
        'knopki
        '
        Me.knopki.AutoSize = True
        Me.knopki.Location = New System.Drawing.Point(7, 20)
        Me.knopki.Name = "knopki"
        Me.knopki.Size = New System.Drawing.Size(63, 17)
        Me.knopki.TabIndex = 0
        Me.knopki.Text = "Кнопки"
        Me.knopki.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lampa_avariya)
        Me.GroupBox11.Controls.Add(Me.lampa_rabota)
        Me.GroupBox11.Location = New System.Drawing.Point(255, 8)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(235, 66)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Органы индикации"
        '
        'lampa_avariya
        '
        Me.lampa_avariya.AutoSize = True
        Me.lampa_avariya.Location = New System.Drawing.Point(7, 43)
        Me.lampa_avariya.Name = "lampa_avariya"
        Me.lampa_avariya.Size = New System.Drawing.Size(110, 17)
        Me.lampa_avariya.TabIndex = 1
        Me.lampa_avariya.Text = "Лампа ""Авария"""
        Me.lampa_avariya.UseVisualStyleBackColor = True
        '
        'lampa_rabota
        '
        Me.lampa_rabota.AutoSize = True
        Me.lampa_rabota.Location = New System.Drawing.Point(7, 20)
        Me.lampa_rabota.Name = "lampa_rabota"
        Me.lampa_rabota.Size = New System.Drawing.Size(109, 17)
        Me.lampa_rabota.TabIndex = 0
        Me.lampa_rabota.Text = "Лампа ""Работа"""
        Me.lampa_rabota.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.klemmi_dvig)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 209)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(235, 42)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Подключение нагрузки"
        '
        'klemmi_dvig
        '
        Me.klemmi_dvig.AutoSize = True
        Me.klemmi_dvig.Location = New System.Drawing.Point(7, 20)
        Me.klemmi_dvig.Name = "klemmi_dvig"
        Me.klemmi_dvig.Size = New System.Drawing.Size(124, 17)
        Me.klemmi_dvig.TabIndex = 0
        Me.klemmi_dvig.Text = "Клеммы двигателя"
        Me.klemmi_dvig.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.zash_cepey_upr)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 154)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(235, 42)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Цепь управления"
        '
        'zash_cepey_upr
        '
        Me.zash_cepey_upr.AutoSize = True
        Me.zash_cepey_upr.Location = New System.Drawing.Point(7, 20)
        Me.zash_cepey_upr.Name = "zash_cepey_upr"
        Me.zash_cepey_upr.Size = New System.Drawing.Size(154, 17)
        Me.zash_cepey_upr.TabIndex = 0
        Me.zash_cepey_upr.Text = "Защита цепи управления"
        Me.zash_cepey_upr.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.avt_rejim_rab)
        Me.GroupBox8.Controls.Add(Me.CheckBox14)
        Me.GroupBox8.Controls.Add(Me.dop_kont_kontaktora)
        Me.GroupBox8.Controls.Add(Me.avar_otkl)
        Me.GroupBox8.Controls.Add(Me.kontrol_sost)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(235, 135)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Контроль состояния"
        '
        'avt_rejim_rab
        '
        Me.avt_rejim_rab.AutoSize = True
        Me.avt_rejim_rab.Location = New System.Drawing.Point(7, 112)
        Me.avt_rejim_rab.Name = "avt_rejim_rab"
        Me.avt_rejim_rab.Size = New System.Drawing.Size(187, 17)
        Me.avt_rejim_rab.TabIndex = 4
        Me.avt_rejim_rab.Text = "Автоматический режим работы"
        Me.avt_rejim_rab.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Enabled = False
        Me.CheckBox14.Location = New System.Drawing.Point(7, 89)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox14.TabIndex = 3
        Me.CheckBox14.Text = "Авария пускателя"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'dop_kont_kontaktora
        '
        Me.dop_kont_kontaktora.AutoSize = True
        Me.dop_kont_kontaktora.Location = New System.Drawing.Point(7, 66)
        Me.dop_kont_kontaktora.Name = "dop_kont_kontaktora"
        Me.dop_kont_kontaktora.Size = New System.Drawing.Size(132, 17)
        Me.dop_kont_kontaktora.TabIndex = 2
        Me.dop_kont_kontaktora.Text = "Пускатель Вкл/Откл"
        Me.dop_kont_kontaktora.UseVisualStyleBackColor = True
        '
        'avar_otkl
        '
        Me.avar_otkl.AutoSize = True
        Me.avar_otkl.Location = New System.Drawing.Point(7, 43)
        Me.avar_otkl.Name = "avar_otkl"
        Me.avar_otkl.Size = New System.Drawing.Size(200, 17)
        Me.avar_otkl.TabIndex = 1
        Me.avar_otkl.Text = "Аварийное отключение Авт. выкл."
        Me.avar_otkl.UseVisualStyleBackColor = True
        '
        'kontrol_sost
        '
        Me.kontrol_sost.AutoSize = True
        Me.kontrol_sost.Location = New System.Drawing.Point(7, 20)
        Me.kontrol_sost.Name = "kontrol_sost"
        Me.kontrol_sost.Size = New System.Drawing.Size(177, 17)
        Me.kontrol_sost.TabIndex = 0
        Me.kontrol_sost.Text = "Авт. выключатель ""Вкл|Откл"""
        Me.kontrol_sost.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Svetilnik_s_rozetkoy)
        Me.TabPage6.Controls.Add(Me.Svetilnik)
        Me.TabPage6.Controls.Add(Me.GroupBox13)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(501, 337)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Микроклимат"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Svetilnik_s_rozetkoy
        '
        Me.Svetilnik_s_rozetkoy.AutoSize = True
        Me.Svetilnik_s_rozetkoy.Enabled = False
        Me.Svetilnik_s_rozetkoy.Location = New System.Drawing.Point(126, 208)
        Me.Svetilnik_s_rozetkoy.Name = "Svetilnik_s_rozetkoy"
        Me.Svetilnik_s_rozetkoy.Size = New System.Drawing.Size(83, 17)
        Me.Svetilnik_s_rozetkoy.TabIndex = 2
        Me.Svetilnik_s_rozetkoy.Text = "С розеткой"
        Me.Svetilnik_s_rozetkoy.UseVisualStyleBackColor = True
        '
        'Svetilnik
        '
        Me.Svetilnik.AutoSize = True
        Me.Svetilnik.Location = New System.Drawing.Point(18, 208)
        Me.Svetilnik.Name = "Svetilnik"
        Me.Svetilnik.Size = New System.Drawing.Size(86, 17)
        Me.Svetilnik.TabIndex = 1
        Me.Svetilnik.Text = "Светильник"
        Me.Svetilnik.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Microklimat_termostat)
        Me.GroupBox13.Controls.Add(Me.Avt_vikl_fan)
        Me.GroupBox13.Controls.Add(Me.Label12)
        Me.GroupBox13.Controls.Add(Me.Reshetka)
        Me.GroupBox13.Controls.Add(Me.CB_Reshetka)
        Me.GroupBox13.Controls.Add(Me.Obogrevatel)
        Me.GroupBox13.Controls.Add(Me.ComboBox2)
        Me.GroupBox13.Controls.Add(Me.Ventilyator)
        Me.GroupBox13.Controls.Add(Me.CB_Ventilyator)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(300, 159)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Вентиляция / Обогрев"
        '
        'Microklimat_termostat
        '
        Me.Microklimat_termostat.AutoSize = True
        Me.Microklimat_termostat.Enabled = False
        Me.Microklimat_termostat.Location = New System.Drawing.Point(12, 136)
        Me.Microklimat_termostat.Name = "Microklimat_termostat"
        Me.Microklimat_termostat.Size = New System.Drawing.Size(81, 17)
        Me.Microklimat_termostat.TabIndex = 10
        Me.Microklimat_termostat.Text = "Термостат"
        Me.Microklimat_termostat.UseVisualStyleBackColor = True
        '
        'Avt_vikl_fan
        '
        Me.Avt_vikl_fan.AutoSize = True
        Me.Avt_vikl_fan.Location = New System.Drawing.Point(12, 113)
        Me.Avt_vikl_fan.Name = "Avt_vikl_fan"
        Me.Avt_vikl_fan.Size = New System.Drawing.Size(287, 17)
        Me.Avt_vikl_fan.TabIndex = 9
        Me.Avt_vikl_fan.Text = "Авт. выключатель для вентилятора / обогревателя"
        Me.Avt_vikl_fan.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(247, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "м3/час"
        '
        'Reshetka
        '
        Me.Reshetka.AutoSize = True
        Me.Reshetka.Location = New System.Drawing.Point(12, 50)
        Me.Reshetka.Name = "Reshetka"
        Me.Reshetka.Size = New System.Drawing.Size(70, 17)
        Me.Reshetka.TabIndex = 7
        Me.Reshetka.Text = "Решетка"
        Me.Reshetka.UseVisualStyleBackColor = True
        '
        'CB_Reshetka
        '
        Me.CB_Reshetka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Reshetka.FormattingEnabled = True
        Me.CB_Reshetka.Location = New System.Drawing.Point(120, 48)
        Me.CB_Reshetka.Name = "CB_Reshetka"
        Me.CB_Reshetka.Size = New System.Drawing.Size(121, 21)
        Me.CB_Reshetka.TabIndex = 6
        '
        'Obogrevatel
        '
        Me.Obogrevatel.AutoSize = True
        Me.Obogrevatel.Enabled = False
        Me.Obogrevatel.Location = New System.Drawing.Point(12, 78)
        Me.Obogrevatel.Name = "Obogrevatel"
        Me.Obogrevatel.Size = New System.Drawing.Size(98, 17)
        Me.Obogrevatel.TabIndex = 5
        Me.Obogrevatel.Text = "Обогреватель"
        Me.Obogrevatel.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Enabled = False
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(120, 76)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox2.TabIndex = 3
        '
        'Ventilyator
        '
        Me.Ventilyator.AutoSize = True
        Me.Ventilyator.Location = New System.Drawing.Point(12, 23)
        Me.Ventilyator.Name = "Ventilyator"
        Me.Ventilyator.Size = New System.Drawing.Size(85, 17)
        Me.Ventilyator.TabIndex = 2
        Me.Ventilyator.Text = "Вентилятор"
        Me.Ventilyator.UseVisualStyleBackColor = True
        '
        'CB_Ventilyator
        '
        Me.CB_Ventilyator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Ventilyator.FormattingEnabled = True
        Me.CB_Ventilyator.Location = New System.Drawing.Point(120, 21)
        Me.CB_Ventilyator.Name = "CB_Ventilyator"
        Me.CB_Ventilyator.Size = New System.Drawing.Size(121, 21)
        Me.CB_Ventilyator.TabIndex = 0
        '
        'Specifications
        '
        Me.Specifications.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Specifications.FormattingEnabled = True
        Me.Specifications.Location = New System.Drawing.Point(8, 27)
        Me.Specifications.Name = "Specifications"
        Me.Specifications.Size = New System.Drawing.Size(121, 21)
        Me.Specifications.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Спецификация"
        '
        'Btn_add_to_spec
        '
        Me.Btn_add_to_spec.Location = New System.Drawing.Point(314, 18)
        Me.Btn_add_to_spec.Name = "Btn_add_to_spec"
        Me.Btn_add_to_spec.Size = New System.Drawing.Size(176, 23)
        Me.Btn_add_to_spec.TabIndex = 15
        Me.Btn_add_to_spec.Text = "Добавить в спецификацию"
        Me.Btn_add_to_spec.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Btn_ok)
        Me.Panel1.Controls.Add(Me.Btn_add_to_spec)
        Me.Panel1.Location = New System.Drawing.Point(11, 431)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(509, 57)
        Me.Panel1.TabIndex = 16
        '
        'Btn_ok
        '
        Me.Btn_ok.Location = New System.Drawing.Point(20, 18)
        Me.Btn_ok.Name = "Btn_ok"
        Me.Btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.Btn_ok.TabIndex = 13
        Me.Btn_ok.Text = "Ок"
        Me.Btn_ok.UseVisualStyleBackColor = True
        '
        'Grid_Basket
        '
        Me.Grid_Basket.AllowUserToAddRows = False
        Me.Grid_Basket.AllowUserToDeleteRows = False
        Me.Grid_Basket.AllowUserToOrderColumns = True
        Me.Grid_Basket.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid_Basket.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Grid_Basket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Basket.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid_Basket.Location = New System.Drawing.Point(-1, 507)
        Me.Grid_Basket.Name = "Grid_Basket"
        Me.Grid_Basket.ReadOnly = True
        Me.Grid_Basket.Size = New System.Drawing.Size(884, 141)
        Me.Grid_Basket.TabIndex = 17
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Label_poziciy, Me.ToolStripStatusLabel1, Me.Status_Stoimost})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 627)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(889, 22)
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Label_poziciy
        '
        Me.Label_poziciy.Name = "Label_poziciy"
        Me.Label_poziciy.Size = New System.Drawing.Size(119, 17)
        Me.Label_poziciy.Text = "Выбрано позиций: 0"
        '
        'image1
        '
        Me.image1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.image1.Image = CType(resources.GetObject("image1.Image"), System.Drawing.Image)
        Me.image1.Location = New System.Drawing.Point(523, 8)
        Me.image1.Name = "image1"
        Me.image1.Size = New System.Drawing.Size(360, 480)
        Me.image1.TabIndex = 12
        Me.image1.TabStop = False
        '
        'cena_online
        '
        Me.cena_online.AutoSize = True
        Me.cena_online.Location = New System.Drawing.Point(416, 52)
        Me.cena_online.Name = "cena_online"
        Me.cena_online.Size = New System.Drawing.Size(91, 17)
        Me.cena_online.TabIndex = 19
        Me.cena_online.Text = "Цена онлайн"
        Me.cena_online.UseVisualStyleBackColor = True
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(682, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'Status_Stoimost
        '
        Me.Status_Stoimost.Name = "Status_Stoimost"
        Me.Status_Stoimost.Size = New System.Drawing.Size(0, 17)
        '
        'Form_Pusko_Reg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(889, 649)
        Me.Controls.Add(Me.cena_online)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Grid_Basket)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.image1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pozition)
        Me.Controls.Add(Me.kolvo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox_Power)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.sposobpuska)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Specifications)
        Me.MaximizeBox = False
        Me.Name = "Form_Pusko_Reg"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Конфигуратор пускорегулирующей аппаратуры (v1.1)"
        CType(Me.kolvo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.MultiPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Pages0.ResumeLayout(False)
        Me.Pages0.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Pages1.ResumeLayout(False)
        Me.Pages1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Pages2.ResumeLayout(False)
        Me.Pages2.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.Grid_Basket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
