Partial Class DalroZo
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    'Component overrides dispose method for this Ribbon class.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try 'Обязательно 
            If disposing AndAlso (Not (Me.components) Is Nothing) Then
                Me.components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        '
        'Required for Windows.Forms Class Composition Designer support
        '
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'This call is required by the generated designer code.
        InitializeComponent()

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DalroZo))
        Dim RibbonDropDownItemImpl1 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Dim RibbonDropDownItemImpl2 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Dim RibbonDropDownItemImpl3 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Dim RibbonDropDownItemImpl4 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Dim RibbonDropDownItemImpl5 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Me.RibDalroZo = Me.Factory.CreateRibbonTab()
        Me.Group1 = Me.Factory.CreateRibbonGroup()
        Me.Menu1 = Me.Factory.CreateRibbonMenu()
        Me.Btn_KTS_fast = Me.Factory.CreateRibbonButton()
        Me.create_KTS = Me.Factory.CreateRibbonButton()
        Me.change_KTS = Me.Factory.CreateRibbonButton()
        Me.Btn_import = Me.Factory.CreateRibbonButton()
        Me.Btn_export = Me.Factory.CreateRibbonButton()
        Me.Btn_refresh_project = Me.Factory.CreateRibbonButton()
        Me.Btn_analys = Me.Factory.CreateRibbonButton()
        Me.Button2 = Me.Factory.CreateRibbonButton()
        Me.Button1 = Me.Factory.CreateRibbonButton()
        Me.Group2 = Me.Factory.CreateRibbonGroup()
        Me.Btn_add = Me.Factory.CreateRibbonButton()
        Me.Separator3 = Me.Factory.CreateRibbonSeparator()
        Me.Btn_delete = Me.Factory.CreateRibbonButton()
        Me.Btn_change = Me.Factory.CreateRibbonButton()
        Me.BtnGroup_Move = Me.Factory.CreateRibbonButtonGroup()
        Me.Btn_move_to_left = Me.Factory.CreateRibbonButton()
        Me.Btn_move_to_right = Me.Factory.CreateRibbonButton()
        Me.Separator2 = Me.Factory.CreateRibbonSeparator()
        Me.Btn_copy = Me.Factory.CreateRibbonButton()
        Me.Btn_refresh_all = Me.Factory.CreateRibbonButton()
        Me.Btn_nacenka = Me.Factory.CreateRibbonButton()
        Me.Separator4 = Me.Factory.CreateRibbonSeparator()
        Me.vid = Me.Factory.CreateRibbonDropDown()
        Me.ButtonGroup2 = Me.Factory.CreateRibbonButtonGroup()
        Me.vid_z = Me.Factory.CreateRibbonButton()
        Me.vid_p = Me.Factory.CreateRibbonButton()
        Me.vid_zp = Me.Factory.CreateRibbonButton()
        Me.vid_all = Me.Factory.CreateRibbonButton()
        Me.ButtonGroup1 = Me.Factory.CreateRibbonButtonGroup()
        Me.vid_stat = Me.Factory.CreateRibbonButton()
        Me.Group6 = Me.Factory.CreateRibbonGroup()
        Me.Btn_KP = Me.Factory.CreateRibbonButton()
        Me.Btn_zakaz = Me.Factory.CreateRibbonButton()
        Me.Btn_gant = Me.Factory.CreateRibbonButton()
        Me.Group4 = Me.Factory.CreateRibbonGroup()
        Me.usd = Me.Factory.CreateRibbonEditBox()
        Me.eur = Me.Factory.CreateRibbonEditBox()
        Me.kurs_date = Me.Factory.CreateRibbonLabel()
        Me.Separator1 = Me.Factory.CreateRibbonSeparator()
        Me.btn_kurs_vibor_dati = Me.Factory.CreateRibbonButton()
        Me.btn_load_kurs_valut_today = Me.Factory.CreateRibbonButton()
        Me.Group7 = Me.Factory.CreateRibbonGroup()
        Me.Btn_Find = Me.Factory.CreateRibbonButton()
        Me.Group8 = Me.Factory.CreateRibbonGroup()
        Me.Btn_PuskoReg = Me.Factory.CreateRibbonButton()
        Me.Btn_enclosures = Me.Factory.CreateRibbonButton()
        Me.Btn_estimates = Me.Factory.CreateRibbonButton()
        Me.Btn_KV = Me.Factory.CreateRibbonButton()
        Me.Btn_analog = Me.Factory.CreateRibbonButton()
        Me.Group5 = Me.Factory.CreateRibbonGroup()
        Me.Menu2 = Me.Factory.CreateRibbonMenu()
        Me.BtnSettings = Me.Factory.CreateRibbonButton()
        Me.Btn_activate = Me.Factory.CreateRibbonButton()
        Me.Btn_about = Me.Factory.CreateRibbonButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.RibDalroZo.SuspendLayout()
        Me.Group1.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.BtnGroup_Move.SuspendLayout()
        Me.ButtonGroup2.SuspendLayout()
        Me.ButtonGroup1.SuspendLayout()
        Me.Group6.SuspendLayout()
        Me.Group4.SuspendLayout()
        Me.Group7.SuspendLayout()
        Me.Group8.SuspendLayout()
        Me.Group5.SuspendLayout()
        '
        'RibDalroZo
        '
        Me.RibDalroZo.Groups.Add(Me.Group1)
        Me.RibDalroZo.Groups.Add(Me.Group2)
        Me.RibDalroZo.Groups.Add(Me.Group6)
        Me.RibDalroZo.Groups.Add(Me.Group4)
        Me.RibDalroZo.Groups.Add(Me.Group7)
        Me.RibDalroZo.Groups.Add(Me.Group8)
        Me.RibDalroZo.Groups.Add(Me.Group5)
        Me.RibDalroZo.Label = "DalroZo"
        Me.RibDalroZo.Name = "RibDalroZo"
        '
        'Group1
        '
        Me.Group1.Items.Add(Me.Menu1)
        Me.Group1.Label = "Расчет"
        Me.Group1.Name = "Group1"
        '
        'Menu1
        '
        Me.Menu1.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Menu1.Enabled = False
        Me.Menu1.Image = CType(resources.GetObject("Menu1.Image"), System.Drawing.Image)
        Me.Menu1.Items.Add(Me.Btn_KTS_fast)
        Me.Menu1.Items.Add(Me.create_KTS)
        Me.Menu1.Items.Add(Me.change_KTS)
        Me.Menu1.Items.Add(Me.Btn_import)
        Me.Menu1.Items.Add(Me.Btn_export)
        Me.Menu1.Items.Add(Me.Btn_refresh_project)
        Me.Menu1.Items.Add(Me.Btn_analys)
        Me.Menu1.Items.Add(Me.Button2)
        Me.Menu1.Items.Add(Me.Button1)
        Me.Menu1.Label = "Проект"
        Me.Menu1.Name = "Menu1"
        Me.Menu1.ScreenTip = "Меню управления проектом"
        Me.Menu1.ShowImage = True
        '
        'Btn_KTS_fast
        '
        Me.Btn_KTS_fast.Image = CType(resources.GetObject("Btn_KTS_fast.Image"), System.Drawing.Image)
        Me.Btn_KTS_fast.Label = "Создать"
        Me.Btn_KTS_fast.Name = "Btn_KTS_fast"
        Me.Btn_KTS_fast.ShowImage = True
        Me.Btn_KTS_fast.SuperTip = "Создает новый проект и спецификацию из выделенных элементов"
        '
        'create_KTS
        '
        Me.create_KTS.Image = CType(resources.GetObject("create_KTS.Image"), System.Drawing.Image)
        Me.create_KTS.Label = "Создать как"
        Me.create_KTS.Name = "create_KTS"
        Me.create_KTS.ShowImage = True
        Me.create_KTS.SuperTip = "Создание нового проекта расчета коммерческого предложения в новой или текущей кни" & _
    "ге"
        '
        'change_KTS
        '
        Me.change_KTS.Enabled = False
        Me.change_KTS.Image = CType(resources.GetObject("change_KTS.Image"), System.Drawing.Image)
        Me.change_KTS.Label = "Изменить"
        Me.change_KTS.Name = "change_KTS"
        Me.change_KTS.ShowImage = True
        Me.change_KTS.SuperTip = "Изменение свойств текущего проекта"
        '
        'Btn_import
        '
        Me.Btn_import.Enabled = False
        Me.Btn_import.Image = CType(resources.GetObject("Btn_import.Image"), System.Drawing.Image)
        Me.Btn_import.Label = "Импорт"
        Me.Btn_import.Name = "Btn_import"
        Me.Btn_import.ShowImage = True
        '
        'Btn_export
        '
        Me.Btn_export.Enabled = False
        Me.Btn_export.Image = CType(resources.GetObject("Btn_export.Image"), System.Drawing.Image)
        Me.Btn_export.Label = "Экспорт"
        Me.Btn_export.Name = "Btn_export"
        Me.Btn_export.ShowImage = True
        '
        'Btn_refresh_project
        '
        Me.Btn_refresh_project.Enabled = False
        Me.Btn_refresh_project.Image = CType(resources.GetObject("Btn_refresh_project.Image"), System.Drawing.Image)
        Me.Btn_refresh_project.Label = "Обновить"
        Me.Btn_refresh_project.Name = "Btn_refresh_project"
        Me.Btn_refresh_project.ShowImage = True
        '
        'Btn_analys
        '
        Me.Btn_analys.Enabled = False
        Me.Btn_analys.Label = "Анализ"
        Me.Btn_analys.Name = "Btn_analys"
        Me.Btn_analys.ShowImage = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Label = "Сохранить версию"
        Me.Button2.Name = "Button2"
        Me.Button2.ShowImage = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Label = "Загрузить версию"
        Me.Button1.Name = "Button1"
        Me.Button1.ShowImage = True
        '
        'Group2
        '
        Me.Group2.Items.Add(Me.Btn_add)
        Me.Group2.Items.Add(Me.Separator3)
        Me.Group2.Items.Add(Me.Btn_delete)
        Me.Group2.Items.Add(Me.Btn_change)
        Me.Group2.Items.Add(Me.BtnGroup_Move)
        Me.Group2.Items.Add(Me.Separator2)
        Me.Group2.Items.Add(Me.Btn_copy)
        Me.Group2.Items.Add(Me.Btn_refresh_all)
        Me.Group2.Items.Add(Me.Btn_nacenka)
        Me.Group2.Items.Add(Me.Separator4)
        Me.Group2.Items.Add(Me.vid)
        Me.Group2.Items.Add(Me.ButtonGroup2)
        Me.Group2.Items.Add(Me.ButtonGroup1)
        Me.Group2.Label = "Редактирование"
        Me.Group2.Name = "Group2"
        '
        'Btn_add
        '
        Me.Btn_add.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Btn_add.Enabled = False
        Me.Btn_add.Image = CType(resources.GetObject("Btn_add.Image"), System.Drawing.Image)
        Me.Btn_add.Label = "Добавить спецификацию"
        Me.Btn_add.Name = "Btn_add"
        Me.Btn_add.ShowImage = True
        Me.Btn_add.SuperTip = "Добавление новой спецификации к проекту"
        '
        'Separator3
        '
        Me.Separator3.Name = "Separator3"
        '
        'Btn_delete
        '
        Me.Btn_delete.Enabled = False
        Me.Btn_delete.Image = CType(resources.GetObject("Btn_delete.Image"), System.Drawing.Image)
        Me.Btn_delete.Label = "Удалить"
        Me.Btn_delete.Name = "Btn_delete"
        Me.Btn_delete.ShowImage = True
        Me.Btn_delete.SuperTip = "Удаление текущей спецификации или нескольких спецификаций, если они выделины на л" & _
    "исте проект"
        '
        'Btn_change
        '
        Me.Btn_change.Enabled = False
        Me.Btn_change.Image = CType(resources.GetObject("Btn_change.Image"), System.Drawing.Image)
        Me.Btn_change.Label = "Изменить"
        Me.Btn_change.Name = "Btn_change"
        Me.Btn_change.ShowImage = True
        Me.Btn_change.SuperTip = "Изменение свойств текущей или выделенной на листе проект спецификации"
        '
        'BtnGroup_Move
        '
        Me.BtnGroup_Move.Items.Add(Me.Btn_move_to_left)
        Me.BtnGroup_Move.Items.Add(Me.Btn_move_to_right)
        Me.BtnGroup_Move.Name = "BtnGroup_Move"
        '
        'Btn_move_to_left
        '
        Me.Btn_move_to_left.Enabled = False
        Me.Btn_move_to_left.Image = CType(resources.GetObject("Btn_move_to_left.Image"), System.Drawing.Image)
        Me.Btn_move_to_left.Label = " "
        Me.Btn_move_to_left.Name = "Btn_move_to_left"
        Me.Btn_move_to_left.ShowImage = True
        Me.Btn_move_to_left.SuperTip = "Передвинуть спецификацию вверх (влево)"
        '
        'Btn_move_to_right
        '
        Me.Btn_move_to_right.Enabled = False
        Me.Btn_move_to_right.Image = CType(resources.GetObject("Btn_move_to_right.Image"), System.Drawing.Image)
        Me.Btn_move_to_right.Label = " "
        Me.Btn_move_to_right.Name = "Btn_move_to_right"
        Me.Btn_move_to_right.ShowImage = True
        Me.Btn_move_to_right.SuperTip = "Передвинуть спецификацию вниз (вправо)"
        '
        'Separator2
        '
        Me.Separator2.Name = "Separator2"
        '
        'Btn_copy
        '
        Me.Btn_copy.Enabled = False
        Me.Btn_copy.Image = CType(resources.GetObject("Btn_copy.Image"), System.Drawing.Image)
        Me.Btn_copy.Label = "Создать копию"
        Me.Btn_copy.Name = "Btn_copy"
        Me.Btn_copy.ShowImage = True
        Me.Btn_copy.SuperTip = "Создает копию текущей или выделенной на листе проект спецификации"
        '
        'Btn_refresh_all
        '
        Me.Btn_refresh_all.Enabled = False
        Me.Btn_refresh_all.Image = CType(resources.GetObject("Btn_refresh_all.Image"), System.Drawing.Image)
        Me.Btn_refresh_all.Label = "Обновить"
        Me.Btn_refresh_all.Name = "Btn_refresh_all"
        Me.Btn_refresh_all.ShowImage = True
        Me.Btn_refresh_all.SuperTip = "Открывает окно обновления спецификаций"
        '
        'Btn_nacenka
        '
        Me.Btn_nacenka.Enabled = False
        Me.Btn_nacenka.Image = CType(resources.GetObject("Btn_nacenka.Image"), System.Drawing.Image)
        Me.Btn_nacenka.Label = "Наценки"
        Me.Btn_nacenka.Name = "Btn_nacenka"
        Me.Btn_nacenka.ShowImage = True
        Me.Btn_nacenka.SuperTip = "Открывает окно управления наценкой"
        '
        'Separator4
        '
        Me.Separator4.Name = "Separator4"
        '
        'vid
        '
        Me.vid.Enabled = False
        RibbonDropDownItemImpl1.Label = "Закуп"
        RibbonDropDownItemImpl2.Label = "Продажа"
        RibbonDropDownItemImpl3.Label = "Закуп-Продажа"
        RibbonDropDownItemImpl4.Label = "Статус"
        RibbonDropDownItemImpl5.Label = "Показать всё"
        Me.vid.Items.Add(RibbonDropDownItemImpl1)
        Me.vid.Items.Add(RibbonDropDownItemImpl2)
        Me.vid.Items.Add(RibbonDropDownItemImpl3)
        Me.vid.Items.Add(RibbonDropDownItemImpl4)
        Me.vid.Items.Add(RibbonDropDownItemImpl5)
        Me.vid.Label = " "
        Me.vid.Name = "vid"
        Me.vid.ShowLabel = False
        Me.vid.SuperTip = "Измение вида отображения данных"
        '
        'ButtonGroup2
        '
        Me.ButtonGroup2.Items.Add(Me.vid_z)
        Me.ButtonGroup2.Items.Add(Me.vid_p)
        Me.ButtonGroup2.Items.Add(Me.vid_zp)
        Me.ButtonGroup2.Items.Add(Me.vid_all)
        Me.ButtonGroup2.Name = "ButtonGroup2"
        '
        'vid_z
        '
        Me.vid_z.Enabled = False
        Me.vid_z.Image = CType(resources.GetObject("vid_z.Image"), System.Drawing.Image)
        Me.vid_z.Label = "З"
        Me.vid_z.Name = "vid_z"
        Me.vid_z.ScreenTip = "Закуп"
        Me.vid_z.ShowImage = True
        Me.vid_z.ShowLabel = False
        Me.vid_z.SuperTip = "Отображает столбцы данных с закупочными ценами"
        '
        'vid_p
        '
        Me.vid_p.Enabled = False
        Me.vid_p.Image = CType(resources.GetObject("vid_p.Image"), System.Drawing.Image)
        Me.vid_p.Label = "П"
        Me.vid_p.Name = "vid_p"
        Me.vid_p.ScreenTip = "Продажа"
        Me.vid_p.ShowImage = True
        Me.vid_p.ShowLabel = False
        Me.vid_p.SuperTip = "Отображает столбцы данных с ценами продажи"
        '
        'vid_zp
        '
        Me.vid_zp.Enabled = False
        Me.vid_zp.Image = CType(resources.GetObject("vid_zp.Image"), System.Drawing.Image)
        Me.vid_zp.Label = "ЗП"
        Me.vid_zp.Name = "vid_zp"
        Me.vid_zp.ScreenTip = "Закуп-Продажа"
        Me.vid_zp.ShowImage = True
        Me.vid_zp.ShowLabel = False
        Me.vid_zp.SuperTip = "Отображает столбцы с данными для закупа и продажи"
        '
        'vid_all
        '
        Me.vid_all.Enabled = False
        Me.vid_all.Image = CType(resources.GetObject("vid_all.Image"), System.Drawing.Image)
        Me.vid_all.Label = "Всё"
        Me.vid_all.Name = "vid_all"
        Me.vid_all.ScreenTip = "Показать всё"
        Me.vid_all.ShowImage = True
        Me.vid_all.ShowLabel = False
        Me.vid_all.SuperTip = "Отображает все столбцы с данными"
        '
        'ButtonGroup1
        '
        Me.ButtonGroup1.Items.Add(Me.vid_stat)
        Me.ButtonGroup1.Name = "ButtonGroup1"
        '
        'vid_stat
        '
        Me.vid_stat.Enabled = False
        Me.vid_stat.Image = CType(resources.GetObject("vid_stat.Image"), System.Drawing.Image)
        Me.vid_stat.Label = "З"
        Me.vid_stat.Name = "vid_stat"
        Me.vid_stat.ScreenTip = "Статус"
        Me.vid_stat.ShowImage = True
        Me.vid_stat.ShowLabel = False
        Me.vid_stat.SuperTip = "Отображает столбцы данных о статусе"
        '
        'Group6
        '
        Me.Group6.Items.Add(Me.Btn_KP)
        Me.Group6.Items.Add(Me.Btn_zakaz)
        Me.Group6.Items.Add(Me.Btn_gant)
        Me.Group6.Label = "Отчеты"
        Me.Group6.Name = "Group6"
        '
        'Btn_KP
        '
        Me.Btn_KP.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Btn_KP.Enabled = False
        Me.Btn_KP.Image = CType(resources.GetObject("Btn_KP.Image"), System.Drawing.Image)
        Me.Btn_KP.Label = "КП"
        Me.Btn_KP.Name = "Btn_KP"
        Me.Btn_KP.ScreenTip = "Коммерческое предложение"
        Me.Btn_KP.ShowImage = True
        Me.Btn_KP.SuperTip = "Открывает окно формирования коммерческого предложения"
        '
        'Btn_zakaz
        '
        Me.Btn_zakaz.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Btn_zakaz.Enabled = False
        Me.Btn_zakaz.Image = CType(resources.GetObject("Btn_zakaz.Image"), System.Drawing.Image)
        Me.Btn_zakaz.Label = "Заказ"
        Me.Btn_zakaz.Name = "Btn_zakaz"
        Me.Btn_zakaz.ScreenTip = "Заказная спецификация"
        Me.Btn_zakaz.ShowImage = True
        Me.Btn_zakaz.SuperTip = "Открывает окно формирования заказной спецификации"
        '
        'Btn_gant
        '
        Me.Btn_gant.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Btn_gant.Enabled = False
        Me.Btn_gant.Image = CType(resources.GetObject("Btn_gant.Image"), System.Drawing.Image)
        Me.Btn_gant.Label = "ГАНТ"
        Me.Btn_gant.Name = "Btn_gant"
        Me.Btn_gant.ScreenTip = "Диаграмма проекта"
        Me.Btn_gant.ShowImage = True
        Me.Btn_gant.SuperTip = "Создание диаграммы проекта (диаграммы ГАНТа)"
        '
        'Group4
        '
        Me.Group4.Items.Add(Me.usd)
        Me.Group4.Items.Add(Me.eur)
        Me.Group4.Items.Add(Me.kurs_date)
        Me.Group4.Items.Add(Me.Separator1)
        Me.Group4.Items.Add(Me.btn_kurs_vibor_dati)
        Me.Group4.Items.Add(Me.btn_load_kurs_valut_today)
        Me.Group4.Label = "Курс валют"
        Me.Group4.Name = "Group4"
        '
        'usd
        '
        Me.usd.Label = "$"
        Me.usd.Name = "usd"
        Me.usd.SuperTip = "Курс доллара к рублю для текущего проекта"
        Me.usd.Text = "32,6587"
        '
        'eur
        '
        Me.eur.Label = "€"
        Me.eur.Name = "eur"
        Me.eur.SuperTip = "Курс евро к рублю для текущего проекта"
        Me.eur.Text = "45,0559"
        '
        'kurs_date
        '
        Me.kurs_date.Label = "01.01.2014"
        Me.kurs_date.Name = "kurs_date"
        Me.kurs_date.SuperTip = "Дата на которую установлен курс валют"
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        '
        'btn_kurs_vibor_dati
        '
        Me.btn_kurs_vibor_dati.Image = CType(resources.GetObject("btn_kurs_vibor_dati.Image"), System.Drawing.Image)
        Me.btn_kurs_vibor_dati.Label = "Выбрать дату"
        Me.btn_kurs_vibor_dati.Name = "btn_kurs_vibor_dati"
        Me.btn_kurs_vibor_dati.ShowImage = True
        Me.btn_kurs_vibor_dati.SuperTip = "Выбор даты для загрузки курса валют с сайта центробанка"
        '
        'btn_load_kurs_valut_today
        '
        Me.btn_load_kurs_valut_today.Image = CType(resources.GetObject("btn_load_kurs_valut_today.Image"), System.Drawing.Image)
        Me.btn_load_kurs_valut_today.Label = "Сегодня"
        Me.btn_load_kurs_valut_today.Name = "btn_load_kurs_valut_today"
        Me.btn_load_kurs_valut_today.ShowImage = True
        Me.btn_load_kurs_valut_today.SuperTip = "Загрузка текущего курса валют с сайта центробанка"
        '
        'Group7
        '
        Me.Group7.Items.Add(Me.Btn_Find)
        Me.Group7.Label = "Поиск"
        Me.Group7.Name = "Group7"
        '
        'Btn_Find
        '
        Me.Btn_Find.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Btn_Find.Enabled = False
        Me.Btn_Find.Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Label = "Найти"
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.ShowImage = True
        Me.Btn_Find.SuperTip = "Открывает окно поиска в БД"
        '
        'Group8
        '
        Me.Group8.Items.Add(Me.Btn_PuskoReg)
        Me.Group8.Items.Add(Me.Btn_enclosures)
        Me.Group8.Items.Add(Me.Btn_estimates)
        Me.Group8.Items.Add(Me.Btn_KV)
        Me.Group8.Items.Add(Me.Btn_analog)
        Me.Group8.Label = "Конфигураторы"
        Me.Group8.Name = "Group8"
        '
        'Btn_PuskoReg
        '
        Me.Btn_PuskoReg.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Btn_PuskoReg.Image = CType(resources.GetObject("Btn_PuskoReg.Image"), System.Drawing.Image)
        Me.Btn_PuskoReg.Label = "ПРА"
        Me.Btn_PuskoReg.Name = "Btn_PuskoReg"
        Me.Btn_PuskoReg.ShowImage = True
        Me.Btn_PuskoReg.SuperTip = "Запуск конфигуратора пускорегулирующей аппаратуры"
        '
        'Btn_enclosures
        '
        Me.Btn_enclosures.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Btn_enclosures.Image = CType(resources.GetObject("Btn_enclosures.Image"), System.Drawing.Image)
        Me.Btn_enclosures.Label = "Корпус"
        Me.Btn_enclosures.Name = "Btn_enclosures"
        Me.Btn_enclosures.ShowImage = True
        '
        'Btn_estimates
        '
        Me.Btn_estimates.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Btn_estimates.Image = CType(resources.GetObject("Btn_estimates.Image"), System.Drawing.Image)
        Me.Btn_estimates.Label = "Смета"
        Me.Btn_estimates.Name = "Btn_estimates"
        Me.Btn_estimates.ShowImage = True
        '
        'Btn_KV
        '
        Me.Btn_KV.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Btn_KV.Image = CType(resources.GetObject("Btn_KV.Image"), System.Drawing.Image)
        Me.Btn_KV.Label = "Расчет KV"
        Me.Btn_KV.Name = "Btn_KV"
        Me.Btn_KV.ShowImage = True
        '
        'Btn_analog
        '
        Me.Btn_analog.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Btn_analog.Enabled = False
        Me.Btn_analog.Label = "Аналог"
        Me.Btn_analog.Name = "Btn_analog"
        Me.Btn_analog.ShowImage = True
        '
        'Group5
        '
        Me.Group5.Items.Add(Me.Menu2)
        Me.Group5.Label = "Настройки"
        Me.Group5.Name = "Group5"
        '
        'Menu2
        '
        Me.Menu2.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Menu2.Image = CType(resources.GetObject("Menu2.Image"), System.Drawing.Image)
        Me.Menu2.Items.Add(Me.BtnSettings)
        Me.Menu2.Items.Add(Me.Btn_activate)
        Me.Menu2.Items.Add(Me.Btn_about)
        Me.Menu2.Label = "Настройки"
        Me.Menu2.Name = "Menu2"
        Me.Menu2.ShowImage = True
        '
        'BtnSettings
        '
        Me.BtnSettings.Image = CType(resources.GetObject("BtnSettings.Image"), System.Drawing.Image)
        Me.BtnSettings.Label = "Настройки"
        Me.BtnSettings.Name = "BtnSettings"
        Me.BtnSettings.ShowImage = True
        Me.BtnSettings.SuperTip = "Открывает окно настроек"
        '
        'Btn_activate
        '
        Me.Btn_activate.Image = CType(resources.GetObject("Btn_activate.Image"), System.Drawing.Image)
        Me.Btn_activate.Label = "Активация"
        Me.Btn_activate.Name = "Btn_activate"
        Me.Btn_activate.ShowImage = True
        Me.Btn_activate.SuperTip = "Открывает окно активации"
        '
        'Btn_about
        '
        Me.Btn_about.Image = CType(resources.GetObject("Btn_about.Image"), System.Drawing.Image)
        Me.Btn_about.Label = "О программе"
        Me.Btn_about.Name = "Btn_about"
        Me.Btn_about.ShowImage = True
        Me.Btn_about.SuperTip = "О программе"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'DalroZo
        '
        Me.Name = "DalroZo"
        Me.RibbonType = "Microsoft.Excel.Workbook"
        Me.Tabs.Add(Me.RibDalroZo)
        Me.RibDalroZo.ResumeLayout(False)
        Me.RibDalroZo.PerformLayout()
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.Group2.ResumeLayout(False)
        Me.Group2.PerformLayout()
        Me.BtnGroup_Move.ResumeLayout(False)
        Me.BtnGroup_Move.PerformLayout()
        Me.ButtonGroup2.ResumeLayout(False)
        Me.ButtonGroup2.PerformLayout()
        Me.ButtonGroup1.ResumeLayout(False)
        Me.ButtonGroup1.PerformLayout()
        Me.Group6.ResumeLayout(False)
        Me.Group6.PerformLayout()
        Me.Group4.ResumeLayout(False)
        Me.Group4.PerformLayout()
        Me.Group7.ResumeLayout(False)
        Me.Group7.PerformLayout()
        Me.Group8.ResumeLayout(False)
        Me.Group8.PerformLayout()
        Me.Group5.ResumeLayout(False)
        Me.Group5.PerformLayout()

    End Sub

    Friend WithEvents RibDalroZo As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group2 As Microsoft.Office.Tools.Ribbon.RibbonGroup
End Class
