' Initialises the Form_KV input form and keeps its medium, pressure and temperature fields
' consistent. The constructor fills the lists from the database and the fixed unit lists in
' LOAD_PARAM, sets default values and then sets the shared gotov flag to True. Until then,
' handlers that check gotov only convert units. sreda_Change loads a medium's properties from the
' sredi table with gotov held False, so the handlers it triggers skip recalculation, and then
' re-runs the pressure and temperature handlers. P1_TextChanged and t_TextChanged convert input
' into SI fields and, for saturated water steam, derive temperature from pressure or the reverse,
' clearing gotov while they write the partner field so the two don't feed back into each other.
Imports System.Data.OleDb
Partial Public Class Form_KV
    Inherits System.Windows.Forms.Form

    Private Sub sreda_sost_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sreda_sost.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Order matters: the Mono wiring comes before any value is assigned, so the combo selections
    ''' made in LOAD_PARAM already raise TextChanged, and gotov becomes True only after all lists
    ''' and defaults exist.
    ''' </summary>
    Public Sub New()

        ' Этот вызов является обязательным для конструктора.
        InitializeComponent()
        ' Type.GetType returns Nothing outside Mono, so the reflection-based wiring runs only
        ' under the Mono runtime.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then выбор_в_TextChanged(Me)


        ' These first defaults are assigned while gotov is still False, so the t and P1 handlers
        ' only convert units and do not call si(); the integers become text implicitly.
        t.Text = 50
        P1.Text = 7
        P2.Text = 4
        Q.Text = 20
        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
        СИ_Давление_на_входе.Text = 10
        СИ_Давление_на_выходе.Text = 10
        P2_si.Text = 10
        LOAD_PARAM()
        ' Reassigned after LOAD_PARAM has set the unit combos, so these four fields end with 50,
        ' 7, 4 and 20 before gotov turns True.
        t.Text = 50
        P1.Text = 7
        P2.Text = 4
        Q.Text = 20
        ' From here on, handlers guarded by gotov recalculate; sreda_TextChanged is then called
        ' directly to load the initially selected medium.
        gotov = True
        sreda_TextChanged(Nothing, Nothing)
        ' Removes the tab at index 1; any later tab shifts down to take that index.
        TabControl1.TabPages.Remove(TabControl1.TabPages.Item(1))

        ' Restores event handling and screen updating on the add-in's host application.
        Globals.ThisAddIn.Application.EnableEvents = True
        Globals.ThisAddIn.Application.ScreenUpdating = True
    End Sub

    ' Mono's ComboBox raises no TextChanged when its selection changes, as Windows does; the handlers here rely on it.
    Private Sub выбор_в_TextChanged(ByVal родитель As Control)
        For Each c As Control In родитель.Controls
            ' Each ComboBox's SelectedIndexChanged passes its EventArgs to the protected
            ' OnTextChanged, reached by reflection because it is not public, which raises
            ' TextChanged. The recursion below reaches combos nested in panels and tab pages.
            If TypeOf c Is ComboBox Then AddHandler CType(c, ComboBox).SelectedIndexChanged, Sub(s, e) GetType(Control).GetMethod("OnTextChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s, {e})
            выбор_в_TextChanged(c)
        Next
    End Sub

    Private Sub LOAD_PARAM()
        Dim Access_BD As New Class_access_bd

        ' A Nothing connection skips every database list, but the fixed unit lists below are still
        ' filled.
        Dim connected As OleDbConnection = Access_BD.connect_to_bd("vibor_klapana", True, "", "")

        If connected IsNot Nothing Then
            Dim expr As OleDbCommand
            expr = connected.CreateCommand
            expr.CommandText = "select distinct vid_reg_organa from koef_pril9 order by vid_reg_organa"
            Dim myReader As OleDbDataReader
            ' Each reader is closed before the next ExecuteReader on the same connection, since
            ' OleDb allows one open reader per connection.
            myReader = expr.ExecuteReader()

            vid_reg_organa.Items.Clear()
            Do While myReader.Read
                vid_reg_organa.Items.Add(myReader("vid_reg_organa"))
            Loop

            myReader.Close()
            ' Selecting index 0 raises the combo's change events; during construction gotov is
            ' still False at this point.
            If vid_reg_organa.Items.Count > 0 Then vid_reg_organa.SelectedIndex = 0

            expr.CommandText = "select distinct sostoyanie from sredi order by sostoyanie"
            myReader = expr.ExecuteReader()

            sreda_sost.Items.Clear()
            Do While myReader.Read
                sreda_sost.Items.Add(myReader("sostoyanie"))
            Loop

            myReader.Close()
            If sreda_sost.Items.Count > 0 Then sreda_sost.SelectedIndex = 0

            Dim i As Integer = 0
            expr.CommandText = "select du from du_standart order by du"
            myReader = expr.ExecuteReader

            Do While myReader.Read
                i += 1
                D1.Items.Add(myReader("du"))
                D2.Items.Add(myReader("du"))
                d_usl.Items.Add(myReader("du"))
                ' Filling starts at index 1, so index 0 is never filled.
                ReDim Preserve arr_du_standart(0 To i)
                arr_du_standart(i) = myReader("du")
            Loop
            myReader.Close()
            If D1.Items.Count > 0 Then D1.SelectedIndex = 0
            If D2.Items.Count > 0 Then D2.SelectedIndex = 0
            If d_usl.Items.Count > 0 Then d_usl.SelectedIndex = 0
            ' The final resize keeps the array at 0 To row count; for example, three rows give
            ' indices 0..3 with only 1..3 filled, and no rows leave a single unfilled element.
            ReDim Preserve arr_du_standart(0 To i)

            expr.CommandText = "select kvu as kvu from kvu_standart order by kvu"
            myReader = expr.ExecuteReader
            i = 0
            Do While myReader.Read
                i += 1
                ReDim Preserve arr_kvu_standart(0 To i)
                ' Uses the same 1-based layout as arr_du_standart, with values rounded to 4
                ' decimals, so 1.23456 is stored as 1.2346.
                arr_kvu_standart(i) = Math.Round(myReader("kvu"), 4)
            Loop

            ReDim Preserve arr_kvu_standart(0 To i)

            connected.Close()
            connected = Nothing
        End If

        ' The four pressure unit combos get the same ten entries and default to kgf/cm2; setting
        ' Text to an entry's exact string selects that entry.
        P1_ediz.Items.Add("Па (Н/м2)")
        P1_ediz.Items.Add("кПа")
        P1_ediz.Items.Add("МПа")
        P1_ediz.Items.Add("бар")
        P1_ediz.Items.Add("ат (кгс/см2)")
        P1_ediz.Items.Add("атм")
        P1_ediz.Items.Add("м вод. ст.")
        P1_ediz.Items.Add("мм вод. ст.")
        P1_ediz.Items.Add("мм рт. ст.")
        P1_ediz.Items.Add("psi")
        P1_ediz.Text = "ат (кгс/см2)"


        P1_tip_davlen.Items.Add("Давление на входе избыточное")
        P1_tip_davlen.Items.Add("Давление на входе абсолютное")
        P1_tip_davlen.Text = "Давление на входе избыточное"

        P2_ediz.Items.Add("Па (Н/м2)")
        P2_ediz.Items.Add("кПа")
        P2_ediz.Items.Add("МПа")
        P2_ediz.Items.Add("бар")
        P2_ediz.Items.Add("ат (кгс/см2)")
        P2_ediz.Items.Add("атм")
        P2_ediz.Items.Add("м вод. ст.")
        P2_ediz.Items.Add("мм вод. ст.")
        P2_ediz.Items.Add("мм рт. ст.")
        P2_ediz.Items.Add("psi")
        P2_ediz.Text = "ат (кгс/см2)"


        P2_tip_davlen.Items.Add("Давление на выходе избыточное")
        P2_tip_davlen.Items.Add("Давление на выходе абсолютное")
        P2_tip_davlen.Text = "Давление на выходе избыточное"

        Pnp_ediz.Items.Add("Па (Н/м2)")
        Pnp_ediz.Items.Add("кПа")
        Pnp_ediz.Items.Add("МПа")
        Pnp_ediz.Items.Add("бар")
        Pnp_ediz.Items.Add("ат (кгс/см2)")
        Pnp_ediz.Items.Add("атм")
        Pnp_ediz.Items.Add("м вод. ст.")
        Pnp_ediz.Items.Add("мм вод. ст.")
        Pnp_ediz.Items.Add("мм рт. ст.")
        Pnp_ediz.Items.Add("psi")
        Pnp_ediz.Text = "ат (кгс/см2)"

        Pkr_ediz.Items.Add("Па (Н/м2)")
        Pkr_ediz.Items.Add("кПа")
        Pkr_ediz.Items.Add("МПа")
        Pkr_ediz.Items.Add("бар")
        Pkr_ediz.Items.Add("ат (кгс/см2)")
        Pkr_ediz.Items.Add("атм")
        Pkr_ediz.Items.Add("м вод. ст.")
        Pkr_ediz.Items.Add("мм вод. ст.")
        Pkr_ediz.Items.Add("мм рт. ст.")
        Pkr_ediz.Items.Add("psi")
        Pkr_ediz.Text = "ат (кгс/см2)"

        t_ediz.Items.Add("C")
        t_ediz.Items.Add("K")
        t_ediz.Text = "C"

        ' Kinematic viscosity defaults to m2/s, the same unit sreda_Change sets when it loads a
        ' medium.
        kin_v_ediz.Items.Add("S")
        kin_v_ediz.Items.Add("cS")
        kin_v_ediz.Items.Add("м2/с")
        kin_v_ediz.Items.Add("см2/с")
        kin_v_ediz.Items.Add("мм2/с")
        kin_v_ediz.Text = "м2/с"

        m_ediz.Items.Add("Па*с")
        m_ediz.Items.Add("P")
        m_ediz.Items.Add("cP")
        m_ediz.Items.Add("кг/(м*с)")
        m_ediz.Items.Add("г/(см*с)")
        m_ediz.Items.Add("Н*с/м2")
        m_ediz.Text = "cP"

        p_ediz.Items.Add("кг/м3")
        p_ediz.Items.Add("г/см3")
        p_ediz.Text = "г/см3"

        Плотность_рабочая1_ediz.Items.Add("кг/м3")
        Плотность_рабочая1_ediz.Items.Add("г/см3")
        Плотность_рабочая1_ediz.Text = "г/см3"

        skorost_V1_ediz.Items.Add("м/с")
        skorost_V1_ediz.Items.Add("м/мин")
        skorost_V1_ediz.Items.Add("см/с")
        skorost_V1_ediz.Text = "м/с"

        skorost_V2_ediz.Items.Add("м/с")
        skorost_V2_ediz.Items.Add("м/мин")
        skorost_V2_ediz.Items.Add("см/с")
        skorost_V2_ediz.Text = "м/с"


        skorost_na_vih_ediz.Items.Add("м/с")
        skorost_na_vih_ediz.Items.Add("м/мин")
        skorost_na_vih_ediz.Items.Add("см/с")
        skorost_na_vih_ediz.Text = "м/с"


    End Sub

    ''' <summary>
    ''' Runs only after construction. gotov is cleared during the load so the handlers that check it
    ''' skip recalculation while several fields change one after another.
    ''' </summary>
    Private Sub sreda_Change()

        If gotov Then 'после загрузки всех данных
            gotov = False
            Dim Access_BD As New Class_access_bd

            Dim connected As OleDbConnection = Access_BD.connect_to_bd("vibor_klapana", True, "", "")

            If connected IsNot Nothing Then
                Dim expr As OleDbCommand
                expr = connected.CreateCommand
                expr.CommandText = "select * from sredi where naimen=?"
                ' OleDb binds parameters by position, so this name is not what matches the ?
                ' placeholder.
                expr.Parameters.AddWithValue("@naimen", sreda.Text)
                Dim myReader As OleDbDataReader
                myReader = expr.ExecuteReader
                ' Only the first matching row is used, and its fields are read without checking
                ' Read's result, so sreda.Text is expected to name a row in sredi.
                myReader.Read()
                'плотность
                p_ediz.Text = "г/см3"
                ' Rounded to 10 decimals, as in the medium handler.
                p.Text = Math.Round(myReader("plotnost"), 10)

                'Динамическая вязкость м
                m_ediz.Text = "cP"
                m.Text = Math.Round(myReader("din_vyazkost"), 10)

                'Давление насыщенных паров Pnp
                Pnp_ediz.Text = "ат (кгс/см2)"
                ' Each unit combo is set before its value, so the value is taken in the unit the
                ' table stores: g/cm3 for density, cP for viscosity and kgf/cm2 for pressures.
                Pnp.Text = Math.Round(myReader("P_nas_para"), 10)

                'Давление критическое Pkr
                Pkr_ediz.Text = "ат (кгс/см2)"
                Pkr.Text = Math.Round(myReader("P_krit"), 10)

                'Кинематическая вязкость kin_v
                kin_v_ediz.Text = "м2/с"
                K.Text = Math.Round(myReader("koef_szim"), 10)
                a.Text = Math.Round(myReader("adiabata"), 10)
                Постоянная_сазерленда.Text = Math.Round(myReader("post_sazerlenda"), 10)
                Динамическая_вязкость_0.Text = Math.Round(myReader("din_vyazkost"), 10)
                Температура_Т0.Text = Math.Round(myReader("T0"), 10)
                ' Both the helper's own connection handling and this connection are closed.
                Access_BD.connect_close()
                connected.Close()
            End If
            ' gotov is restored before the steam checks and handler calls below so that they
            ' recalculate; this also happens when the connection failed.
            gotov = True
            ' For steam, saturated water steam hides K and recomputes temperature from inlet
            ' pressure, and every steam other than superheated water steam shows the dryness
            ' fraction.
            If sreda_sost.Text = "Пар" Then
                If sreda.Text = "Насыщенный водяной пар" Then
                    Label_K.Visible = False
                    K.Visible = False
                    P1_TextChanged(Nothing, Nothing)
                Else
                    Label_K.Visible = True
                    K.Visible = True
                End If
                If sreda.Text = "Перегретый водяной пар" Then
                    Label_Степень_сухости_пара.Visible = False
                    Степень_сухости_пара.Visible = False
                Else
                    Label_Степень_сухости_пара.Visible = True
                    Степень_сухости_пара.Visible = True
                End If

            End If

            ' Re-running these handlers converts the newly loaded Pnp, Pkr and temperature into SI
            ' fields; the Pkr conversion was skipped while gotov was False.
            Pnp_TextChanged(Nothing, Nothing)
            Pkr_TextChanged(Nothing, Nothing)
            t_TextChanged(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Converts P1 to pascals and then to absolute pressure. For example, a conversion result of
    ''' 686465.5 Pa with 101325 in the atmospheric field gives 787790.5 Pa absolute.
    ''' </summary>
    Private Sub P1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P1.TextChanged
        Сбросить_поля_результатов()
        If IsNumeric(P1.Text) = True Then

            СИ_Давление_на_входе.Text = преобразовать_давление_в_Па(P1.Text, P1_ediz.Text)
            If P1_tip_davlen.Text = "Давление на входе избыточное" Then СИ_Давление_на_входе.Text = CDbl(СИ_Давление_на_входе.Text) + CDbl(СИ_Давление_атмосферное.Text)
        End If
        ' Checks the SI field, which keeps its previous value when P1 is not numeric; zero passes
        ' here but is excluded from the saturation step.
        If IsNumeric(СИ_Давление_на_входе.Text) = True Then
            If СИ_Давление_на_входе.Text < 0 Then
                rez_prim.Text = "Абсолютное давление должно быть больше 0."
                Exit Sub
            End If
        End If
        If gotov = True Then
            If sreda.Text = "Насыщенный водяной пар" Then
                If IsNumeric(СИ_Давление_на_входе.Text) = True Then
                    If СИ_Давление_на_входе.Text > 0 Then
                        ' gotov is cleared while t is written so that t_TextChanged does not
                        ' compute pressure from temperature and write back to the inlet pressure.
                        gotov = False
                        ' Pressure goes in as kilopascals, the result is rounded to 5 decimals and
                        ' 273.15 is added to fill tk in kelvin; t then shows kelvin or Celsius
                        ' according to t_ediz.
                        tk.Text = Math.Round(temper_nash_para_ot_davlen(СИ_Давление_на_входе.Text / 1000), 5) + 273.15
                        If t_ediz.Text = "K" Then
                            t.Text = tk.Text
                        Else
                            t.Text = tk.Text - 273.15
                        End If
                        gotov = True
                    End If
                End If
            End If
            ' si() runs for every medium once gotov is True, unless the negative-pressure check
            ' has already exited.
            si()
        End If
    End Sub

    Private Sub Pnp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pnp.TextChanged
        Сбросить_поля_результатов()
        ' Unlike Pkr, this is not guarded by gotov, so the SI value follows Pnp even during
        ' sreda_Change.
        If IsNumeric(Pnp.Text) = True Then СИ_Давление_насыщенных_паров.Text = преобразовать_давление_в_Па(Pnp.Text, Pnp_ediz.Text)
    End Sub

    Private Sub Pkr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pkr.TextChanged
        Сбросить_поля_результатов()
        If gotov Then
            If IsNumeric(Pkr.Text) = True Then СИ_Критическое_давление.Text = преобразовать_давление_в_Па(Pkr.Text, Pkr_ediz.Text)
        End If
    End Sub

    Private Sub t_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t.TextChanged
        Сбросить_поля_результатов()
        rez_prim.Text = ""
        ' tk always holds kelvin, so 50 in Celsius gives 323.15; a non-numeric t leaves tk
        ' unchanged.
        If IsNumeric(t.Text) = True Then
            If t_ediz.Text = "K" Then
                tk.Text = t.Text
            Else
                tk.Text = t.Text + 273.15
            End If
        End If
        ' A kelvin value outside the range stops here with a message and no si() call; 323.15
        ' passes.
        If 0 < tk.Text And tk.Text < 647 Then
        Else
            rez_prim.Text = "Температура абсолютная должна быть в диапазоне 0...647 градусов."
            Exit Sub
        End If
        If gotov Then
            If sreda.Text = "Насыщенный водяной пар" Then
                ' gotov stays False while the inlet pressure is written and P1_ediz_TextChanged
                ' runs, so handlers that check it do not recalculate in between.
                gotov = False
                If IsNumeric(tk.Text) Then
                    If 0 < tk.Text And tk.Text < 647.15 Then
                        СИ_Давление_на_входе.Text = Math.Round(davlen_nash_para_ot_temper(tk.Text), 5) * 1000000
                        ' The saturation pressure, rounded to 5 decimals, is multiplied by 1000000
                        ' to give pascals before P1_ediz_TextChanged is called.
                        P1_ediz_TextChanged(Nothing, Nothing)
                    End If
                End If
                gotov = True
            End If
            si()
        End If

    End Sub


End Class
