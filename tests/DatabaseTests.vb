' J19 search, J26 connect, J27 price-list editor and the start-up DB check (S0), on price DBs made from db/price.sql.
Imports System.Globalization
Imports System.Threading
Imports DalroZo

Public Class DatabaseTests
    Private Shared ReadOnly Папка As String = IO.Path.Combine(IO.Path.GetTempPath(), "dalrozo_db") & "/"

    ' A fresh trial working with a server price DB (engineer e1, manager m1) at the given access level.
    Private Shared Function Сервер(ByVal уровень As String, ParamArray sql() As String) As String
        Thread.CurrentThread.CurrentCulture = New CultureInfo("ru-RU")
        FreshTrial()
        Dim путь = MakeDb("price", Папка & "price.mdb", {"INSERT INTO users_db (user_login, user_pass) VALUES ('engineer','e1'), ('manager','m1')"}.Concat(sql).ToArray())
        Dim s = SettingsDalroZo.Default
        s.BD_ispolzovat_local_BD = False
        s.full_path_bd = If(уровень = "нет файла", Папка & "нет.mdb", путь)
        s.AL_level = If(уровень = "нет файла", "full", уровень)
        s.AL_password = If(уровень = "limited", "e1", "m1")
        s.Save()
        Return путь
    End Function

    ' The user opens the tab pages holding the button, then clicks it.
    Friend Shared Sub Нажать(ByVal кнопка As Button)
        Dim c As Control = кнопка
        Do While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = c
            c = c.Parent
        Loop
        кнопка.PerformClick()
    End Sub

    Private Shared Function Строки(ByVal путь As String, ByVal sql As String) As List(Of String)
        Dim r As New List(Of String)
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & путь), cmd = c.CreateCommand()
            c.Open()
            cmd.CommandText = sql
            Using d = cmd.ExecuteReader()
                While d.Read()
                    r.Add(String.Join("|", Enumerable.Range(0, d.FieldCount).Select(Function(i) d(i).ToString())))
                End While
            End Using
        End Using
        Return r
    End Function

    Private Const Прайс = "INSERT INTO price (supplier, article, description, tarif, ed_tarif, ur_skidka, valuta) VALUES " &
        "('Alfa','AB123','Реле промежуточное',100,1,15,'EUR'), ('Beta','AB900','Реле времени',50,1,10,'USD'), ('Beta','XY77','Кабель',2,1,0,'RUR')"

    ' Searches FormFind (opened by Btn_Find) for the article pattern; returns the grid's rows as "article|supplier|discount".
    Private Shared Function Найти(ByVal ribbon As Global.DalroZo.DalroZo, ByVal образец As String, Optional ByVal спец As String = "") As List(Of String)
        Dim r As New List(Of String)
        Answering(Sub() ribbon.Btn_Find.PerformClick(),
            Sub(f)
                Dim ф = CType(f, FormFind)
                ф.article.Text = образец
                ф.Btn_Find.PerformClick()
                For Each row As DataGridViewRow In ф.DataGridView1.Rows
                    r.Add(row.Cells(0).Value & "|" & row.Cells(1).Value & "|" & row.Cells(6).Value)
                Next
                r.Add("поставщики: " & String.Join(",", ф.Suppliers.Items.Cast(Of Object)()) & "; спецификация " & ф.Btn_add.Enabled)
                If спец <> "" Then
                    ф.Specification.Text = спец
                    ф.DataGridView1.CurrentCell = ф.DataGridView1(0, 0)
                    ф.Btn_add.PerformClick()
                End If
                ф.Close()
            End Sub)
        Return r
    End Function

    <Fact>
    Public Sub FindByPatternAndAddToSpecification()
        Сервер("full", Прайс, "INSERT INTO suppliers (supplier) VALUES ('Alfa'), ('Beta')")
        Dim ribbon = Start()
        Assert.Equal({"AB123|Alfa|15", "AB900|Beta|10", "поставщики: Все,Alfa,Beta; спецификация False"}, Найти(ribbon, "ab*"))
        App.UserType(App.ActiveSheet, 1, 1, "X")
        App.UserSelect(App.ActiveSheet, 1, 1)
        Answering(Sub() ribbon.Btn_KTS_fast.PerformClick())
        Dim спец As String = App.ActiveSheet.Name
        Assert.Equal({"AB900|Beta|10", "поставщики: Все,Alfa,Beta; спецификация True"}, Найти(ribbon, "*9*", спец))
        Dim т = App.ActiveWorkbook.Sheets(спец).ListObjects("Tabl_" & спец)
        Assert.Equal("AB900", т.DataBodyRange(т.ListRows.Count, 1).Value)
    End Sub

    <Fact>
    Public Sub LimitedLevelShowsNoDiscount()
        Сервер("limited", Прайс)
        Dim ribbon = Start()
        Assert.Equal("AB123|Alfa|0", Найти(ribbon, "AB1*")(0))
        SettingsDalroZo.Default.AL_level = "full"
        SettingsDalroZo.Default.Save()
        Assert.Equal("AB123|Alfa|15", Найти(ribbon, "AB1*")(0))
    End Sub

    ' FormSettings (BtnSettings) → Btn_connect_BD → Form_connect_BD with login and password; returns the status and level.
    Private Shared Function Подключить(ByVal ribbon As Global.DalroZo.DalroZo, ByVal путь As String, ByVal логин As String, ByVal пароль As String) As String
        Dim r = ""
        Answering(Sub() ribbon.BtnSettings.PerformClick(),
            Sub(f)
                Dim ф = CType(f, FormSettings)
                ф.BD_local_BD.Checked = False
                Нажать(ф.Btn_connect_BD)
                r &= ф.BD_Lab_status2.Text & " " & New SettingsDalroZo().AL_level
                ф.Close()
            End Sub,
            Sub(f)
                Dim ф = CType(f, Form_connect_BD)
                ф.full_path_bd.Text = путь
                ф.login.Text = логин
                ф.pass.Text = пароль
                ф.Button3.PerformClick()
                If ф.Lab_status.ForeColor = Drawing.Color.Red Then r = ф.Lab_status.Text & ": "
                ф.Close()
            End Sub)
        Return r
    End Function

    <Fact>
    Public Sub ConnectAsEngineerGivesLimitedAndAsManagerFull()
        Dim путь = Сервер("", Прайс)
        Dim ribbon = Start()
        Assert.False(ribbon.Btn_Find.Enabled)
        Assert.Equal("Ограниченный. limited", Подключить(ribbon, путь, "Инженер", "e1"))
        Assert.True(ribbon.Btn_Find.Enabled)
        Assert.Equal("AB123|Alfa|0", Найти(ribbon, "AB1")(0))
        Assert.Equal("Полный. full", Подключить(ribbon, путь, "Менеджер", "m1"))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Dim путь = Сервер("")
        Dim ribbon = Start()
        Assert.Equal("Не правильный логин или пароль.: -. ", Подключить(ribbon, путь, "Менеджер", "e1"))
    End Sub

    <Fact>
    Public Sub StartChecksPriceDatabaseAccess()
        Сервер("нет файла")
        Dim ribbon As Global.DalroZo.DalroZo = Nothing
        Dim окна = Answering(Sub() ribbon = Start())
        Assert.Contains(окна, Function(t) t.Contains("Нет связи с БД."))
        Assert.False(ribbon.Btn_Find.Enabled)
        ' local mode: HKCU\Software\DalroZo\Path + bd_price.mdb, level "full"
        SettingsDalroZo.Default.BD_ispolzovat_local_BD = True
        SettingsDalroZo.Default.Save()
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\DalroZo", "Path", Папка)
        ribbon = Start()
        Dim s As New SettingsDalroZo
        Assert.Equal({Папка & "bd_price.mdb", "full"}, {s.full_path_bd, s.AL_level})
    End Sub

    ' Form_Load_DB (FormSettings Btn_redaktor_BD, login downloader) loads the selection; returns the form's result and the price rows.
    Private Shared Function Загрузить(ByVal ribbon As Global.DalroZo.DalroZo, ByVal путь As String, ByVal работа As Action(Of Form_Load_DB)) As List(Of String)
        Dim r As New List(Of String)
        Answering(Sub() ribbon.BtnSettings.PerformClick(),
            Sub(f) Нажать(CType(f, FormSettings).Btn_redaktor_BD),
            Sub(f)
                CType(f, Dialog_enter_pass).t_parol.Text = "changeme"
                f.DialogResult = DialogResult.OK
            End Sub,
            Sub(f)
                Dim ф = CType(f, Form_Load_DB)
                работа(ф)
                r.Add(ф.Lab_result.Text & "; " & ф.Lab_delete_vsego.Text & "; " & ф.d_sup.Items.Count)
                ф.Close()
                Application.OpenForms.OfType(Of FormSettings)().Single().Close()
            End Sub,
            Sub(f) f.DialogResult = DialogResult.Yes)
        r.AddRange(Строки(путь, "select supplier, article, tarif, ur_skidka, valuta from price order by article"))
        Return r
    End Function

    <Fact>
    Public Sub PriceListsLoadedUpdatedFoundAndDeleted()
        Dim путь = Сервер("full")
        Dim ribbon = Start()
        Dim лист = App.ActiveSheet
        Dim ряды = {"Alfa|AB-123|Реле|100|1|15|EUR|1|шт|5 дней|01.02.2024|Материал|http://a",
                    "Beta|XY77|Кабель|20.5|1|0|RUR||м|||Материал|",
                    "Beta|ZZ1|Плохой|5|1|0|GBP||шт||||"}
        For i = 0 To 2
            Dim ч = ряды(i).Split("|"c)
            For j = 0 To 12
                лист.Cells(i + 1, j + 1).Value = ч(j)
            Next
        Next
        App.UserSelect(лист, 1, 1, 3, 13)
        Dim загрузка As Action(Of Form_Load_DB) = Sub(ф)
                                                     ф.Button3.PerformClick()
                                                     ф.Button5.PerformClick()
                                                 End Sub
        Assert.Equal({"Добавлено/изменено строк в БД - 2." & vbCrLf & "Ошибки в 1 строках.; Всего записей в БД: 0; 0",
                      "Alfa|AB123|100|15|EUR", "Beta|XY77|20,5|0|RUR"}, Загрузить(ribbon, путь, загрузка))
        лист.Cells(1, 4).Value = "120"
        Assert.Equal("Alfa|AB123|120|15|EUR", Загрузить(ribbon, путь, загрузка)(1))
        ' delete tab: found by the article as typed, deleted; the lists are read again without duplicates
        Assert.Equal({"; Всего записей в БД: 1; 2", "Beta|XY77|20,5|0|RUR"}, Загрузить(ribbon, путь,
            Sub(ф)
                ф.d_art.Text = "AB-123"
                ф.Button1.PerformClick()
                ф.Grid_Delete.Rows(0).Selected = True
                ф.Btn_delete.PerformClick()
            End Sub))
    End Sub
End Class
