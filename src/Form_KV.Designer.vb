Partial Class Form_KV
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_KV))
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.СИ_Температура_после_регулятора = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.tk = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.СИ_Скорость_потока_после_регулятора = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.СИ_Скорость_потока_на_вых_регулятора = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.СИ_Скорость_потока_до_регулятора = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.СИ_Плотность_нормальная = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.СИ_Динамическая_вязкость = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.СИ_Кинематическая_вязкость = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.СИ_Критическое_давление = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.СИ_Давление_насыщенных_паров = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.СИ_Давление_атмосферное = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.СИ_Давление_на_выходе = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.СИ_Давление_на_входе = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.skorost_na_vih_ediz = New System.Windows.Forms.ComboBox()
        Me.skorost_regulator = New System.Windows.Forms.TextBox()
        Me.Ff = New System.Windows.Forms.TextBox()
        Me.Pnp_Pkr = New System.Windows.Forms.TextBox()
        Me.Kz = New System.Windows.Forms.TextBox()
        Me.dPkr = New System.Windows.Forms.TextBox()
        Me.Температура_Т0 = New System.Windows.Forms.TextBox()
        Me.Динамическая_вязкость_0 = New System.Windows.Forms.TextBox()
        Me.Постоянная_сазерленда = New System.Windows.Forms.TextBox()
        Me.d_min = New System.Windows.Forms.TextBox()
        Me.rez_d_rasch = New System.Windows.Forms.TextBox()
        Me.Patm = New System.Windows.Forms.TextBox()
        Me.P2_si = New System.Windows.Forms.TextBox()
        Me.P1_si = New System.Windows.Forms.TextBox()
        Me.dP = New System.Windows.Forms.TextBox()
        Me.P2_si_pa = New System.Windows.Forms.TextBox()
        Me.P1_si_pa = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.p_ediz = New System.Windows.Forms.ComboBox()
        Me.p = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.СИ_Плотность_рабочая2 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.СИ_Плотность_рабочая1 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.p_rab2 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.p_rab = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Qrab2_m3_s = New System.Windows.Forms.TextBox()
        Me.Qrab_m3_s = New System.Windows.Forms.TextBox()
        Me.Qrab = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Малярная_доля_Ху = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Малярная_доля_Ха = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.CommandButton4 = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Kc = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Fs1 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Fd = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Xt = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Fl = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Kvusl_d2 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Авт_подобрать_Ду_от_скорости = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.vid_reg_organa = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Q_tip_rashoda = New System.Windows.Forms.ComboBox()
        Me.P1_tip_davlen = New System.Windows.Forms.ComboBox()
        Me.Q_edizm = New System.Windows.Forms.ComboBox()
        Me.P1 = New System.Windows.Forms.TextBox()
        Me.Q = New System.Windows.Forms.TextBox()
        Me.P1_ediz = New System.Windows.Forms.ComboBox()
        Me.P2_tip_davlen = New System.Windows.Forms.ComboBox()
        Me.P2 = New System.Windows.Forms.TextBox()
        Me.P2_ediz = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.m_ediz = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.m = New System.Windows.Forms.TextBox()
        Me.t = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Frame_gaz = New System.Windows.Forms.Panel()
        Me.Степень_сухости_пара = New System.Windows.Forms.TextBox()
        Me.Label_K = New System.Windows.Forms.Label()
        Me.K = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label_Степень_сухости_пара = New System.Windows.Forms.Label()
        Me.a = New System.Windows.Forms.TextBox()
        Me.t_ediz = New System.Windows.Forms.ComboBox()
        Me.Frame_jidkost = New System.Windows.Forms.Panel()
        Me.Pkr_ediz = New System.Windows.Forms.ComboBox()
        Me.Pkr = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Pnp_ediz = New System.Windows.Forms.ComboBox()
        Me.Pnp = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.kin_v_ediz = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.kin_v = New System.Windows.Forms.TextBox()
        Me.Плотность_рабочая1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Плотность_рабочая1_ediz = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.sreda = New System.Windows.Forms.ComboBox()
        Me.sreda_sost = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CommandButton3 = New System.Windows.Forms.Button()
        Me.СИ_Расход_кг_ч = New System.Windows.Forms.TextBox()
        Me.rez_prim = New System.Windows.Forms.Label()
        Me.rez_techenie = New System.Windows.Forms.Label()
        Me.T1_C = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label_V2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label_V1 = New System.Windows.Forms.Label()
        Me.P1_si_Kpa = New System.Windows.Forms.TextBox()
        Me.Диффузор_правый = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Диффузор_левый = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.skorost_V2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.skorost_V2_ediz = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.dP_KPa = New System.Windows.Forms.TextBox()
        Me.D2 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.skorost_V1 = New System.Windows.Forms.TextBox()
        Me.T2_C = New System.Windows.Forms.TextBox()
        Me.skorost_V1_ediz = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.D1 = New System.Windows.Forms.ComboBox()
        Me.P2_si_Kpa = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.rez_Kv_rasch = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.d_usl = New System.Windows.Forms.ComboBox()
        Me.rez_Kv_prin = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Frame_gaz.SuspendLayout()
        Me.Frame_jidkost.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Диффузор_правый, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Диффузор_левый, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label81)
        Me.TabPage2.Controls.Add(Me.Panel9)
        Me.TabPage2.Controls.Add(Me.skorost_na_vih_ediz)
        Me.TabPage2.Controls.Add(Me.skorost_regulator)
        Me.TabPage2.Controls.Add(Me.Ff)
        Me.TabPage2.Controls.Add(Me.Pnp_Pkr)
        Me.TabPage2.Controls.Add(Me.Kz)
        Me.TabPage2.Controls.Add(Me.dPkr)
        Me.TabPage2.Controls.Add(Me.Температура_Т0)
        Me.TabPage2.Controls.Add(Me.Динамическая_вязкость_0)
        Me.TabPage2.Controls.Add(Me.Постоянная_сазерленда)
        Me.TabPage2.Controls.Add(Me.d_min)
        Me.TabPage2.Controls.Add(Me.rez_d_rasch)
        Me.TabPage2.Controls.Add(Me.Patm)
        Me.TabPage2.Controls.Add(Me.P2_si)
        Me.TabPage2.Controls.Add(Me.P1_si)
        Me.TabPage2.Controls.Add(Me.dP)
        Me.TabPage2.Controls.Add(Me.P2_si_pa)
        Me.TabPage2.Controls.Add(Me.P1_si_pa)
        Me.TabPage2.Controls.Add(Me.Label80)
        Me.TabPage2.Controls.Add(Me.Label66)
        Me.TabPage2.Controls.Add(Me.Panel8)
        Me.TabPage2.Controls.Add(Me.Label65)
        Me.TabPage2.Controls.Add(Me.Label64)
        Me.TabPage2.Controls.Add(Me.Label63)
        Me.TabPage2.Controls.Add(Me.Label62)
        Me.TabPage2.Controls.Add(Me.Label61)
        Me.TabPage2.Controls.Add(Me.Label60)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.Panel7)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.CommandButton4)
        Me.TabPage2.Controls.Add(Me.Panel6)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.ListBox1)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.Label44)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.Авт_подобрать_Ду_от_скорости)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1015, 539)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Лог"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(613, 216)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(22, 13)
        Me.Label81.TabIndex = 59
        Me.Label81.Text = "СИ"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label104)
        Me.Panel9.Controls.Add(Me.СИ_Температура_после_регулятора)
        Me.Panel9.Controls.Add(Me.Label105)
        Me.Panel9.Controls.Add(Me.Label106)
        Me.Panel9.Controls.Add(Me.tk)
        Me.Panel9.Controls.Add(Me.Label107)
        Me.Panel9.Controls.Add(Me.Label98)
        Me.Panel9.Controls.Add(Me.СИ_Скорость_потока_после_регулятора)
        Me.Panel9.Controls.Add(Me.Label99)
        Me.Panel9.Controls.Add(Me.Label100)
        Me.Panel9.Controls.Add(Me.СИ_Скорость_потока_на_вых_регулятора)
        Me.Panel9.Controls.Add(Me.Label101)
        Me.Panel9.Controls.Add(Me.Label102)
        Me.Panel9.Controls.Add(Me.СИ_Скорость_потока_до_регулятора)
        Me.Panel9.Controls.Add(Me.Label103)
        Me.Panel9.Controls.Add(Me.Label96)
        Me.Panel9.Controls.Add(Me.СИ_Плотность_нормальная)
        Me.Panel9.Controls.Add(Me.Label97)
        Me.Panel9.Controls.Add(Me.Label94)
        Me.Panel9.Controls.Add(Me.СИ_Динамическая_вязкость)
        Me.Panel9.Controls.Add(Me.Label95)
        Me.Panel9.Controls.Add(Me.Label92)
        Me.Panel9.Controls.Add(Me.СИ_Кинематическая_вязкость)
        Me.Panel9.Controls.Add(Me.Label93)
        Me.Panel9.Controls.Add(Me.Label90)
        Me.Panel9.Controls.Add(Me.СИ_Критическое_давление)
        Me.Panel9.Controls.Add(Me.Label91)
        Me.Panel9.Controls.Add(Me.Label88)
        Me.Panel9.Controls.Add(Me.СИ_Давление_насыщенных_паров)
        Me.Panel9.Controls.Add(Me.Label89)
        Me.Panel9.Controls.Add(Me.Label86)
        Me.Panel9.Controls.Add(Me.СИ_Давление_атмосферное)
        Me.Panel9.Controls.Add(Me.Label87)
        Me.Panel9.Controls.Add(Me.Label84)
        Me.Panel9.Controls.Add(Me.СИ_Давление_на_выходе)
        Me.Panel9.Controls.Add(Me.Label85)
        Me.Panel9.Controls.Add(Me.Label82)
        Me.Panel9.Controls.Add(Me.СИ_Давление_на_входе)
        Me.Panel9.Controls.Add(Me.Label83)
        Me.Panel9.Location = New System.Drawing.Point(597, 232)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(379, 382)
        Me.Panel9.TabIndex = 58
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(330, 361)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(14, 13)
        Me.Label104.TabIndex = 76
        Me.Label104.Text = "К"
        '
        'СИ_Температура_после_регулятора
        '
        Me.СИ_Температура_после_регулятора.Location = New System.Drawing.Point(207, 358)
        Me.СИ_Температура_после_регулятора.Name = "СИ_Температура_после_регулятора"
        Me.СИ_Температура_после_регулятора.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Температура_после_регулятора.TabIndex = 75
        Me.СИ_Температура_после_регулятора.Text = "0"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(3, 361)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(136, 13)
        Me.Label105.TabIndex = 74
        Me.Label105.Text = "Температура (после рег.)"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(330, 339)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(14, 13)
        Me.Label106.TabIndex = 73
        Me.Label106.Text = "К"
        '
        'tk
        '
        Me.tk.Location = New System.Drawing.Point(207, 336)
        Me.tk.Name = "tk"
        Me.tk.Size = New System.Drawing.Size(117, 20)
        Me.tk.TabIndex = 72
        Me.tk.Text = "0"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(3, 339)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(118, 13)
        Me.Label107.TabIndex = 71
        Me.Label107.Text = "Температура (до рег.)"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(330, 301)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(26, 13)
        Me.Label98.TabIndex = 70
        Me.Label98.Text = "м/с"
        '
        'СИ_Скорость_потока_после_регулятора
        '
        Me.СИ_Скорость_потока_после_регулятора.Location = New System.Drawing.Point(207, 298)
        Me.СИ_Скорость_потока_после_регулятора.Name = "СИ_Скорость_потока_после_регулятора"
        Me.СИ_Скорость_потока_после_регулятора.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Скорость_потока_после_регулятора.TabIndex = 69
        Me.СИ_Скорость_потока_после_регулятора.Text = "0"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(3, 301)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(186, 13)
        Me.Label99.TabIndex = 68
        Me.Label99.Text = "Скорость потока после регулятора"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(330, 279)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(26, 13)
        Me.Label100.TabIndex = 67
        Me.Label100.Text = "м/с"
        '
        'СИ_Скорость_потока_на_вых_регулятора
        '
        Me.СИ_Скорость_потока_на_вых_регулятора.Location = New System.Drawing.Point(207, 276)
        Me.СИ_Скорость_потока_на_вых_регулятора.Name = "СИ_Скорость_потока_на_вых_регулятора"
        Me.СИ_Скорость_потока_на_вых_регулятора.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Скорость_потока_на_вых_регулятора.TabIndex = 66
        Me.СИ_Скорость_потока_на_вых_регулятора.Text = "0"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(3, 279)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(208, 13)
        Me.Label101.TabIndex = 65
        Me.Label101.Text = "Скорость потока на выходе регулятора"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(330, 257)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(26, 13)
        Me.Label102.TabIndex = 64
        Me.Label102.Text = "м/с"
        '
        'СИ_Скорость_потока_до_регулятора
        '
        Me.СИ_Скорость_потока_до_регулятора.Location = New System.Drawing.Point(207, 254)
        Me.СИ_Скорость_потока_до_регулятора.Name = "СИ_Скорость_потока_до_регулятора"
        Me.СИ_Скорость_потока_до_регулятора.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Скорость_потока_до_регулятора.TabIndex = 63
        Me.СИ_Скорость_потока_до_регулятора.Text = "0"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(3, 257)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(168, 13)
        Me.Label103.TabIndex = 62
        Me.Label103.Text = "Скорость потока до регулятора"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(330, 219)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(37, 13)
        Me.Label96.TabIndex = 61
        Me.Label96.Text = "кг/м3"
        '
        'СИ_Плотность_нормальная
        '
        Me.СИ_Плотность_нормальная.Location = New System.Drawing.Point(207, 216)
        Me.СИ_Плотность_нормальная.Name = "СИ_Плотность_нормальная"
        Me.СИ_Плотность_нормальная.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Плотность_нормальная.TabIndex = 60
        Me.СИ_Плотность_нормальная.Text = "0"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(3, 219)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(167, 13)
        Me.Label97.TabIndex = 59
        Me.Label97.Text = "Плотность нормальная (до рег)"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(330, 177)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(30, 13)
        Me.Label94.TabIndex = 58
        Me.Label94.Text = "Па-с"
        '
        'СИ_Динамическая_вязкость
        '
        Me.СИ_Динамическая_вязкость.Location = New System.Drawing.Point(207, 174)
        Me.СИ_Динамическая_вязкость.Name = "СИ_Динамическая_вязкость"
        Me.СИ_Динамическая_вязкость.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Динамическая_вязкость.TabIndex = 57
        Me.СИ_Динамическая_вязкость.Text = "0"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(3, 177)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(133, 13)
        Me.Label95.TabIndex = 56
        Me.Label95.Text = "Динамическая вязкость"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(330, 151)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(37, 13)
        Me.Label92.TabIndex = 55
        Me.Label92.Text = "Стокс"
        '
        'СИ_Кинематическая_вязкость
        '
        Me.СИ_Кинематическая_вязкость.Location = New System.Drawing.Point(207, 148)
        Me.СИ_Кинематическая_вязкость.Name = "СИ_Кинематическая_вязкость"
        Me.СИ_Кинематическая_вязкость.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Кинематическая_вязкость.TabIndex = 54
        Me.СИ_Кинематическая_вязкость.Text = "0"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(3, 151)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(142, 13)
        Me.Label93.TabIndex = 53
        Me.Label93.Text = "Кинематическая вязкость"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(330, 125)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(21, 13)
        Me.Label90.TabIndex = 52
        Me.Label90.Text = "Па"
        '
        'СИ_Критическое_давление
        '
        Me.СИ_Критическое_давление.Location = New System.Drawing.Point(207, 122)
        Me.СИ_Критическое_давление.Name = "СИ_Критическое_давление"
        Me.СИ_Критическое_давление.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Критическое_давление.TabIndex = 51
        Me.СИ_Критическое_давление.Text = "0"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(3, 125)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(123, 13)
        Me.Label91.TabIndex = 50
        Me.Label91.Text = "Критическое давление"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(330, 99)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(21, 13)
        Me.Label88.TabIndex = 49
        Me.Label88.Text = "Па"
        '
        'СИ_Давление_насыщенных_паров
        '
        Me.СИ_Давление_насыщенных_паров.Location = New System.Drawing.Point(207, 96)
        Me.СИ_Давление_насыщенных_паров.Name = "СИ_Давление_насыщенных_паров"
        Me.СИ_Давление_насыщенных_паров.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Давление_насыщенных_паров.TabIndex = 48
        Me.СИ_Давление_насыщенных_паров.Text = "0"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(3, 99)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(160, 13)
        Me.Label89.TabIndex = 47
        Me.Label89.Text = "Давление насыщенных паров"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(330, 63)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(21, 13)
        Me.Label86.TabIndex = 46
        Me.Label86.Text = "Па"
        '
        'СИ_Давление_атмосферное
        '
        Me.СИ_Давление_атмосферное.Location = New System.Drawing.Point(207, 60)
        Me.СИ_Давление_атмосферное.Name = "СИ_Давление_атмосферное"
        Me.СИ_Давление_атмосферное.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Давление_атмосферное.TabIndex = 45
        Me.СИ_Давление_атмосферное.Text = "101324,26913"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(3, 63)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(66, 13)
        Me.Label87.TabIndex = 44
        Me.Label87.Text = "P атм  АБС."
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(330, 41)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(21, 13)
        Me.Label84.TabIndex = 43
        Me.Label84.Text = "Па"
        '
        'СИ_Давление_на_выходе
        '
        Me.СИ_Давление_на_выходе.Location = New System.Drawing.Point(207, 38)
        Me.СИ_Давление_на_выходе.Name = "СИ_Давление_на_выходе"
        Me.СИ_Давление_на_выходе.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Давление_на_выходе.TabIndex = 42
        Me.СИ_Давление_на_выходе.Text = "0"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(3, 41)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(143, 13)
        Me.Label85.TabIndex = 41
        Me.Label85.Text = "Давление на выходе  АБС."
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(330, 19)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(21, 13)
        Me.Label82.TabIndex = 40
        Me.Label82.Text = "Па"
        '
        'СИ_Давление_на_входе
        '
        Me.СИ_Давление_на_входе.Location = New System.Drawing.Point(207, 16)
        Me.СИ_Давление_на_входе.Name = "СИ_Давление_на_входе"
        Me.СИ_Давление_на_входе.Size = New System.Drawing.Size(117, 20)
        Me.СИ_Давление_на_входе.TabIndex = 39
        Me.СИ_Давление_на_входе.Text = "0"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(3, 19)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(132, 13)
        Me.Label83.TabIndex = 38
        Me.Label83.Text = "Давление на входе АБС."
        '
        'skorost_na_vih_ediz
        '
        Me.skorost_na_vih_ediz.FormattingEnabled = True
        Me.skorost_na_vih_ediz.Location = New System.Drawing.Point(953, 187)
        Me.skorost_na_vih_ediz.Name = "skorost_na_vih_ediz"
        Me.skorost_na_vih_ediz.Size = New System.Drawing.Size(86, 21)
        Me.skorost_na_vih_ediz.TabIndex = 57
        '
        'skorost_regulator
        '
        Me.skorost_regulator.Location = New System.Drawing.Point(804, 187)
        Me.skorost_regulator.Name = "skorost_regulator"
        Me.skorost_regulator.Size = New System.Drawing.Size(143, 20)
        Me.skorost_regulator.TabIndex = 56
        Me.skorost_regulator.Text = "0"
        '
        'Ff
        '
        Me.Ff.Location = New System.Drawing.Point(540, 102)
        Me.Ff.Name = "Ff"
        Me.Ff.Size = New System.Drawing.Size(80, 20)
        Me.Ff.TabIndex = 48
        Me.Ff.Text = "0"
        '
        'Pnp_Pkr
        '
        Me.Pnp_Pkr.Location = New System.Drawing.Point(540, 76)
        Me.Pnp_Pkr.Name = "Pnp_Pkr"
        Me.Pnp_Pkr.Size = New System.Drawing.Size(80, 20)
        Me.Pnp_Pkr.TabIndex = 46
        Me.Pnp_Pkr.Text = "0"
        '
        'Kz
        '
        Me.Kz.Location = New System.Drawing.Point(540, 50)
        Me.Kz.Name = "Kz"
        Me.Kz.Size = New System.Drawing.Size(80, 20)
        Me.Kz.TabIndex = 44
        Me.Kz.Text = "1,2"
        '
        'dPkr
        '
        Me.dPkr.Location = New System.Drawing.Point(540, 24)
        Me.dPkr.Name = "dPkr"
        Me.dPkr.Size = New System.Drawing.Size(80, 20)
        Me.dPkr.TabIndex = 42
        Me.dPkr.Text = "0"
        '
        'Температура_Т0
        '
        Me.Температура_Т0.Location = New System.Drawing.Point(443, 467)
        Me.Температура_Т0.Name = "Температура_Т0"
        Me.Температура_Т0.Size = New System.Drawing.Size(100, 20)
        Me.Температура_Т0.TabIndex = 41
        Me.Температура_Т0.Text = "0"
        '
        'Динамическая_вязкость_0
        '
        Me.Динамическая_вязкость_0.Location = New System.Drawing.Point(443, 445)
        Me.Динамическая_вязкость_0.Name = "Динамическая_вязкость_0"
        Me.Динамическая_вязкость_0.Size = New System.Drawing.Size(100, 20)
        Me.Динамическая_вязкость_0.TabIndex = 39
        Me.Динамическая_вязкость_0.Text = "0"
        '
        'Постоянная_сазерленда
        '
        Me.Постоянная_сазерленда.Location = New System.Drawing.Point(435, 408)
        Me.Постоянная_сазерленда.Name = "Постоянная_сазерленда"
        Me.Постоянная_сазерленда.Size = New System.Drawing.Size(100, 20)
        Me.Постоянная_сазерленда.TabIndex = 37
        Me.Постоянная_сазерленда.Text = "0"
        '
        'd_min
        '
        Me.d_min.Location = New System.Drawing.Point(187, 216)
        Me.d_min.Name = "d_min"
        Me.d_min.Size = New System.Drawing.Size(51, 20)
        Me.d_min.TabIndex = 26
        Me.d_min.Text = "340"
        '
        'rez_d_rasch
        '
        Me.rez_d_rasch.Location = New System.Drawing.Point(85, 216)
        Me.rez_d_rasch.Name = "rez_d_rasch"
        Me.rez_d_rasch.Size = New System.Drawing.Size(51, 20)
        Me.rez_d_rasch.TabIndex = 24
        Me.rez_d_rasch.Text = "340"
        '
        'Patm
        '
        Me.Patm.Location = New System.Drawing.Point(45, 162)
        Me.Patm.Name = "Patm"
        Me.Patm.Size = New System.Drawing.Size(80, 20)
        Me.Patm.TabIndex = 21
        Me.Patm.Text = "1,03322"
        '
        'P2_si
        '
        Me.P2_si.Location = New System.Drawing.Point(45, 136)
        Me.P2_si.Name = "P2_si"
        Me.P2_si.Size = New System.Drawing.Size(80, 20)
        Me.P2_si.TabIndex = 18
        Me.P2_si.Text = "0"
        '
        'P1_si
        '
        Me.P1_si.Location = New System.Drawing.Point(45, 116)
        Me.P1_si.Name = "P1_si"
        Me.P1_si.Size = New System.Drawing.Size(80, 20)
        Me.P1_si.TabIndex = 15
        Me.P1_si.Text = "0"
        '
        'dP
        '
        Me.dP.Location = New System.Drawing.Point(173, 78)
        Me.dP.Name = "dP"
        Me.dP.Size = New System.Drawing.Size(80, 20)
        Me.dP.TabIndex = 14
        Me.dP.Text = "0"
        '
        'P2_si_pa
        '
        Me.P2_si_pa.Location = New System.Drawing.Point(45, 81)
        Me.P2_si_pa.Name = "P2_si_pa"
        Me.P2_si_pa.Size = New System.Drawing.Size(80, 20)
        Me.P2_si_pa.TabIndex = 10
        Me.P2_si_pa.Text = "0"
        '
        'P1_si_pa
        '
        Me.P1_si_pa.Location = New System.Drawing.Point(45, 61)
        Me.P1_si_pa.Name = "P1_si_pa"
        Me.P1_si_pa.Size = New System.Drawing.Size(80, 20)
        Me.P1_si_pa.TabIndex = 7
        Me.P1_si_pa.Text = "0"
        '
        'Label80
        '
        Me.Label80.Location = New System.Drawing.Point(633, 180)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(165, 33)
        Me.Label80.TabIndex = 55
        Me.Label80.Text = "Скорость потока в наименьшей струе регулятора"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(657, 3)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(76, 13)
        Me.Label66.TabIndex = 51
        Me.Label66.Text = "Хар-ки среды"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.p_ediz)
        Me.Panel8.Controls.Add(Me.p)
        Me.Panel8.Controls.Add(Me.Label79)
        Me.Panel8.Controls.Add(Me.Label75)
        Me.Panel8.Controls.Add(Me.Label76)
        Me.Panel8.Controls.Add(Me.Label77)
        Me.Panel8.Controls.Add(Me.Label78)
        Me.Panel8.Controls.Add(Me.СИ_Плотность_рабочая2)
        Me.Panel8.Controls.Add(Me.Label71)
        Me.Panel8.Controls.Add(Me.СИ_Плотность_рабочая1)
        Me.Panel8.Controls.Add(Me.Label72)
        Me.Panel8.Controls.Add(Me.p_rab2)
        Me.Panel8.Controls.Add(Me.Label73)
        Me.Panel8.Controls.Add(Me.p_rab)
        Me.Panel8.Controls.Add(Me.Label74)
        Me.Panel8.Controls.Add(Me.Label68)
        Me.Panel8.Controls.Add(Me.Label69)
        Me.Panel8.Controls.Add(Me.Label70)
        Me.Panel8.Controls.Add(Me.Qrab2_m3_s)
        Me.Panel8.Controls.Add(Me.Qrab_m3_s)
        Me.Panel8.Controls.Add(Me.Qrab)
        Me.Panel8.Controls.Add(Me.Label67)
        Me.Panel8.Location = New System.Drawing.Point(651, 20)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(427, 154)
        Me.Panel8.TabIndex = 50
        '
        'p_ediz
        '
        Me.p_ediz.FormattingEnabled = True
        Me.p_ediz.Location = New System.Drawing.Point(302, 125)
        Me.p_ediz.Name = "p_ediz"
        Me.p_ediz.Size = New System.Drawing.Size(86, 21)
        Me.p_ediz.TabIndex = 54
        '
        'p
        '
        Me.p.Location = New System.Drawing.Point(153, 125)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(143, 20)
        Me.p.TabIndex = 53
        Me.p.Text = "3,7897586284683058876607263704038e-6"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(12, 128)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(126, 13)
        Me.Label79.TabIndex = 52
        Me.Label79.Text = "Плотность нормальная"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(382, 87)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(37, 13)
        Me.Label75.TabIndex = 51
        Me.Label75.Text = "кг/м3"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(382, 60)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(37, 13)
        Me.Label76.TabIndex = 50
        Me.Label76.Text = "кг/м3"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(382, 34)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(37, 13)
        Me.Label77.TabIndex = 49
        Me.Label77.Text = "г/см3"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(382, 9)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(37, 13)
        Me.Label78.TabIndex = 48
        Me.Label78.Text = "г/см3"
        '
        'СИ_Плотность_рабочая2
        '
        Me.СИ_Плотность_рабочая2.Location = New System.Drawing.Point(296, 84)
        Me.СИ_Плотность_рабочая2.Name = "СИ_Плотность_рабочая2"
        Me.СИ_Плотность_рабочая2.Size = New System.Drawing.Size(80, 20)
        Me.СИ_Плотность_рабочая2.TabIndex = 46
        Me.СИ_Плотность_рабочая2.Text = "45,1"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(256, 87)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(40, 13)
        Me.Label71.TabIndex = 47
        Me.Label71.Text = "р раб2"
        '
        'СИ_Плотность_рабочая1
        '
        Me.СИ_Плотность_рабочая1.Location = New System.Drawing.Point(296, 57)
        Me.СИ_Плотность_рабочая1.Name = "СИ_Плотность_рабочая1"
        Me.СИ_Плотность_рабочая1.Size = New System.Drawing.Size(80, 20)
        Me.СИ_Плотность_рабочая1.TabIndex = 44
        Me.СИ_Плотность_рабочая1.Text = "45,1"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(256, 60)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(40, 13)
        Me.Label72.TabIndex = 45
        Me.Label72.Text = "р раб1"
        '
        'p_rab2
        '
        Me.p_rab2.Location = New System.Drawing.Point(296, 31)
        Me.p_rab2.Name = "p_rab2"
        Me.p_rab2.Size = New System.Drawing.Size(80, 20)
        Me.p_rab2.TabIndex = 42
        Me.p_rab2.Text = "45,1"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(256, 34)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(40, 13)
        Me.Label73.TabIndex = 43
        Me.Label73.Text = "р раб2"
        '
        'p_rab
        '
        Me.p_rab.Location = New System.Drawing.Point(296, 6)
        Me.p_rab.Name = "p_rab"
        Me.p_rab.Size = New System.Drawing.Size(80, 20)
        Me.p_rab.TabIndex = 40
        Me.p_rab.Text = "45,1"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(256, 9)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(40, 13)
        Me.Label74.TabIndex = 41
        Me.Label74.Text = "р раб1"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(131, 60)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(70, 13)
        Me.Label68.TabIndex = 39
        Me.Label68.Text = "Q раб2 м3/с"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(131, 34)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(70, 13)
        Me.Label69.TabIndex = 38
        Me.Label69.Text = "Q раб1 м3/с"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(131, 9)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(61, 13)
        Me.Label70.TabIndex = 37
        Me.Label70.Text = "кг/ч   м3/ч"
        '
        'Qrab2_m3_s
        '
        Me.Qrab2_m3_s.Location = New System.Drawing.Point(45, 57)
        Me.Qrab2_m3_s.Name = "Qrab2_m3_s"
        Me.Qrab2_m3_s.Size = New System.Drawing.Size(80, 20)
        Me.Qrab2_m3_s.TabIndex = 36
        Me.Qrab2_m3_s.Text = "10000"
        '
        'Qrab_m3_s
        '
        Me.Qrab_m3_s.Location = New System.Drawing.Point(45, 31)
        Me.Qrab_m3_s.Name = "Qrab_m3_s"
        Me.Qrab_m3_s.Size = New System.Drawing.Size(80, 20)
        Me.Qrab_m3_s.TabIndex = 35
        Me.Qrab_m3_s.Text = "10000"
        '
        'Qrab
        '
        Me.Qrab.Location = New System.Drawing.Point(45, 6)
        Me.Qrab.Name = "Qrab"
        Me.Qrab.Size = New System.Drawing.Size(80, 20)
        Me.Qrab.TabIndex = 34
        Me.Qrab.Text = "10000"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(3, 9)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(36, 13)
        Me.Label67.TabIndex = 0
        Me.Label67.Text = "Q раб"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(450, 105)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(16, 13)
        Me.Label65.TabIndex = 49
        Me.Label65.Text = "Ff"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(450, 79)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(50, 13)
        Me.Label64.TabIndex = 47
        Me.Label64.Text = "Pнп/Pкр"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(450, 53)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(92, 13)
        Me.Label63.TabIndex = 45
        Me.Label63.Text = "Коэф. запаса Kv"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(450, 27)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(32, 13)
        Me.Label62.TabIndex = 43
        Me.Label62.Text = "dPкр"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(284, 470)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(90, 13)
        Me.Label61.TabIndex = 40
        Me.Label61.Text = "Температура Т0"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(284, 448)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(157, 13)
        Me.Label60.TabIndex = 38
        Me.Label60.Text = "Динамическая вязкость 0-ая"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(276, 411)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(131, 13)
        Me.Label59.TabIndex = 36
        Me.Label59.Text = "Постоянная сазерленда"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label57)
        Me.Panel7.Controls.Add(Me.Малярная_доля_Ху)
        Me.Panel7.Controls.Add(Me.Label58)
        Me.Panel7.Controls.Add(Me.Малярная_доля_Ха)
        Me.Panel7.Location = New System.Drawing.Point(275, 317)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(130, 59)
        Me.Panel7.TabIndex = 35
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(9, 33)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(19, 13)
        Me.Label57.TabIndex = 15
        Me.Label57.Text = "Ху"
        '
        'Малярная_доля_Ху
        '
        Me.Малярная_доля_Ху.Location = New System.Drawing.Point(39, 30)
        Me.Малярная_доля_Ху.Name = "Малярная_доля_Ху"
        Me.Малярная_доля_Ху.Size = New System.Drawing.Size(80, 20)
        Me.Малярная_доля_Ху.TabIndex = 14
        Me.Малярная_доля_Ху.Text = "0,01678"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(9, 13)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(20, 13)
        Me.Label58.TabIndex = 13
        Me.Label58.Text = "Ха"
        '
        'Малярная_доля_Ха
        '
        Me.Малярная_доля_Ха.Location = New System.Drawing.Point(39, 10)
        Me.Малярная_доля_Ха.Name = "Малярная_доля_Ха"
        Me.Малярная_доля_Ха.Size = New System.Drawing.Size(80, 20)
        Me.Малярная_доля_Ха.TabIndex = 12
        Me.Малярная_доля_Ха.Text = " 0,0117"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(277, 301)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(87, 13)
        Me.Label56.TabIndex = 34
        Me.Label56.Text = "Малярные доли"
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(283, 260)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(75, 23)
        Me.CommandButton4.TabIndex = 33
        Me.CommandButton4.Text = "Clear"
        Me.CommandButton4.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Kc)
        Me.Panel6.Controls.Add(Me.Label53)
        Me.Panel6.Controls.Add(Me.Fs1)
        Me.Panel6.Controls.Add(Me.Label54)
        Me.Panel6.Controls.Add(Me.Fd)
        Me.Panel6.Controls.Add(Me.Label55)
        Me.Panel6.Controls.Add(Me.Xt)
        Me.Panel6.Controls.Add(Me.Label52)
        Me.Panel6.Controls.Add(Me.Fl)
        Me.Panel6.Controls.Add(Me.Label51)
        Me.Panel6.Controls.Add(Me.Kvusl_d2)
        Me.Panel6.Controls.Add(Me.Label49)
        Me.Panel6.Location = New System.Drawing.Point(274, 69)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(145, 167)
        Me.Panel6.TabIndex = 32
        '
        'Kc
        '
        Me.Kc.Location = New System.Drawing.Point(53, 139)
        Me.Kc.Name = "Kc"
        Me.Kc.Size = New System.Drawing.Size(80, 20)
        Me.Kc.TabIndex = 39
        Me.Kc.Text = "0"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(13, 142)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(20, 13)
        Me.Label53.TabIndex = 40
        Me.Label53.Text = "Kc"
        '
        'Fs1
        '
        Me.Fs1.Location = New System.Drawing.Point(53, 113)
        Me.Fs1.Name = "Fs1"
        Me.Fs1.Size = New System.Drawing.Size(80, 20)
        Me.Fs1.TabIndex = 37
        Me.Fs1.Text = "0"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(13, 116)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(18, 13)
        Me.Label54.TabIndex = 38
        Me.Label54.Text = "Fs"
        '
        'Fd
        '
        Me.Fd.Location = New System.Drawing.Point(53, 88)
        Me.Fd.Name = "Fd"
        Me.Fd.Size = New System.Drawing.Size(80, 20)
        Me.Fd.TabIndex = 35
        Me.Fd.Text = "0"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(13, 91)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(19, 13)
        Me.Label55.TabIndex = 36
        Me.Label55.Text = "Fd"
        '
        'Xt
        '
        Me.Xt.Location = New System.Drawing.Point(53, 61)
        Me.Xt.Name = "Xt"
        Me.Xt.Size = New System.Drawing.Size(80, 20)
        Me.Xt.TabIndex = 33
        Me.Xt.Text = "0"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(13, 64)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(17, 13)
        Me.Label52.TabIndex = 34
        Me.Label52.Text = "Xt"
        '
        'Fl
        '
        Me.Fl.Location = New System.Drawing.Point(53, 35)
        Me.Fl.Name = "Fl"
        Me.Fl.Size = New System.Drawing.Size(80, 20)
        Me.Fl.TabIndex = 31
        Me.Fl.Text = "0"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(13, 38)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(15, 13)
        Me.Label51.TabIndex = 32
        Me.Label51.Text = "Fl"
        '
        'Kvusl_d2
        '
        Me.Kvusl_d2.Location = New System.Drawing.Point(53, 10)
        Me.Kvusl_d2.Name = "Kvusl_d2"
        Me.Kvusl_d2.Size = New System.Drawing.Size(80, 20)
        Me.Kvusl_d2.TabIndex = 29
        Me.Kvusl_d2.Text = "0"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(13, 13)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(37, 13)
        Me.Label49.TabIndex = 30
        Me.Label49.Text = "Kv/d2"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(280, 53)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(86, 13)
        Me.Label50.TabIndex = 31
        Me.Label50.Text = "Хар-ки клапана"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(16, 260)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(251, 342)
        Me.ListBox1.TabIndex = 28
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(149, 219)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(32, 13)
        Me.Label48.TabIndex = 27
        Me.Label48.Text = "d min"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(15, 219)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(70, 13)
        Me.Label47.TabIndex = 25
        Me.Label47.Text = "d расчетный"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(134, 165)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(49, 13)
        Me.Label45.TabIndex = 23
        Me.Label45.Text = "кгс/см2"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 165)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(36, 13)
        Me.Label46.TabIndex = 22
        Me.Label46.Text = "P атм"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(134, 139)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(49, 13)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "кгс/см2"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(15, 139)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(20, 13)
        Me.Label42.TabIndex = 19
        Me.Label42.Text = "P2"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(134, 119)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(49, 13)
        Me.Label43.TabIndex = 17
        Me.Label43.Text = "кгс/см2"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(15, 119)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(20, 13)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "P1"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(170, 58)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(68, 13)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = "dP, кгс/см2"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(134, 84)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(30, 13)
        Me.Label38.TabIndex = 12
        Me.Label38.Text = "МПа"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(15, 84)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(20, 13)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = "P2"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(134, 64)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 13)
        Me.Label36.TabIndex = 9
        Me.Label36.Text = "МПа"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(15, 64)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(20, 13)
        Me.Label37.TabIndex = 8
        Me.Label37.Text = "P1"
        '
        'Авт_подобрать_Ду_от_скорости
        '
        Me.Авт_подобрать_Ду_от_скорости.AutoSize = True
        Me.Авт_подобрать_Ду_от_скорости.Checked = True
        Me.Авт_подобрать_Ду_от_скорости.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Авт_подобрать_Ду_от_скорости.Location = New System.Drawing.Point(16, 15)
        Me.Авт_подобрать_Ду_от_скорости.Name = "Авт_подобрать_Ду_от_скорости"
        Me.Авт_подобрать_Ду_от_скорости.Size = New System.Drawing.Size(348, 17)
        Me.Авт_подобрать_Ду_от_скорости.TabIndex = 0
        Me.Авт_подобрать_Ду_от_скорости.Text = "Подобрать диаметры трубопровода взависимости от скорости"
        Me.Авт_подобрать_Ду_от_скорости.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1015, 539)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Выбор регулирующего органа"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.vid_reg_organa)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Location = New System.Drawing.Point(17, 450)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(420, 76)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Характеристики клапана"
        '
        'vid_reg_organa
        '
        Me.vid_reg_organa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vid_reg_organa.FormattingEnabled = True
        Me.vid_reg_organa.Location = New System.Drawing.Point(9, 43)
        Me.vid_reg_organa.Name = "vid_reg_organa"
        Me.vid_reg_organa.Size = New System.Drawing.Size(396, 21)
        Me.vid_reg_organa.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(146, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Тип регулирующего органа"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Q_tip_rashoda)
        Me.GroupBox4.Controls.Add(Me.P1_tip_davlen)
        Me.GroupBox4.Controls.Add(Me.Q_edizm)
        Me.GroupBox4.Controls.Add(Me.P1)
        Me.GroupBox4.Controls.Add(Me.Q)
        Me.GroupBox4.Controls.Add(Me.P1_ediz)
        Me.GroupBox4.Controls.Add(Me.P2_tip_davlen)
        Me.GroupBox4.Controls.Add(Me.P2)
        Me.GroupBox4.Controls.Add(Me.P2_ediz)
        Me.GroupBox4.Location = New System.Drawing.Point(17, 317)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(420, 109)
        Me.GroupBox4.TabIndex = 15
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Расчётные данные"
        '
        'Q_tip_rashoda
        '
        Me.Q_tip_rashoda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Q_tip_rashoda.FormattingEnabled = True
        Me.Q_tip_rashoda.Location = New System.Drawing.Point(6, 81)
        Me.Q_tip_rashoda.Name = "Q_tip_rashoda"
        Me.Q_tip_rashoda.Size = New System.Drawing.Size(187, 21)
        Me.Q_tip_rashoda.TabIndex = 13
        '
        'P1_tip_davlen
        '
        Me.P1_tip_davlen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.P1_tip_davlen.FormattingEnabled = True
        Me.P1_tip_davlen.Location = New System.Drawing.Point(6, 27)
        Me.P1_tip_davlen.Name = "P1_tip_davlen"
        Me.P1_tip_davlen.Size = New System.Drawing.Size(187, 21)
        Me.P1_tip_davlen.TabIndex = 5
        '
        'Q_edizm
        '
        Me.Q_edizm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Q_edizm.FormattingEnabled = True
        Me.Q_edizm.Location = New System.Drawing.Point(341, 81)
        Me.Q_edizm.Name = "Q_edizm"
        Me.Q_edizm.Size = New System.Drawing.Size(63, 21)
        Me.Q_edizm.TabIndex = 12
        '
        'P1
        '
        Me.P1.Location = New System.Drawing.Point(199, 27)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(136, 20)
        Me.P1.TabIndex = 3
        Me.P1.Text = "80000"
        '
        'Q
        '
        Me.Q.Location = New System.Drawing.Point(199, 81)
        Me.Q.Name = "Q"
        Me.Q.Size = New System.Drawing.Size(136, 20)
        Me.Q.TabIndex = 11
        Me.Q.Text = "90"
        '
        'P1_ediz
        '
        Me.P1_ediz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.P1_ediz.FormattingEnabled = True
        Me.P1_ediz.Location = New System.Drawing.Point(341, 27)
        Me.P1_ediz.Name = "P1_ediz"
        Me.P1_ediz.Size = New System.Drawing.Size(63, 21)
        Me.P1_ediz.TabIndex = 4
        '
        'P2_tip_davlen
        '
        Me.P2_tip_davlen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.P2_tip_davlen.FormattingEnabled = True
        Me.P2_tip_davlen.Location = New System.Drawing.Point(6, 54)
        Me.P2_tip_davlen.Name = "P2_tip_davlen"
        Me.P2_tip_davlen.Size = New System.Drawing.Size(187, 21)
        Me.P2_tip_davlen.TabIndex = 9
        '
        'P2
        '
        Me.P2.Location = New System.Drawing.Point(199, 54)
        Me.P2.Name = "P2"
        Me.P2.Size = New System.Drawing.Size(136, 20)
        Me.P2.TabIndex = 7
        Me.P2.Text = "3,8"
        '
        'P2_ediz
        '
        Me.P2_ediz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.P2_ediz.FormattingEnabled = True
        Me.P2_ediz.Location = New System.Drawing.Point(341, 54)
        Me.P2_ediz.Name = "P2_ediz"
        Me.P2_ediz.Size = New System.Drawing.Size(63, 21)
        Me.P2_ediz.TabIndex = 8
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.m_ediz)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.m)
        Me.GroupBox3.Controls.Add(Me.t)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Frame_gaz)
        Me.GroupBox3.Controls.Add(Me.t_ediz)
        Me.GroupBox3.Controls.Add(Me.Frame_jidkost)
        Me.GroupBox3.Controls.Add(Me.kin_v_ediz)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.kin_v)
        Me.GroupBox3.Controls.Add(Me.Плотность_рабочая1)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Плотность_рабочая1_ediz)
        Me.GroupBox3.Location = New System.Drawing.Point(17, 117)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 178)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Параметры проточной среды"
        '
        'm_ediz
        '
        Me.m_ediz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_ediz.FormattingEnabled = True
        Me.m_ediz.Location = New System.Drawing.Point(342, 96)
        Me.m_ediz.Name = "m_ediz"
        Me.m_ediz.Size = New System.Drawing.Size(63, 21)
        Me.m_ediz.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Температура (до рег.)"
        '
        'm
        '
        Me.m.Location = New System.Drawing.Point(168, 96)
        Me.m.Name = "m"
        Me.m.Size = New System.Drawing.Size(168, 20)
        Me.m.TabIndex = 10
        Me.m.Text = "0"
        '
        't
        '
        Me.t.Location = New System.Drawing.Point(168, 24)
        Me.t.Name = "t"
        Me.t.Size = New System.Drawing.Size(168, 20)
        Me.t.TabIndex = 1
        Me.t.Text = "25"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 99)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(133, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Динамическая вязкость"
        '
        'Frame_gaz
        '
        Me.Frame_gaz.Controls.Add(Me.Степень_сухости_пара)
        Me.Frame_gaz.Controls.Add(Me.Label_K)
        Me.Frame_gaz.Controls.Add(Me.K)
        Me.Frame_gaz.Controls.Add(Me.Label9)
        Me.Frame_gaz.Controls.Add(Me.Label_Степень_сухости_пара)
        Me.Frame_gaz.Controls.Add(Me.a)
        Me.Frame_gaz.Location = New System.Drawing.Point(5, 116)
        Me.Frame_gaz.Name = "Frame_gaz"
        Me.Frame_gaz.Size = New System.Drawing.Size(410, 62)
        Me.Frame_gaz.TabIndex = 11
        '
        'Степень_сухости_пара
        '
        Me.Степень_сухости_пара.Location = New System.Drawing.Point(163, 28)
        Me.Степень_сухости_пара.Name = "Степень_сухости_пара"
        Me.Степень_сухости_пара.Size = New System.Drawing.Size(168, 20)
        Me.Степень_сухости_пара.TabIndex = 18
        Me.Степень_сухости_пара.Text = "0,85"
        '
        'Label_K
        '
        Me.Label_K.AutoSize = True
        Me.Label_K.Location = New System.Drawing.Point(4, 31)
        Me.Label_K.Name = "Label_K"
        Me.Label_K.Size = New System.Drawing.Size(151, 13)
        Me.Label_K.TabIndex = 17
        Me.Label_K.Text = "Коэффициент сжимаемости"
        '
        'K
        '
        Me.K.Location = New System.Drawing.Point(163, 28)
        Me.K.Name = "K"
        Me.K.Size = New System.Drawing.Size(168, 20)
        Me.K.TabIndex = 16
        Me.K.Text = "0,98"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Показатель адиабаты"
        '
        'Label_Степень_сухости_пара
        '
        Me.Label_Степень_сухости_пара.AutoSize = True
        Me.Label_Степень_сухости_пара.Location = New System.Drawing.Point(4, 31)
        Me.Label_Степень_сухости_пара.Name = "Label_Степень_сухости_пара"
        Me.Label_Степень_сухости_пара.Size = New System.Drawing.Size(118, 13)
        Me.Label_Степень_сухости_пара.TabIndex = 15
        Me.Label_Степень_сухости_пара.Text = "Степень сухости пара"
        '
        'a
        '
        Me.a.Location = New System.Drawing.Point(163, 4)
        Me.a.Name = "a"
        Me.a.Size = New System.Drawing.Size(168, 20)
        Me.a.TabIndex = 13
        Me.a.Text = "1,14"
        '
        't_ediz
        '
        Me.t_ediz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t_ediz.FormattingEnabled = True
        Me.t_ediz.Location = New System.Drawing.Point(342, 24)
        Me.t_ediz.Name = "t_ediz"
        Me.t_ediz.Size = New System.Drawing.Size(63, 21)
        Me.t_ediz.TabIndex = 2
        '
        'Frame_jidkost
        '
        Me.Frame_jidkost.Controls.Add(Me.Pkr_ediz)
        Me.Frame_jidkost.Controls.Add(Me.Pkr)
        Me.Frame_jidkost.Controls.Add(Me.Label10)
        Me.Frame_jidkost.Controls.Add(Me.Pnp_ediz)
        Me.Frame_jidkost.Controls.Add(Me.Pnp)
        Me.Frame_jidkost.Controls.Add(Me.Label31)
        Me.Frame_jidkost.Location = New System.Drawing.Point(5, 116)
        Me.Frame_jidkost.Name = "Frame_jidkost"
        Me.Frame_jidkost.Size = New System.Drawing.Size(410, 55)
        Me.Frame_jidkost.TabIndex = 12
        '
        'Pkr_ediz
        '
        Me.Pkr_ediz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Pkr_ediz.FormattingEnabled = True
        Me.Pkr_ediz.Location = New System.Drawing.Point(337, 28)
        Me.Pkr_ediz.Name = "Pkr_ediz"
        Me.Pkr_ediz.Size = New System.Drawing.Size(63, 21)
        Me.Pkr_ediz.TabIndex = 11
        '
        'Pkr
        '
        Me.Pkr.Location = New System.Drawing.Point(163, 28)
        Me.Pkr.Name = "Pkr"
        Me.Pkr.Size = New System.Drawing.Size(168, 20)
        Me.Pkr.TabIndex = 10
        Me.Pkr.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(123, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Критическое давление"
        '
        'Pnp_ediz
        '
        Me.Pnp_ediz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Pnp_ediz.FormattingEnabled = True
        Me.Pnp_ediz.Location = New System.Drawing.Point(337, 4)
        Me.Pnp_ediz.Name = "Pnp_ediz"
        Me.Pnp_ediz.Size = New System.Drawing.Size(63, 21)
        Me.Pnp_ediz.TabIndex = 8
        '
        'Pnp
        '
        Me.Pnp.Location = New System.Drawing.Point(163, 4)
        Me.Pnp.Name = "Pnp"
        Me.Pnp.Size = New System.Drawing.Size(168, 20)
        Me.Pnp.TabIndex = 7
        Me.Pnp.Text = "0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(4, 7)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(160, 13)
        Me.Label31.TabIndex = 6
        Me.Label31.Text = "Давление насыщенных паров"
        '
        'kin_v_ediz
        '
        Me.kin_v_ediz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.kin_v_ediz.FormattingEnabled = True
        Me.kin_v_ediz.Location = New System.Drawing.Point(342, 72)
        Me.kin_v_ediz.Name = "kin_v_ediz"
        Me.kin_v_ediz.Size = New System.Drawing.Size(63, 21)
        Me.kin_v_ediz.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Плотность рабочая (до рег.)"
        '
        'kin_v
        '
        Me.kin_v.Location = New System.Drawing.Point(168, 72)
        Me.kin_v.Name = "kin_v"
        Me.kin_v.Size = New System.Drawing.Size(168, 20)
        Me.kin_v.TabIndex = 7
        Me.kin_v.Text = "0"
        '
        'Плотность_рабочая1
        '
        Me.Плотность_рабочая1.Enabled = False
        Me.Плотность_рабочая1.Location = New System.Drawing.Point(168, 48)
        Me.Плотность_рабочая1.Name = "Плотность_рабочая1"
        Me.Плотность_рабочая1.Size = New System.Drawing.Size(168, 20)
        Me.Плотность_рабочая1.TabIndex = 4
        Me.Плотность_рабочая1.Text = "25"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Кинематическая вязкость"
        '
        'Плотность_рабочая1_ediz
        '
        Me.Плотность_рабочая1_ediz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Плотность_рабочая1_ediz.FormattingEnabled = True
        Me.Плотность_рабочая1_ediz.Location = New System.Drawing.Point(342, 48)
        Me.Плотность_рабочая1_ediz.Name = "Плотность_рабочая1_ediz"
        Me.Плотность_рабочая1_ediz.Size = New System.Drawing.Size(63, 21)
        Me.Плотность_рабочая1_ediz.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.sreda)
        Me.GroupBox2.Controls.Add(Me.sreda_sost)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(286, 81)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Выбор проточной среды"
        '
        'sreda
        '
        Me.sreda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sreda.FormattingEnabled = True
        Me.sreda.Location = New System.Drawing.Point(85, 48)
        Me.sreda.Name = "sreda"
        Me.sreda.Size = New System.Drawing.Size(190, 21)
        Me.sreda.TabIndex = 5
        '
        'sreda_sost
        '
        Me.sreda_sost.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sreda_sost.FormattingEnabled = True
        Me.sreda_sost.Location = New System.Drawing.Point(85, 24)
        Me.sreda_sost.Name = "sreda_sost"
        Me.sreda_sost.Size = New System.Drawing.Size(190, 21)
        Me.sreda_sost.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Состояние"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Среда"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CommandButton3)
        Me.GroupBox1.Controls.Add(Me.СИ_Расход_кг_ч)
        Me.GroupBox1.Controls.Add(Me.rez_prim)
        Me.GroupBox1.Controls.Add(Me.rez_techenie)
        Me.GroupBox1.Controls.Add(Me.T1_C)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label_V2)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label_V1)
        Me.GroupBox1.Controls.Add(Me.P1_si_Kpa)
        Me.GroupBox1.Controls.Add(Me.Диффузор_правый)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Диффузор_левый)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.skorost_V2)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.skorost_V2_ediz)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.dP_KPa)
        Me.GroupBox1.Controls.Add(Me.D2)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.skorost_V1)
        Me.GroupBox1.Controls.Add(Me.T2_C)
        Me.GroupBox1.Controls.Add(Me.skorost_V1_ediz)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.D1)
        Me.GroupBox1.Controls.Add(Me.P2_si_Kpa)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.rez_Kv_rasch)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.d_usl)
        Me.GroupBox1.Controls.Add(Me.rez_Kv_prin)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Image1)
        Me.GroupBox1.Location = New System.Drawing.Point(466, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(538, 401)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Результат расчета"
        '
        'CommandButton3
        '
        Me.CommandButton3.Location = New System.Drawing.Point(12, 372)
        Me.CommandButton3.Name = "CommandButton3"
        Me.CommandButton3.Size = New System.Drawing.Size(75, 23)
        Me.CommandButton3.TabIndex = 40
        Me.CommandButton3.Text = "Расчет"
        Me.CommandButton3.UseVisualStyleBackColor = True
        '
        'СИ_Расход_кг_ч
        '
        Me.СИ_Расход_кг_ч.Enabled = False
        Me.СИ_Расход_кг_ч.Location = New System.Drawing.Point(59, 31)
        Me.СИ_Расход_кг_ч.Name = "СИ_Расход_кг_ч"
        Me.СИ_Расход_кг_ч.Size = New System.Drawing.Size(80, 20)
        Me.СИ_Расход_кг_ч.TabIndex = 7
        Me.СИ_Расход_кг_ч.Text = "0"
        '
        'rez_prim
        '
        Me.rez_prim.Location = New System.Drawing.Point(12, 318)
        Me.rez_prim.Name = "rez_prim"
        Me.rez_prim.Size = New System.Drawing.Size(516, 39)
        Me.rez_prim.TabIndex = 39
        Me.rez_prim.Text = "Выполните расчет"
        '
        'rez_techenie
        '
        Me.rez_techenie.AutoSize = True
        Me.rez_techenie.Location = New System.Drawing.Point(186, 299)
        Me.rez_techenie.Name = "rez_techenie"
        Me.rez_techenie.Size = New System.Drawing.Size(100, 13)
        Me.rez_techenie.TabIndex = 38
        Me.rez_techenie.Text = "Выполните расчет"
        '
        'T1_C
        '
        Me.T1_C.Enabled = False
        Me.T1_C.Location = New System.Drawing.Point(59, 73)
        Me.T1_C.Name = "T1_C"
        Me.T1_C.Size = New System.Drawing.Size(80, 20)
        Me.T1_C.TabIndex = 1
        Me.T1_C.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(72, 299)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(88, 13)
        Me.Label33.TabIndex = 37
        Me.Label33.Text = "Режим течения:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(29, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "T1"
        '
        'Label_V2
        '
        Me.Label_V2.AutoSize = True
        Me.Label_V2.ForeColor = System.Drawing.Color.Red
        Me.Label_V2.Location = New System.Drawing.Point(380, 194)
        Me.Label_V2.Name = "Label_V2"
        Me.Label_V2.Size = New System.Drawing.Size(0, 13)
        Me.Label_V2.TabIndex = 36
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(148, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "C"
        '
        'Label_V1
        '
        Me.Label_V1.AutoSize = True
        Me.Label_V1.ForeColor = System.Drawing.Color.Red
        Me.Label_V1.Location = New System.Drawing.Point(29, 194)
        Me.Label_V1.Name = "Label_V1"
        Me.Label_V1.Size = New System.Drawing.Size(0, 13)
        Me.Label_V1.TabIndex = 35
        '
        'P1_si_Kpa
        '
        Me.P1_si_Kpa.Enabled = False
        Me.P1_si_Kpa.Location = New System.Drawing.Point(59, 52)
        Me.P1_si_Kpa.Name = "P1_si_Kpa"
        Me.P1_si_Kpa.Size = New System.Drawing.Size(80, 20)
        Me.P1_si_Kpa.TabIndex = 4
        Me.P1_si_Kpa.Text = "0"
        '
        'Диффузор_правый
        '
        Me.Диффузор_правый.BackColor = System.Drawing.Color.Transparent
        Me.Диффузор_правый.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Диффузор_правый.Image = CType(resources.GetObject("Диффузор_правый.Image"), System.Drawing.Image)
        Me.Диффузор_правый.Location = New System.Drawing.Point(319, 167)
        Me.Диффузор_правый.Name = "Диффузор_правый"
        Me.Диффузор_правый.Size = New System.Drawing.Size(31, 21)
        Me.Диффузор_правый.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Диффузор_правый.TabIndex = 34
        Me.Диффузор_правый.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(29, 55)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "P1"
        '
        'Диффузор_левый
        '
        Me.Диффузор_левый.BackColor = System.Drawing.Color.Transparent
        Me.Диффузор_левый.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Диффузор_левый.Image = CType(resources.GetObject("Диффузор_левый.Image"), System.Drawing.Image)
        Me.Диффузор_левый.Location = New System.Drawing.Point(189, 168)
        Me.Диффузор_левый.Name = "Диффузор_левый"
        Me.Диффузор_левый.Size = New System.Drawing.Size(31, 21)
        Me.Диффузор_левый.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Диффузор_левый.TabIndex = 33
        Me.Диффузор_левый.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(148, 55)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "кПа"
        '
        'skorost_V2
        '
        Me.skorost_V2.Enabled = False
        Me.skorost_V2.Location = New System.Drawing.Point(374, 167)
        Me.skorost_V2.Name = "skorost_V2"
        Me.skorost_V2.Size = New System.Drawing.Size(66, 20)
        Me.skorost_V2.TabIndex = 32
        Me.skorost_V2.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(29, 34)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(15, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Q"
        '
        'skorost_V2_ediz
        '
        Me.skorost_V2_ediz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.skorost_V2_ediz.FormattingEnabled = True
        Me.skorost_V2_ediz.Location = New System.Drawing.Point(442, 166)
        Me.skorost_V2_ediz.Name = "skorost_V2_ediz"
        Me.skorost_V2_ediz.Size = New System.Drawing.Size(62, 21)
        Me.skorost_V2_ediz.TabIndex = 31
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(148, 34)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(28, 13)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "кг/ч"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(410, 146)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(23, 13)
        Me.Label30.TabIndex = 30
        Me.Label30.Text = "DN"
        '
        'dP_KPa
        '
        Me.dP_KPa.Enabled = False
        Me.dP_KPa.Location = New System.Drawing.Point(220, 117)
        Me.dP_KPa.Name = "dP_KPa"
        Me.dP_KPa.Size = New System.Drawing.Size(100, 20)
        Me.dP_KPa.TabIndex = 10
        Me.dP_KPa.Text = "0"
        '
        'D2
        '
        Me.D2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.D2.FormattingEnabled = True
        Me.D2.Location = New System.Drawing.Point(442, 143)
        Me.D2.Name = "D2"
        Me.D2.Size = New System.Drawing.Size(62, 21)
        Me.D2.TabIndex = 29
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(247, 96)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "dP, кПа"
        '
        'skorost_V1
        '
        Me.skorost_V1.Enabled = False
        Me.skorost_V1.Location = New System.Drawing.Point(32, 167)
        Me.skorost_V1.Name = "skorost_V1"
        Me.skorost_V1.Size = New System.Drawing.Size(66, 20)
        Me.skorost_V1.TabIndex = 28
        Me.skorost_V1.Text = "0"
        '
        'T2_C
        '
        Me.T2_C.Enabled = False
        Me.T2_C.Location = New System.Drawing.Point(383, 76)
        Me.T2_C.Name = "T2_C"
        Me.T2_C.Size = New System.Drawing.Size(80, 20)
        Me.T2_C.TabIndex = 12
        Me.T2_C.Text = "0"
        '
        'skorost_V1_ediz
        '
        Me.skorost_V1_ediz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.skorost_V1_ediz.FormattingEnabled = True
        Me.skorost_V1_ediz.Location = New System.Drawing.Point(100, 166)
        Me.skorost_V1_ediz.Name = "skorost_V1_ediz"
        Me.skorost_V1_ediz.Size = New System.Drawing.Size(62, 21)
        Me.skorost_V1_ediz.TabIndex = 26
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(353, 79)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(20, 13)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "T2"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(68, 146)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 13)
        Me.Label29.TabIndex = 25
        Me.Label29.Text = "DN"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(472, 79)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 13)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "C"
        '
        'D1
        '
        Me.D1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.D1.FormattingEnabled = True
        Me.D1.Location = New System.Drawing.Point(100, 143)
        Me.D1.Name = "D1"
        Me.D1.Size = New System.Drawing.Size(62, 21)
        Me.D1.TabIndex = 24
        '
        'P2_si_Kpa
        '
        Me.P2_si_Kpa.Enabled = False
        Me.P2_si_Kpa.Location = New System.Drawing.Point(383, 55)
        Me.P2_si_Kpa.Name = "P2_si_Kpa"
        Me.P2_si_Kpa.Size = New System.Drawing.Size(80, 20)
        Me.P2_si_Kpa.TabIndex = 15
        Me.P2_si_Kpa.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(168, 231)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 13)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "KV (Расч.), м3/ч:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(353, 58)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 13)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "P2"
        '
        'rez_Kv_rasch
        '
        Me.rez_Kv_rasch.Enabled = False
        Me.rez_Kv_rasch.Location = New System.Drawing.Point(283, 228)
        Me.rez_Kv_rasch.Name = "rez_Kv_rasch"
        Me.rez_Kv_rasch.Size = New System.Drawing.Size(80, 20)
        Me.rez_Kv_rasch.TabIndex = 22
        Me.rez_Kv_rasch.Text = "0"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(472, 58)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 13)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "кПа"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(168, 252)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(110, 13)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "KVs (клапана), м3/ч:"
        '
        'd_usl
        '
        Me.d_usl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.d_usl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.d_usl.FormattingEnabled = True
        Me.d_usl.Location = New System.Drawing.Point(238, 197)
        Me.d_usl.Name = "d_usl"
        Me.d_usl.Size = New System.Drawing.Size(62, 21)
        Me.d_usl.TabIndex = 18
        '
        'rez_Kv_prin
        '
        Me.rez_Kv_prin.Enabled = False
        Me.rez_Kv_prin.Location = New System.Drawing.Point(283, 249)
        Me.rez_Kv_prin.Name = "rez_Kv_prin"
        Me.rez_Kv_prin.Size = New System.Drawing.Size(80, 20)
        Me.rez_Kv_prin.TabIndex = 20
        Me.rez_Kv_prin.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(206, 200)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(23, 13)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "DN"
        '
        'Image1
        '
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(12, 27)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(516, 258)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 0
        Me.Image1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1023, 565)
        Me.TabControl1.TabIndex = 0
        '
        'Form_KV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1023, 565)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form_KV"
        Me.ShowIcon = False
        Me.Text = "Выбор регулирующего органа"
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Frame_gaz.ResumeLayout(False)
        Me.Frame_gaz.PerformLayout()
        Me.Frame_jidkost.ResumeLayout(False)
        Me.Frame_jidkost.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Диффузор_правый, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Диффузор_левый, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
