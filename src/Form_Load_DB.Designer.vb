<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Load_DB
    Inherits System.Windows.Forms.Form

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

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Grid_Load_DB = New System.Windows.Forms.DataGridView()
        Me.Btn_open_file = New System.Windows.Forms.Button()
        Me.Btn_vibor_file = New System.Windows.Forms.Button()
        Me.File_name = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.t_descr = New System.Windows.Forms.TextBox()
        Me.t_tarif = New System.Windows.Forms.TextBox()
        Me.t_skidka = New System.Windows.Forms.TextBox()
        Me.t_ed_tar = New System.Windows.Forms.TextBox()
        Me.t_data_price = New System.Windows.Forms.TextBox()
        Me.t_srok_post = New System.Windows.Forms.TextBox()
        Me.t_ed_izm = New System.Windows.Forms.TextBox()
        Me.t_min_part = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Lab_result = New System.Windows.Forms.Label()
        Me.t_art = New System.Windows.Forms.TextBox()
        Me.t_val = New System.Windows.Forms.ComboBox()
        Me.t_tip_res = New System.Windows.Forms.ComboBox()
        Me.But_clear_ed_tar = New System.Windows.Forms.Button()
        Me.But_clear_skidka = New System.Windows.Forms.Button()
        Me.But_clear_val = New System.Windows.Forms.Button()
        Me.But_clear_min_part = New System.Windows.Forms.Button()
        Me.But_clear_ed_izm = New System.Windows.Forms.Button()
        Me.But_clear_srok_post = New System.Windows.Forms.Button()
        Me.But_clear_data_price = New System.Windows.Forms.Button()
        Me.But_clear_tip_res = New System.Windows.Forms.Button()
        Me.But_clear_sup = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.t_sup = New System.Windows.Forms.ComboBox()
        Me.t_hyperlink = New System.Windows.Forms.TextBox()
        Me.But_clear_hyperlink = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.fon_rejim = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Btn_clear_filtr_delete = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.d_skidka = New System.Windows.Forms.TextBox()
        Me.d_min_part = New System.Windows.Forms.TextBox()
        Me.d_sup = New System.Windows.Forms.ComboBox()
        Me.d_ed_tarif = New System.Windows.Forms.TextBox()
        Me.d_ed_izm = New System.Windows.Forms.TextBox()
        Me.d_tarif = New System.Windows.Forms.TextBox()
        Me.d_srok_post = New System.Windows.Forms.TextBox()
        Me.d_descr = New System.Windows.Forms.TextBox()
        Me.d_hyperlink = New System.Windows.Forms.TextBox()
        Me.d_data_ceni = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.d_art = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.d_valuta = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.d_tip_res = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ProgressBar_delete = New System.Windows.Forms.ProgressBar()
        Me.Lab_delete_vsego = New System.Windows.Forms.Label()
        Me.Btn_delete = New System.Windows.Forms.Button()
        Me.Lab_delete_status = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Grid_Delete = New System.Windows.Forms.DataGridView()
        Me.bez_skidki = New System.Windows.Forms.CheckBox()
        Me.strok = New System.Windows.Forms.Label()
        CType(Me.Grid_Load_DB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.Grid_Delete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Grid_Load_DB
        '
        Me.Grid_Load_DB.AllowUserToAddRows = False
        Me.Grid_Load_DB.AllowUserToOrderColumns = True
        Me.Grid_Load_DB.AllowUserToResizeColumns = False
        Me.Grid_Load_DB.AllowUserToResizeRows = False
        Me.Grid_Load_DB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid_Load_DB.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.Grid_Load_DB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid_Load_DB.Location = New System.Drawing.Point(6, 277)
        Me.Grid_Load_DB.Name = "Grid_Load_DB"
        Me.Grid_Load_DB.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.Grid_Load_DB.RowHeadersVisible = False
        Me.Grid_Load_DB.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Grid_Load_DB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grid_Load_DB.Size = New System.Drawing.Size(1307, 374)
        Me.Grid_Load_DB.TabIndex = 0
        '
        'Btn_open_file
        '
        Me.Btn_open_file.Location = New System.Drawing.Point(663, 5)
        Me.Btn_open_file.Name = "Btn_open_file"
        Me.Btn_open_file.Size = New System.Drawing.Size(75, 23)
        Me.Btn_open_file.TabIndex = 7
        Me.Btn_open_file.Text = "Открыть"
        Me.Btn_open_file.UseVisualStyleBackColor = True
        '
        'Btn_vibor_file
        '
        Me.Btn_vibor_file.Location = New System.Drawing.Point(582, 5)
        Me.Btn_vibor_file.Name = "Btn_vibor_file"
        Me.Btn_vibor_file.Size = New System.Drawing.Size(75, 23)
        Me.Btn_vibor_file.TabIndex = 8
        Me.Btn_vibor_file.Text = "Выбрать"
        Me.Btn_vibor_file.UseVisualStyleBackColor = True
        '
        'File_name
        '
        Me.File_name.Location = New System.Drawing.Point(126, 7)
        Me.File_name.Name = "File_name"
        Me.File_name.Size = New System.Drawing.Size(450, 20)
        Me.File_name.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(51, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Файл прайс"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(48, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(327, 23)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Загрузить в промежуточную таблицу выбранный диапазон"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(595, 10)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(185, 23)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Убрать выделенные столбцы"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Производитель"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(105, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Артикул"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(205, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Описание"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Red
        Me.Button5.Location = New System.Drawing.Point(45, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(128, 26)
        Me.Button5.TabIndex = 16
        Me.Button5.Text = "Загрузить в БД"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(305, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Тариф"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(405, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Ед. тарифа"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(505, 113)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Скидка"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(605, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Валюта"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(705, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Мин. партия"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(805, 113)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Ед. изм."
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(905, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 13)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Срок поставки"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(1005, 113)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Дата цены"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(1105, 113)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(95, 13)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Тип ресурса"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(786, 10)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(174, 23)
        Me.Button6.TabIndex = 26
        Me.Button6.Text = "Убрать выделенные строки"
        Me.Button6.UseVisualStyleBackColor = True
        '
        't_descr
        '
        Me.t_descr.Location = New System.Drawing.Point(205, 129)
        Me.t_descr.Name = "t_descr"
        Me.t_descr.Size = New System.Drawing.Size(95, 20)
        Me.t_descr.TabIndex = 28
        '
        't_tarif
        '
        Me.t_tarif.Location = New System.Drawing.Point(305, 129)
        Me.t_tarif.Name = "t_tarif"
        Me.t_tarif.Size = New System.Drawing.Size(95, 20)
        Me.t_tarif.TabIndex = 29
        '
        't_skidka
        '
        Me.t_skidka.Location = New System.Drawing.Point(505, 130)
        Me.t_skidka.Name = "t_skidka"
        Me.t_skidka.Size = New System.Drawing.Size(95, 20)
        Me.t_skidka.TabIndex = 31
        '
        't_ed_tar
        '
        Me.t_ed_tar.Location = New System.Drawing.Point(405, 130)
        Me.t_ed_tar.Name = "t_ed_tar"
        Me.t_ed_tar.Size = New System.Drawing.Size(95, 20)
        Me.t_ed_tar.TabIndex = 30
        '
        't_data_price
        '
        Me.t_data_price.Location = New System.Drawing.Point(1005, 131)
        Me.t_data_price.Name = "t_data_price"
        Me.t_data_price.Size = New System.Drawing.Size(95, 20)
        Me.t_data_price.TabIndex = 36
        '
        't_srok_post
        '
        Me.t_srok_post.Location = New System.Drawing.Point(905, 130)
        Me.t_srok_post.Name = "t_srok_post"
        Me.t_srok_post.Size = New System.Drawing.Size(95, 20)
        Me.t_srok_post.TabIndex = 35
        '
        't_ed_izm
        '
        Me.t_ed_izm.Location = New System.Drawing.Point(805, 130)
        Me.t_ed_izm.Name = "t_ed_izm"
        Me.t_ed_izm.Size = New System.Drawing.Size(95, 20)
        Me.t_ed_izm.TabIndex = 34
        '
        't_min_part
        '
        Me.t_min_part.Location = New System.Drawing.Point(705, 130)
        Me.t_min_part.Name = "t_min_part"
        Me.t_min_part.Size = New System.Drawing.Size(95, 20)
        Me.t_min_part.TabIndex = 33
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(113, 67)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(228, 23)
        Me.Button7.TabIndex = 38
        Me.Button7.Text = "Заполнить пустые ячейки данными"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Enabled = False
        Me.Button8.Location = New System.Drawing.Point(966, 10)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(127, 23)
        Me.Button8.TabIndex = 39
        Me.Button8.Text = "Добавить столбец"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Lab_result
        '
        Me.Lab_result.AutoSize = True
        Me.Lab_result.Location = New System.Drawing.Point(42, 40)
        Me.Lab_result.Name = "Lab_result"
        Me.Lab_result.Size = New System.Drawing.Size(180, 13)
        Me.Lab_result.TabIndex = 41
        Me.Lab_result.Text = "Подготовте данные для загрузки."
        '
        't_art
        '
        Me.t_art.Enabled = False
        Me.t_art.Location = New System.Drawing.Point(105, 129)
        Me.t_art.Name = "t_art"
        Me.t_art.Size = New System.Drawing.Size(95, 20)
        Me.t_art.TabIndex = 27
        '
        't_val
        '
        Me.t_val.FormattingEnabled = True
        Me.t_val.Location = New System.Drawing.Point(606, 130)
        Me.t_val.Name = "t_val"
        Me.t_val.Size = New System.Drawing.Size(95, 21)
        Me.t_val.TabIndex = 42
        '
        't_tip_res
        '
        Me.t_tip_res.FormattingEnabled = True
        Me.t_tip_res.Location = New System.Drawing.Point(1105, 131)
        Me.t_tip_res.Name = "t_tip_res"
        Me.t_tip_res.Size = New System.Drawing.Size(95, 21)
        Me.t_tip_res.TabIndex = 43
        '
        'But_clear_ed_tar
        '
        Me.But_clear_ed_tar.Location = New System.Drawing.Point(407, 59)
        Me.But_clear_ed_tar.Name = "But_clear_ed_tar"
        Me.But_clear_ed_tar.Size = New System.Drawing.Size(64, 41)
        Me.But_clear_ed_tar.TabIndex = 44
        Me.But_clear_ed_tar.Text = "Очистить столбец"
        Me.But_clear_ed_tar.UseVisualStyleBackColor = True
        '
        'But_clear_skidka
        '
        Me.But_clear_skidka.Location = New System.Drawing.Point(507, 59)
        Me.But_clear_skidka.Name = "But_clear_skidka"
        Me.But_clear_skidka.Size = New System.Drawing.Size(64, 41)
        Me.But_clear_skidka.TabIndex = 45
        Me.But_clear_skidka.Text = "Очистить столбец"
        Me.But_clear_skidka.UseVisualStyleBackColor = True
        '
        'But_clear_val
        '
        Me.But_clear_val.Location = New System.Drawing.Point(608, 59)
        Me.But_clear_val.Name = "But_clear_val"
        Me.But_clear_val.Size = New System.Drawing.Size(64, 41)
        Me.But_clear_val.TabIndex = 46
        Me.But_clear_val.Text = "Очистить столбец"
        Me.But_clear_val.UseVisualStyleBackColor = True
        '
        'But_clear_min_part
        '
        Me.But_clear_min_part.Location = New System.Drawing.Point(707, 59)
        Me.But_clear_min_part.Name = "But_clear_min_part"
        Me.But_clear_min_part.Size = New System.Drawing.Size(64, 41)
        Me.But_clear_min_part.TabIndex = 47
        Me.But_clear_min_part.Text = "Очистить столбец"
        Me.But_clear_min_part.UseVisualStyleBackColor = True
        '
        'But_clear_ed_izm
        '
        Me.But_clear_ed_izm.Location = New System.Drawing.Point(807, 59)
        Me.But_clear_ed_izm.Name = "But_clear_ed_izm"
        Me.But_clear_ed_izm.Size = New System.Drawing.Size(64, 41)
        Me.But_clear_ed_izm.TabIndex = 48
        Me.But_clear_ed_izm.Text = "Очистить столбец"
        Me.But_clear_ed_izm.UseVisualStyleBackColor = True
        '
        'But_clear_srok_post
        '
        Me.But_clear_srok_post.Location = New System.Drawing.Point(907, 59)
        Me.But_clear_srok_post.Name = "But_clear_srok_post"
        Me.But_clear_srok_post.Size = New System.Drawing.Size(64, 41)
        Me.But_clear_srok_post.TabIndex = 49
        Me.But_clear_srok_post.Text = "Очистить столбец"
        Me.But_clear_srok_post.UseVisualStyleBackColor = True
        '
        'But_clear_data_price
        '
        Me.But_clear_data_price.Location = New System.Drawing.Point(1007, 59)
        Me.But_clear_data_price.Name = "But_clear_data_price"
        Me.But_clear_data_price.Size = New System.Drawing.Size(64, 41)
        Me.But_clear_data_price.TabIndex = 50
        Me.But_clear_data_price.Text = "Очистить столбец"
        Me.But_clear_data_price.UseVisualStyleBackColor = True
        '
        'But_clear_tip_res
        '
        Me.But_clear_tip_res.Location = New System.Drawing.Point(1107, 59)
        Me.But_clear_tip_res.Name = "But_clear_tip_res"
        Me.But_clear_tip_res.Size = New System.Drawing.Size(64, 41)
        Me.But_clear_tip_res.TabIndex = 51
        Me.But_clear_tip_res.Text = "Очистить столбец"
        Me.But_clear_tip_res.UseVisualStyleBackColor = True
        '
        'But_clear_sup
        '
        Me.But_clear_sup.Location = New System.Drawing.Point(5, 60)
        Me.But_clear_sup.Name = "But_clear_sup"
        Me.But_clear_sup.Size = New System.Drawing.Size(64, 41)
        Me.But_clear_sup.TabIndex = 52
        Me.But_clear_sup.Text = "Очистить столбец"
        Me.But_clear_sup.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Файлы MS Excel (*.xlsx;*.xls;*.csv)|*.xlsx;*.xls;*.csv|All files (*.*)|*.*"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.File_name)
        Me.Panel1.Controls.Add(Me.Btn_open_file)
        Me.Panel1.Controls.Add(Me.Btn_vibor_file)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(747, 35)
        Me.Panel1.TabIndex = 53
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(11, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(51, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(293, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Выделите в открывшемся прайсе данные для загрузки."
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(6, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(384, 58)
        Me.Panel2.TabIndex = 55
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(11, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 16)
        Me.Label16.TabIndex = 58
        Me.Label16.Text = "2"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.t_sup)
        Me.Panel3.Controls.Add(Me.t_hyperlink)
        Me.Panel3.Controls.Add(Me.But_clear_hyperlink)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.But_clear_sup)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.But_clear_tip_res)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.But_clear_data_price)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.But_clear_srok_post)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.But_clear_ed_izm)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.But_clear_min_part)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.But_clear_val)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.But_clear_skidka)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.But_clear_ed_tar)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.t_tip_res)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.t_val)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Button8)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.t_art)
        Me.Panel3.Controls.Add(Me.t_data_price)
        Me.Panel3.Controls.Add(Me.t_descr)
        Me.Panel3.Controls.Add(Me.t_srok_post)
        Me.Panel3.Controls.Add(Me.t_tarif)
        Me.Panel3.Controls.Add(Me.t_ed_izm)
        Me.Panel3.Controls.Add(Me.t_ed_tar)
        Me.Panel3.Controls.Add(Me.t_min_part)
        Me.Panel3.Controls.Add(Me.t_skidka)
        Me.Panel3.Location = New System.Drawing.Point(6, 116)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1307, 155)
        Me.Panel3.TabIndex = 56
        '
        't_sup
        '
        Me.t_sup.FormattingEnabled = True
        Me.t_sup.Location = New System.Drawing.Point(5, 129)
        Me.t_sup.Name = "t_sup"
        Me.t_sup.Size = New System.Drawing.Size(95, 21)
        Me.t_sup.TabIndex = 58
        '
        't_hyperlink
        '
        Me.t_hyperlink.Location = New System.Drawing.Point(1205, 131)
        Me.t_hyperlink.Name = "t_hyperlink"
        Me.t_hyperlink.Size = New System.Drawing.Size(95, 20)
        Me.t_hyperlink.TabIndex = 63
        '
        'But_clear_hyperlink
        '
        Me.But_clear_hyperlink.Location = New System.Drawing.Point(1207, 59)
        Me.But_clear_hyperlink.Name = "But_clear_hyperlink"
        Me.But_clear_hyperlink.Size = New System.Drawing.Size(64, 41)
        Me.But_clear_hyperlink.TabIndex = 62
        Me.But_clear_hyperlink.Text = "Очистить столбец"
        Me.But_clear_hyperlink.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(1205, 113)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 13)
        Me.Label20.TabIndex = 60
        Me.Label20.Text = "Гиперссылка"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(11, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 16)
        Me.Label17.TabIndex = 59
        Me.Label17.Text = "3"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(51, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(505, 13)
        Me.Label18.TabIndex = 58
        Me.Label18.Text = "Подготовте данные. Перетащите столбцы так, чтобы их наименование соответствовало " & _
    "данным."
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.strok)
        Me.Panel4.Controls.Add(Me.ProgressBar1)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.Button5)
        Me.Panel4.Controls.Add(Me.Lab_result)
        Me.Panel4.Location = New System.Drawing.Point(793, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(307, 104)
        Me.Panel4.TabIndex = 57
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 75)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(299, 23)
        Me.ProgressBar1.TabIndex = 61
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(15, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 16)
        Me.Label19.TabIndex = 60
        Me.Label19.Text = "4"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 1)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1327, 683)
        Me.TabControl1.TabIndex = 58
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.bez_skidki)
        Me.TabPage1.Controls.Add(Me.fon_rejim)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.Grid_Load_DB)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1319, 657)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Загрузка"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'fon_rejim
        '
        Me.fon_rejim.AutoSize = True
        Me.fon_rejim.Location = New System.Drawing.Point(1115, 11)
        Me.fon_rejim.Name = "fon_rejim"
        Me.fon_rejim.Size = New System.Drawing.Size(175, 17)
        Me.fon_rejim.TabIndex = 58
        Me.fon_rejim.Text = "Фоновый режим добавления"
        Me.fon_rejim.UseVisualStyleBackColor = True
        Me.fon_rejim.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Btn_clear_filtr_delete)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Controls.Add(Me.ProgressBar_delete)
        Me.TabPage2.Controls.Add(Me.Lab_delete_vsego)
        Me.TabPage2.Controls.Add(Me.Btn_delete)
        Me.TabPage2.Controls.Add(Me.Lab_delete_status)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.Grid_Delete)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1319, 657)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Удаление"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Btn_clear_filtr_delete
        '
        Me.Btn_clear_filtr_delete.Location = New System.Drawing.Point(210, 174)
        Me.Btn_clear_filtr_delete.Name = "Btn_clear_filtr_delete"
        Me.Btn_clear_filtr_delete.Size = New System.Drawing.Size(159, 23)
        Me.Btn_clear_filtr_delete.TabIndex = 99
        Me.Btn_clear_filtr_delete.Text = "Очистить фильтры"
        Me.Btn_clear_filtr_delete.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label34)
        Me.Panel5.Controls.Add(Me.Label22)
        Me.Panel5.Controls.Add(Me.d_skidka)
        Me.Panel5.Controls.Add(Me.d_min_part)
        Me.Panel5.Controls.Add(Me.d_sup)
        Me.Panel5.Controls.Add(Me.d_ed_tarif)
        Me.Panel5.Controls.Add(Me.d_ed_izm)
        Me.Panel5.Controls.Add(Me.d_tarif)
        Me.Panel5.Controls.Add(Me.d_srok_post)
        Me.Panel5.Controls.Add(Me.d_descr)
        Me.Panel5.Controls.Add(Me.d_hyperlink)
        Me.Panel5.Controls.Add(Me.d_data_ceni)
        Me.Panel5.Controls.Add(Me.Label21)
        Me.Panel5.Controls.Add(Me.d_art)
        Me.Panel5.Controls.Add(Me.Label33)
        Me.Panel5.Controls.Add(Me.Label23)
        Me.Panel5.Controls.Add(Me.Label32)
        Me.Panel5.Controls.Add(Me.Label24)
        Me.Panel5.Controls.Add(Me.d_valuta)
        Me.Panel5.Controls.Add(Me.Label25)
        Me.Panel5.Controls.Add(Me.Label31)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.d_tip_res)
        Me.Panel5.Controls.Add(Me.Label27)
        Me.Panel5.Controls.Add(Me.Label30)
        Me.Panel5.Controls.Add(Me.Label28)
        Me.Panel5.Controls.Add(Me.Label29)
        Me.Panel5.Location = New System.Drawing.Point(6, 79)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1307, 88)
        Me.Panel5.TabIndex = 98
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(3, 4)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(248, 25)
        Me.Label34.TabIndex = 96
        Me.Label34.Text = "Фильтры для поиска в БД"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(3, 43)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(95, 13)
        Me.Label22.TabIndex = 65
        Me.Label22.Text = "Производитель"
        '
        'd_skidka
        '
        Me.d_skidka.Location = New System.Drawing.Point(503, 60)
        Me.d_skidka.Name = "d_skidka"
        Me.d_skidka.Size = New System.Drawing.Size(95, 20)
        Me.d_skidka.TabIndex = 81
        '
        'd_min_part
        '
        Me.d_min_part.Location = New System.Drawing.Point(703, 60)
        Me.d_min_part.Name = "d_min_part"
        Me.d_min_part.Size = New System.Drawing.Size(95, 20)
        Me.d_min_part.TabIndex = 82
        '
        'd_sup
        '
        Me.d_sup.FormattingEnabled = True
        Me.d_sup.Location = New System.Drawing.Point(2, 58)
        Me.d_sup.Name = "d_sup"
        Me.d_sup.Size = New System.Drawing.Size(95, 21)
        Me.d_sup.TabIndex = 95
        '
        'd_ed_tarif
        '
        Me.d_ed_tarif.Location = New System.Drawing.Point(403, 60)
        Me.d_ed_tarif.Name = "d_ed_tarif"
        Me.d_ed_tarif.Size = New System.Drawing.Size(95, 20)
        Me.d_ed_tarif.TabIndex = 80
        '
        'd_ed_izm
        '
        Me.d_ed_izm.Location = New System.Drawing.Point(803, 60)
        Me.d_ed_izm.Name = "d_ed_izm"
        Me.d_ed_izm.Size = New System.Drawing.Size(95, 20)
        Me.d_ed_izm.TabIndex = 83
        '
        'd_tarif
        '
        Me.d_tarif.Location = New System.Drawing.Point(303, 59)
        Me.d_tarif.Name = "d_tarif"
        Me.d_tarif.Size = New System.Drawing.Size(95, 20)
        Me.d_tarif.TabIndex = 79
        '
        'd_srok_post
        '
        Me.d_srok_post.Location = New System.Drawing.Point(903, 60)
        Me.d_srok_post.Name = "d_srok_post"
        Me.d_srok_post.Size = New System.Drawing.Size(95, 20)
        Me.d_srok_post.TabIndex = 84
        '
        'd_descr
        '
        Me.d_descr.Location = New System.Drawing.Point(203, 59)
        Me.d_descr.Name = "d_descr"
        Me.d_descr.Size = New System.Drawing.Size(95, 20)
        Me.d_descr.TabIndex = 78
        '
        'd_hyperlink
        '
        Me.d_hyperlink.Location = New System.Drawing.Point(1203, 61)
        Me.d_hyperlink.Name = "d_hyperlink"
        Me.d_hyperlink.Size = New System.Drawing.Size(95, 20)
        Me.d_hyperlink.TabIndex = 89
        '
        'd_data_ceni
        '
        Me.d_data_ceni.Location = New System.Drawing.Point(1003, 61)
        Me.d_data_ceni.Name = "d_data_ceni"
        Me.d_data_ceni.Size = New System.Drawing.Size(95, 20)
        Me.d_data_ceni.TabIndex = 85
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(1203, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 13)
        Me.Label21.TabIndex = 88
        Me.Label21.Text = "Гиперссылка"
        '
        'd_art
        '
        Me.d_art.Location = New System.Drawing.Point(103, 59)
        Me.d_art.Name = "d_art"
        Me.d_art.Size = New System.Drawing.Size(95, 20)
        Me.d_art.TabIndex = 77
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(1103, 43)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(95, 13)
        Me.Label33.TabIndex = 76
        Me.Label33.Text = "Тип ресурса"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(103, 43)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(95, 13)
        Me.Label23.TabIndex = 66
        Me.Label23.Text = "Артикул"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(1003, 43)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(95, 13)
        Me.Label32.TabIndex = 75
        Me.Label32.Text = "Дата цены"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(203, 43)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(95, 13)
        Me.Label24.TabIndex = 67
        Me.Label24.Text = "Описание"
        '
        'd_valuta
        '
        Me.d_valuta.FormattingEnabled = True
        Me.d_valuta.Location = New System.Drawing.Point(604, 60)
        Me.d_valuta.Name = "d_valuta"
        Me.d_valuta.Size = New System.Drawing.Size(95, 21)
        Me.d_valuta.TabIndex = 86
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(303, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(95, 13)
        Me.Label25.TabIndex = 68
        Me.Label25.Text = "Тариф"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(903, 43)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(95, 13)
        Me.Label31.TabIndex = 74
        Me.Label31.Text = "Срок поставки"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(403, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(95, 13)
        Me.Label26.TabIndex = 69
        Me.Label26.Text = "Ед. тарифа"
        '
        'd_tip_res
        '
        Me.d_tip_res.FormattingEnabled = True
        Me.d_tip_res.Location = New System.Drawing.Point(1103, 61)
        Me.d_tip_res.Name = "d_tip_res"
        Me.d_tip_res.Size = New System.Drawing.Size(95, 21)
        Me.d_tip_res.TabIndex = 87
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(503, 43)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(95, 13)
        Me.Label27.TabIndex = 70
        Me.Label27.Text = "Скидка"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(803, 43)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(95, 13)
        Me.Label30.TabIndex = 73
        Me.Label30.Text = "Ед. изм."
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(603, 43)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(95, 13)
        Me.Label28.TabIndex = 71
        Me.Label28.Text = "Валюта"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(703, 43)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(95, 13)
        Me.Label29.TabIndex = 72
        Me.Label29.Text = "Мин. партия"
        '
        'ProgressBar_delete
        '
        Me.ProgressBar_delete.Location = New System.Drawing.Point(706, 12)
        Me.ProgressBar_delete.Name = "ProgressBar_delete"
        Me.ProgressBar_delete.Size = New System.Drawing.Size(607, 23)
        Me.ProgressBar_delete.TabIndex = 97
        '
        'Lab_delete_vsego
        '
        Me.Lab_delete_vsego.AutoSize = True
        Me.Lab_delete_vsego.Location = New System.Drawing.Point(10, 36)
        Me.Lab_delete_vsego.Name = "Lab_delete_vsego"
        Me.Lab_delete_vsego.Size = New System.Drawing.Size(68, 13)
        Me.Lab_delete_vsego.TabIndex = 96
        Me.Lab_delete_vsego.Text = "Всего в БД:"
        '
        'Btn_delete
        '
        Me.Btn_delete.Location = New System.Drawing.Point(486, 12)
        Me.Btn_delete.Name = "Btn_delete"
        Me.Btn_delete.Size = New System.Drawing.Size(184, 23)
        Me.Btn_delete.TabIndex = 93
        Me.Btn_delete.Text = "Удалить выбранные позиции"
        Me.Btn_delete.UseVisualStyleBackColor = True
        '
        'Lab_delete_status
        '
        Me.Lab_delete_status.AutoSize = True
        Me.Lab_delete_status.Location = New System.Drawing.Point(10, 12)
        Me.Lab_delete_status.Name = "Lab_delete_status"
        Me.Lab_delete_status.Size = New System.Drawing.Size(163, 13)
        Me.Lab_delete_status.TabIndex = 92
        Me.Lab_delete_status.Text = "Всего найдено по фильтрам: 0"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 173)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(159, 23)
        Me.Button1.TabIndex = 91
        Me.Button1.Text = "Найти по фильтрам"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Grid_Delete
        '
        Me.Grid_Delete.AllowUserToAddRows = False
        Me.Grid_Delete.AllowUserToDeleteRows = False
        Me.Grid_Delete.AllowUserToResizeColumns = False
        Me.Grid_Delete.AllowUserToResizeRows = False
        Me.Grid_Delete.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid_Delete.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.Grid_Delete.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid_Delete.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid_Delete.Location = New System.Drawing.Point(6, 203)
        Me.Grid_Delete.Name = "Grid_Delete"
        Me.Grid_Delete.ReadOnly = True
        Me.Grid_Delete.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.Grid_Delete.RowHeadersVisible = False
        Me.Grid_Delete.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Grid_Delete.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_Delete.Size = New System.Drawing.Size(1307, 448)
        Me.Grid_Delete.TabIndex = 90
        '
        'bez_skidki
        '
        Me.bez_skidki.AutoSize = True
        Me.bez_skidki.Location = New System.Drawing.Point(1115, 35)
        Me.bez_skidki.Name = "bez_skidki"
        Me.bez_skidki.Size = New System.Drawing.Size(147, 17)
        Me.bez_skidki.TabIndex = 59
        Me.bez_skidki.Text = "Без обновления скидок"
        Me.bez_skidki.UseVisualStyleBackColor = True
        '
        'strok
        '
        Me.strok.AutoSize = True
        Me.strok.Location = New System.Drawing.Point(215, 10)
        Me.strok.Name = "strok"
        Me.strok.Size = New System.Drawing.Size(49, 13)
        Me.strok.TabIndex = 62
        Me.strok.Text = "Строк: 0"
        '
        'Form_Load_DB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1330, 686)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_Load_DB"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Редактор БД"
        CType(Me.Grid_Load_DB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.Grid_Delete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grid_Load_DB As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_open_file As System.Windows.Forms.Button
    Friend WithEvents Btn_vibor_file As System.Windows.Forms.Button
    Friend WithEvents File_name As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents t_descr As System.Windows.Forms.TextBox
    Friend WithEvents t_tarif As System.Windows.Forms.TextBox
    Friend WithEvents t_skidka As System.Windows.Forms.TextBox
    Friend WithEvents t_ed_tar As System.Windows.Forms.TextBox
    Friend WithEvents t_data_price As System.Windows.Forms.TextBox
    Friend WithEvents t_srok_post As System.Windows.Forms.TextBox
    Friend WithEvents t_ed_izm As System.Windows.Forms.TextBox
    Friend WithEvents t_min_part As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Lab_result As System.Windows.Forms.Label
    Friend WithEvents t_art As System.Windows.Forms.TextBox
    Friend WithEvents t_val As System.Windows.Forms.ComboBox
    Friend WithEvents t_tip_res As System.Windows.Forms.ComboBox
    Friend WithEvents But_clear_ed_tar As System.Windows.Forms.Button
    Friend WithEvents But_clear_skidka As System.Windows.Forms.Button
    Friend WithEvents But_clear_val As System.Windows.Forms.Button
    Friend WithEvents But_clear_min_part As System.Windows.Forms.Button
    Friend WithEvents But_clear_ed_izm As System.Windows.Forms.Button
    Friend WithEvents But_clear_srok_post As System.Windows.Forms.Button
    Friend WithEvents But_clear_data_price As System.Windows.Forms.Button
    Friend WithEvents But_clear_tip_res As System.Windows.Forms.Button
    Friend WithEvents But_clear_sup As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents t_hyperlink As System.Windows.Forms.TextBox
    Friend WithEvents But_clear_hyperlink As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Grid_Delete As System.Windows.Forms.DataGridView
    Friend WithEvents d_hyperlink As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents d_tip_res As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents d_valuta As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents d_art As System.Windows.Forms.TextBox
    Friend WithEvents d_data_ceni As System.Windows.Forms.TextBox
    Friend WithEvents d_descr As System.Windows.Forms.TextBox
    Friend WithEvents d_srok_post As System.Windows.Forms.TextBox
    Friend WithEvents d_tarif As System.Windows.Forms.TextBox
    Friend WithEvents d_ed_izm As System.Windows.Forms.TextBox
    Friend WithEvents d_ed_tarif As System.Windows.Forms.TextBox
    Friend WithEvents d_min_part As System.Windows.Forms.TextBox
    Friend WithEvents d_skidka As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Lab_delete_status As System.Windows.Forms.Label
    Friend WithEvents Btn_delete As System.Windows.Forms.Button
    Friend WithEvents d_sup As System.Windows.Forms.ComboBox
    Friend WithEvents Lab_delete_vsego As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_delete As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Btn_clear_filtr_delete As System.Windows.Forms.Button
    Friend WithEvents t_sup As System.Windows.Forms.ComboBox
    Friend WithEvents fon_rejim As System.Windows.Forms.CheckBox
    Friend WithEvents bez_skidki As System.Windows.Forms.CheckBox
    Friend WithEvents strok As System.Windows.Forms.Label
End Class
