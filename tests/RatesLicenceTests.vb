' J18 currency rates through the web stand-in, S0 trial state, J29 activation, J30 about.
Imports Microsoft.Win32
Imports Global.DalroZo

Public Class RatesLicenceTests
    Private Const MSCF = "HKEY_CURRENT_USER\Software\Microsoft\MSCF"
    Private Shared ReadOnly Сегодня As String = Format(Date.Today, "dd.MM.yyyy")
    Private Shared ReadOnly День As Date = Date.Today.AddDays(-3)

    ' The web stand-in on a free local port with a rates file for today and День, reached as http_proxy.
    Private Shared Function Сервер() As Process
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim порт = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim файл = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(файл, {Сегодня & ";92,5058;99,1234", Format(День, "dd.MM.yyyy") & ";90,0001;97,0002"})
        Dim exe = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Host).Assembly.Location), "WebStandIn.exe")
        Dim p = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" {порт} ""{файл}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        For i = 1 To 100
            Try
                Using New Net.Sockets.TcpClient("127.0.0.1", порт)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' What http_proxy gives Mono's web requests when set before the first one.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & порт)
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & порт)
        Return p
    End Function

    ' A started add-in whose active workbook is marked as a project (settings sheet A1).
    Private Shared Function Проект() As Global.DalroZo.DalroZo
        FreshTrial()
        Dim ribbon = Start()
        App.ActiveWorkbook.Worksheets(1).Cells(1, 1).Value = GC_DLL.UID_KTS
        Return ribbon
    End Function

    Private Shared Function Курсы(ByVal ribbon As Global.DalroZo.DalroZo) As Object()
        Dim ws = App.ActiveWorkbook.Worksheets(1)
        Return {ribbon.usd.Text, ribbon.eur.Text, ribbon.kurs_date.Label, CDbl(ws.Cells(4, 3).Value), CDbl(ws.Cells(5, 3).Value), CStr(ws.Cells(3, 6).Value)}
    End Function

    <Fact>
    Public Sub RatesForTodayAChosenDateAndTypedGoToRibbonAndProject()
        Dim сервер = Сервер()
        Try
            Dim ribbon = Проект()
            Assert.Empty(Answering(Sub() ribbon.btn_load_kurs_valut_today.PerformClick()))
            Assert.Equal({"92,5058", "99,1234", Сегодня, 92.5058, 99.1234, Сегодня}, Курсы(ribbon))
            Assert.Equal(1, Answering(Sub() ribbon.btn_kurs_vibor_dati.PerformClick(),
                                      Sub(f)
                                          CType(f, Dialog_date).MonthCalendar1.SetDate(День)
                                          f.DialogResult = DialogResult.OK
                                      End Sub).Count)
            Dim д = Format(День, "dd.MM.yyyy")
            Assert.Equal({"90,0001", "97,0002", д, 90.0001, 97.0002, д}, Курсы(ribbon))
            ribbon.usd.UserSetText("95,5")
            Assert.Equal({"95,5", "97,0002", "---", 95.5, 97.0002, "---"}, Курсы(ribbon))
        Finally
            сервер.Kill()
        End Try
    End Sub

    ' A typed non-number, a date the bank page has no rate for and a stopped server each meet the code's message.
    <Fact>
    Public Sub RateFailuresGetTheCodesMessages()
        Dim сервер = Сервер()
        Dim ribbon = Проект()
        Assert.Contains(Answering(Sub() ribbon.eur.UserSetText("евро")), Function(t) t.Contains("Введите числовое значение"))
        Assert.Equal("0", ribbon.eur.Text)
        Dim нет = "Не удалось загрузить курс валют."
        Assert.Contains(Answering(Sub() ribbon.btn_kurs_vibor_dati.PerformClick(),
                                  Sub(f)
                                      CType(f, Dialog_date).MonthCalendar1.SetDate(День.AddDays(-1))
                                      f.DialogResult = DialogResult.OK
                                  End Sub), Function(t) t.Contains(нет))
        сервер.Kill()
        сервер.WaitForExit()
        Assert.Contains(Answering(Sub() ribbon.btn_load_kurs_valut_today.PerformClick()), Function(t) t.Contains(нет))
        Assert.Null(App.ActiveWorkbook.Worksheets(1).Cells(4, 3).Value)
    End Sub

    ' S0: a trial that ended yesterday, then a PathID of the wrong length; each message comes once.
    <Fact>
    Public Sub TrialStateComesFromPathID()
        FreshTrial()
        Registry.SetValue(MSCF, "PathID", GC_DLL.shifr_date(Format(Date.Today.AddDays(-1), "ddMMyyyy")))
        Dim ribbon As Global.DalroZo.DalroZo = Nothing
        Assert.Contains(Answering(Sub() ribbon = Start()), Function(t) t.Contains("Время пробной версии истекло."))
        Assert.Equal({False, False, False, True}, {ribbon.Menu1.Enabled, ribbon.Btn_Find.Enabled, ribbon.BtnSettings.Enabled, ribbon.Btn_activate.Enabled})
        Assert.Empty(Answering(Sub() ribbon = Start()))
        Registry.SetValue(MSCF, "PathID", "12345")
        Assert.Contains(Answering(Sub() ribbon = Start()), Function(t) t.Contains("Ошибка проверки лицензии."))
        Assert.Empty(Answering(Sub() ribbon = Start()))
    End Sub

    ' J29 from the expired state: Btn_activate opens Form_Reg; a wrong serial is refused and nothing is activated.
    <Fact>
    Public Sub ActivationRefusesAWrongSerial()
        FreshTrial()
        Dim pathId = GC_DLL.shifr_date(Format(Date.Today.AddDays(-1), "ddMMyyyy"))
        Registry.SetValue(MSCF, "PathID", pathId)
        Dim ribbon As Global.DalroZo.DalroZo = Nothing
        Answering(Sub() ribbon = Start())
        Dim окна = Answering(Sub() ribbon.Btn_activate.PerformClick(),
                             Sub(f)
                                 Dim ф = CType(f, Form_Reg)
                                 ф.Box_Serrial.Text = "1234-5678"
                                 ф.pole1.Text = "user@mail.example"
                                 ф.Btn_get_key.PerformClick()
                                 ф.Btn_Activate.PerformClick()
                                 f.Close()
                             End Sub)
        Assert.StartsWith("Активация", окна(0))
        Assert.Contains(окна, Function(t) t.Contains("Неверный серийный номер"))
        Assert.Equal(2, окна.Count)
        Assert.NotEqual("1", New SettingsDalroZo().reg_state)
        Assert.Equal(pathId, Registry.GetValue(MSCF, "PathID", Nothing))
        Assert.False(ribbon.Menu1.Enabled)
    End Sub

    ' J30 on a fresh trial: not activated, 30 whole days left.
    <Fact>
    Public Sub AboutShowsDaysLeftOfTheTrial()
        FreshTrial()
        Dim ribbon = Start()
        Dim текст As String = Nothing
        Answering(Sub() ribbon.Btn_about.PerformClick(), Sub(f)
                                                            текст = f.Controls.Find("Lab_sn", True)(0).Text
                                                            f.Close()
                                                        End Sub)
        Assert.Equal("Программа не активирована. Осталось дней: 30", текст)
    End Sub
End Class
