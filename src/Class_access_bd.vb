Imports System.Data.OleDb
Imports System.Globalization
''' <summary>
''' Wraps OleDb access to the Access price database and its users_db table. The public fields below
''' form one output record that read_on_article fills and callers read afterwards. Most methods work
''' on whichever connection is currently held in con, so connect_to_bd or check_connect must run
''' before them.
''' </summary>
Public Class Class_access_bd
    Const pass As String = "YOUR_DB_PASSWORD"
    Const provider2 As String = "Microsoft.Jet.OLEDB.4.0"   'microsoft.jet.oledb.4.0 - для 2003 офиса. Если 2007, то менять строку на microsoft.ace.oledb.12.0 так как для 2007 не нужна поддержка старых файлов *.mdb
    Const provider1 As String = "Microsoft.ACE.OLEDB.12.0"   'microsoft.jet.oledb.4.0 - для 2003 офиса. Если 2007, то менять строку на microsoft.ace.oledb.12.0 так как для 2007 не нужна поддержка старых файлов *.mdb
    ''' <summary>
    ''' Result text from check_connect. It is only ever appended to, never reset, so repeated calls
    ''' keep the messages from earlier probes.
    ''' </summary>
    Public status As String = ""
    ''' <summary>
    ''' The shared connection used by every query method. connect_to_bd, check_connect and
    ''' read_on_art_descr each replace it with a new object, and connect_close sets it to Nothing.
    ''' </summary>
    Public con As OleDbConnection
    ''' <summary>
    ''' This field and the ones up to data_price receive one price row in read_on_article. When a
    ''' nullable column is empty, text fields get "", ed_tarif gets 1, min_part gets 0 and
    ''' data_price gets Nothing.
    ''' </summary>
    Public description As String
    Public valuta As String
    Public ed_izm As String
    Public srok_post As String
    Public tip_resursa As String
    Public hyperlink As String
    Public supplier As String
    Public tarif As Double
    Public ur_skidka As Double
    Public ed_tarif As Integer
    Public min_part As Integer
    Public data_price As Date
    ''' <summary>
    ''' True only after read_on_article has loaded a single row, either directly or through the
    ''' supplier dialog, or after read_on_zapros succeeds.
    ''' </summary>
    Public read_good As Boolean = False
    ''' <summary>
    ''' Returns the opened connection and also stores it in con, or returns Nothing. It opens with
    ''' provider1 and, if that fails, retries once with provider2. In read-write mode it also
    ''' requires a matching users_db row and increments that user's access counter.
    ''' </summary>
    Public Function connect_to_bd(ByVal tip_BD As String, ByVal for_read_only As Boolean, Optional ByVal user_name As String = "", Optional ByVal user_password As String = "") As OleDbConnection
        'tip_BD - тип БД. Возможные значения: Price
        '                                     PuskoReg - из проекта подбора пусковых регулирующих клапанов
        '                                     vibor_klapana - БД расчета Kv
        'для_read_only -если просто чтение, то ПРЕРКЛЮЧАЕМ режим чтения
        'user_name - имя пользователя для добавления в БД (для обновления счетчика обращений)
        'user_password - пароль пользователя для добавления в БД (для обновления счетчика обращений)
        Dim str_con As String
        Dim settings As New SettingsDalroZo    'Объявили объект с проектными настройками
        Dim err_coded As Integer = 0
        Dim path_to_bd As String = ""
        ' An unknown tip_BD leaves path_to_bd empty. Both open attempts then fail, and the caller
        ' gets Nothing after the error message.
        Select Case tip_BD
            Case "Price"
                path_to_bd = settings.full_path_bd
            Case "PuskoReg"
                path_to_bd = settings.full_path_folder & "PuskReg\bd_puskreg.mdb"
            Case "vibor_klapana"
                path_to_bd = settings.full_path_folder & "calculate_kv.mdb"
        End Select
        ' Lookups open with mode=read. Writes use readwrite with Share Deny None, so other
        ' processes are not locked out of the file while it is open.
        If for_read_only = True Then   'Если режим только чтение
            str_con = "provider=" & provider1 & "; data source=" & path_to_bd & ";Persist Security Info=false;User ID=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD; mode=read"
        Else
            'если не просто чтение, то открываем БД на чтение и запись
            str_con = "provider=" & provider1 & "; data source=" & path_to_bd & ";Persist Security Info=false;User ID=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD; mode=readwrite | Share Deny None"
        End If
        con = New OleDbConnection(str_con)
        ' The handler stays armed for the rest of the method. An error in the user queries after
        ' nach therefore also jumps to smena_provider rather than propagating to the caller.
        On Error GoTo smena_provider
        con.Open()
        GoTo nach
' Reached on a failed open. It rebuilds the same connection string with provider2 in place of
' provider1.
smena_provider:
        If for_read_only = True Then   'Если режим только чтение
            str_con = "provider=" & provider2 & "; data source=" & path_to_bd & ";Persist Security Info=false;User ID=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD; mode=read"
        Else
            'если не просто чтение, то открываем БД на чтение и запись
            str_con = "provider=" & provider2 & "; data source=" & path_to_bd & "; Persist Security Info=false;User ID=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD; mode=readwrite | Share Deny None"
        End If
        ' err_coded counts failed opens. After the first failure (1), a fresh connection is built
        ' with provider2 and Resume re-executes con.Open. After a second failure (2), control
        ' falls through to the message and Nothing is returned.
        err_coded = err_coded + 1
        If err_coded < 2 Then
            Err.Clear()
            con = New OleDbConnection(str_con)
            ' Resume goes back to the statement that raised the error, which is con.Open, now
            ' running on the new provider2 connection.
            Resume     'делаем еще одну попытку
        End If
        MsgBox("Ошибка подключения к БД.")
        Return Nothing
' Reached only after a successful Open, either at the first attempt or after the provider
' fallback.
nach:
        'если не режим только чтение, то ищем пользователя и увеличиваем счетчик обращений
        If for_read_only = False Then
            Dim commands As OleDbCommand = con.CreateCommand
            commands.CommandText = "SELECT * from users_db where user_login=? and user_pass=?"
            commands.Parameters.AddWithValue("?", user_name)
            commands.Parameters.AddWithValue("?", user_password)
            ' Every matching row is read only to count it. Only n_of_recs > 0 matters, so
            ' duplicate user rows act the same as one.
            Dim reader As OleDbDataReader = commands.ExecuteReader
            Dim n_of_recs As Integer = 0
            While reader.Read
                n_of_recs = n_of_recs + 1
            End While
            ' When no row matches both login and password, Nothing is returned instead of the
            ' connection. Read-write callers therefore see a wrong credential the same way as a
            ' failed connection.
            If n_of_recs > 0 Then
                'если пользователь найден, то обновляем счетчик обращений
                Dim sql As String = "update users_db set kolvo_obrasheniy=kolvo_obrasheniy+1 where user_login=? and user_pass=?"
                Dim com As New OleDbCommand    'обьявлям экземпляр объетка OleDBCommand
                com.Connection = con    'указываем команде соединение
                com.CommandText = sql   'передаем апросы команде 
                com.Parameters.AddWithValue("?", user_name)
                com.Parameters.AddWithValue("?", user_password)
                com.ExecuteNonQuery()   'и выполняем 
                com = Nothing
            Else
                'если пользователь не найден
                Return Nothing
            End If
        End If
        Return con
    End Function
    ''' <summary>
    ''' Probes the price database read-only, using the same provider1-then-provider2 fallback. It
    ''' records the outcome in status and enables or disables Btn_Find on the ribbon. On success,
    ''' con stays open for later queries.
    ''' </summary>
    Public Function check_connect() As Boolean
        Dim str_con As String
        Dim settings As New SettingsDalroZo    'Объявили объект с проектными настройками
        Dim err_coded As Integer = 0
        Dim path_to_bd As String = ""
        Dim str_provider As String = ""
        path_to_bd = settings.full_path_bd
        str_provider = provider1
        str_con = "provider=" & str_provider & "; data source=" & path_to_bd & ";Persist Security Info=false;User ID=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD; mode=read"
        con = New OleDbConnection(str_con)
        On Error GoTo smena_provider
        con.Open()
        GoTo nach
smena_provider:
        str_provider = provider2
        str_con = "provider=" & str_provider & "; data source=" & path_to_bd & ";Persist Security Info=false;User ID=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD; mode=read"
        err_coded = err_coded + 1
        If err_coded < 2 Then
            ' The first failure's number and description are saved here, before Err.Clear wipes
            ' them for the retry.
            status = Err.Number & " - " & Err.Description
            Err.Clear()
            con = New OleDbConnection(str_con)
            Resume     'делаем еще одну попытку
        End If
        ' Both providers have failed at this point. The second error is appended after the first,
        ' and the Find button is disabled before returning False.
        status = status & vbCrLf & Err.Number & " - " & Err.Description
        Globals.Ribbons.Ribbon1.Btn_Find.Enabled = False
        Return False
nach:
        ' On success, status ends with the name of the provider that worked. After one failed
        ' attempt, it holds the first error line followed by provider2's name.
        status = status & vbCrLf & "Используется поставщик: " & str_provider
        Globals.Ribbons.Ribbon1.Btn_Find.Enabled = True
        Return True
    End Function
    ''' <summary>
    ''' Requires con to be set. Afterwards con is Nothing, so read_on_zapros returns Nothing, and
    ''' read_on_article and the write methods fail through their error handlers until a new
    ''' connection is opened.
    ''' </summary>
    Public Sub connect_close()
        con.Close()
        con = Nothing
    End Sub
    ''' <summary>
    ''' Looks up one price row by article, optionally narrowed to a supplier, and copies it into the
    ''' public fields. read_good reports whether a single row was loaded.
    ''' </summary>
    Public Sub read_on_article(ByVal article As String, Optional ByVal sup_fo_zapros As String = "")
        'Подключение к базе и чтение значений в соответствии с запросом
        On Error GoTo obrab_err
        Dim reader As OleDbDataReader   'объявляем переменную для чтения данных из БД
        Dim command As OleDbCommand
        Dim settings As New SettingsDalroZo    'Объявили объект с проектными настройками
        ' An empty AL_level exits before read_good is reset. read_good and all fields then keep
        ' their values from the previous call.
        If settings.AL_level = "" Then Exit Sub
        read_good = False
        command = con.CreateCommand
        ' The article is passed through GC_DLL.udalit_znaki, as insert_update_delete_db does when
        ' it stores a row, so lookups are made against the same form of the key.
        If sup_fo_zapros = "" Then
            command.CommandText = "SELECT * FROM price where article=?"
            command.Parameters.AddWithValue("?", GC_DLL.udalit_znaki(article))
        Else
            command.CommandText = "SELECT * FROM price where article=? and supplier=?"
            command.Parameters.AddWithValue("?", GC_DLL.udalit_znaki(article))
            command.Parameters.AddWithValue("?", sup_fo_zapros)
        End If

        reader = command.ExecuteReader()      'выполянем запрос и помещаем в кэш
        Dim n As Integer = 0
        ' dat collects the supplier of each returned row at indices 0 to 100. A 102nd row raises
        ' an index error, which ends at obrab_err.
        Dim dat(100) As String
        ' Each row overwrites the fields, so when several rows come back the last one stays loaded
        ' until the dialog choice reloads them.
        While reader.Read
            ' description, supplier, tarif, ur_skidka and valuta are read without DBNull checks. A
            ' null in any of them raises an error that ends at obrab_err with read_good False.
            description = reader("description")
            supplier = reader("supplier")
            tarif = reader("tarif")
            ur_skidka = reader("ur_skidka")
            valuta = reader("valuta")
            If IsDBNull(reader("ed_izm")) Then
                ed_izm = ""
            Else
                ed_izm = reader("ed_izm")
            End If
            If IsDBNull(reader("srok_post")) Then
                srok_post = ""
            Else
                srok_post = reader("srok_post")
            End If
            If IsDBNull(reader("tip_resursa")) Then
                tip_resursa = ""
            Else
                tip_resursa = reader("tip_resursa")
            End If
            If IsDBNull(reader("ed_tarif")) Then
                ed_tarif = 1
            Else
                ed_tarif = reader("ed_tarif")
            End If
            If IsDBNull(reader("min_part")) Then
                min_part = 0
            Else
                min_part = reader("min_part")
            End If
            If IsDBNull(reader("data_price")) Then
                data_price = Nothing
            Else
                data_price = reader("data_price")
            End If
            If IsDBNull(reader("hyperlink")) Then
                hyperlink = ""
            Else
                hyperlink = reader("hyperlink")
            End If
            dat(n) = supplier
            n = n + 1
        End While
        'если в запросе вернулась одна запись
        If n = 1 Then
            read_good = True
        End If
        'если произошло нечто странное и вернулось более одной записи, то запросим пользователя по поводу выбора единственной позиции
        If n > 1 Then
            Dim dial As New Dialog_odinakovie_suppliers     'Объявили диалоговое окно
            dial.article.Text = article
            For i As Integer = 0 To n - 1
                dial.supplier.Items.Add(dat(i))
            Next
            dial.supplier.SelectedIndex = 0
            dial.ShowDialog()
            supplier = dial.supplier.Text
            ' The first reader is closed before the command runs again on the same connection.
            ' Parameters.Clear is needed because binding is positional; without it, the old
            ' parameters would be bound first.
            reader.Close()
            command.CommandText = "SELECT * FROM price where article=? and supplier=?"
            command.Parameters.Clear()
            command.Parameters.AddWithValue("?", GC_DLL.udalit_znaki(article))
            command.Parameters.AddWithValue("?", supplier)
            reader = command.ExecuteReader()      'выполянем запрос и помещаем в кэш
            While reader.Read
                description = reader("description")
                supplier = reader("supplier")
                tarif = reader("tarif")
                ur_skidka = reader("ur_skidka")
                valuta = reader("valuta")
                If IsDBNull(reader("ed_izm")) Then
                    ed_izm = ""
                Else
                    ed_izm = reader("ed_izm")
                End If
                If IsDBNull(reader("srok_post")) Then
                    srok_post = ""
                Else
                    srok_post = reader("srok_post")
                End If
                If IsDBNull(reader("tip_resursa")) Then
                    tip_resursa = ""
                Else
                    tip_resursa = reader("tip_resursa")
                End If
                If IsDBNull(reader("ed_tarif")) Then
                    ed_tarif = 1
                Else
                    ed_tarif = reader("ed_tarif")
                End If
                If IsDBNull(reader("min_part")) Then
                    min_part = 0
                Else
                    min_part = reader("min_part")
                End If
                If IsDBNull(reader("data_price")) Then
                    data_price = Nothing
                Else
                    data_price = reader("data_price")
                End If
                If IsDBNull(reader("hyperlink")) Then
                    hyperlink = ""
                Else
                    hyperlink = reader("hyperlink")
                End If
            End While
            ' Set True without checking how many rows the second query returned.
            read_good = True
        End If
        reader.Close()
        ' Under limited access the discount is hidden by zeroing ur_skidka after every read that
        ' completes without error.
        If settings.AL_level = "limited" Then
            ur_skidka = 0
        End If
' The normal path also falls through to this label. Err.Number is 0 then, so a message appears
' only for a real error.
obrab_err:
        If Err.Number > 0 Then
            MsgBox(Err.Description)
            read_good = False
        End If
    End Sub
    ''' <summary>
    ''' Builds a LIKE search over price on its own read-only connection and returns the matches as a
    ''' DataTable, or Nothing on failure. The parameters tarif, valuta, min_part, ed_izm, srok_post
    ''' and hyperlink shadow the same-named fields. Inside this method they are the search strings,
    ''' and the fields are left untouched.
    ''' </summary>
    Public Function read_on_art_descr(ByVal article As String, ByVal descr As String, Optional ByVal sup As String = "", Optional ByVal tarif As String = "", Optional ByVal ed_tarifa As String = "", Optional ByVal skidka As String = "", Optional ByVal valuta As String = "", Optional ByVal min_part As String = "", Optional ByVal ed_izm As String = "", Optional ByVal srok_post As String = "", Optional ByVal data_ceni As String = "", Optional ByVal tip_res As String = "", Optional ByVal hyperlink As String = "", Optional ByVal for_delete As Boolean = False) As DataTable
        'Функция подключается к базе данных и считывает данные по запросу
        On Error GoTo obrab_ach
        'формируем строку поиска поиск
        Dim columns As String = "*"
        Dim settings As New SettingsDalroZo    'Объявили объект с проектными настройками
        ' The column list depends on for_delete (which puts supplier first) and on AL_level.
        ' Limited access returns a constant 0 as Скидка. Any other AL_level keeps "*", so rows
        ' come back with raw column names.
        If for_delete = True Then
            If settings.AL_level = "limited" Then
                columns = "supplier as  Поставщик, article as Артикул, description as Описание, tarif as Тариф, ed_tarif  as [Единица тарифа], 0 as Скидка, valuta as Валюта, min_part as [Минимальная партия], ed_izm as [Единица измерения], srok_post as [Срок поставки], data_price as [Дата цены], tip_resursa as [Тип ресурса], hyperlink as [Ссылка на описание]"
            End If
            If settings.AL_level = "full" Then
                columns = "supplier as  Поставщик, article as Артикул, description as Описание, tarif as Тариф, ed_tarif  as [Единица тарифа], ur_skidka as Скидка, valuta as Валюта, min_part as [Минимальная партия], ed_izm as [Единица измерения], srok_post as [Срок поставки], data_price as [Дата цены], tip_resursa as [Тип ресурса], hyperlink as [Ссылка на описание]"
            End If
        Else
            If settings.AL_level = "limited" Then
                columns = "article as Артикул, supplier as  Поставщик, description as Описание, tarif as Тариф, valuta as Валюта, ed_tarif as [Единица тарифа], 0 as Скидка, srok_post as [Срок поставки], ed_izm as [Единица измерения], min_part as [Минимальная партия], data_price as [Дата цены], tip_resursa as [Тип ресурса], hyperlink as [Ссылка на описание]"
            End If
            If settings.AL_level = "full" Then
                columns = "article as Артикул, supplier as  Поставщик, description as Описание, tarif as Тариф, valuta as Валюта, ed_tarif as [Единица тарифа], ur_skidka as Скидка, srok_post as [Срок поставки], ed_izm as [Единица измерения], min_part as [Минимальная партия], data_price as [Дата цены], tip_resursa as [Тип ресурса], hyperlink as [Ссылка на описание]"
            End If
        End If
        Dim uslovie As String = ""
        Dim params As New List(Of Object)
        ' Each user wildcard * becomes %. For example, "AB*12" becomes "AB%12" before
        ' GC_DLL.udalit_znaki and the surrounding % are applied.
        Do While InStr(article, "*") > 0
            article = Left(article, InStr(article, "*") - 1) & "%" & Mid(article, InStr(article, "*") + 1)
        Loop
        ' Each non-empty filter appends a "like ?" clause, joined with "and", and pushes its value
        ' into params in the same order, because ? binds by position. Every value is wrapped in %,
        ' so each filter matches anywhere inside the column's text.
        If article <> "" Then
            uslovie = uslovie & "article like ? "
            params.Add("%" & GC_DLL.udalit_znaki(article) & "%")
        End If
        If descr <> "" Then
            If uslovie = "" Then
                uslovie = "description like ? "
            Else
                uslovie = uslovie & " and description like ? "
            End If
            params.Add("%" & descr & "%")
        End If
        If sup <> "" Then
            If uslovie = "" Then
                uslovie = "supplier like ? "
            Else
                uslovie = uslovie & " and supplier like ? "
            End If
            params.Add("%" & sup & "%")
        End If
        If tarif <> "" Then
            If uslovie = "" Then
                uslovie = "tarif like ? "
            Else
                uslovie = uslovie & " and tarif like ? "
            End If
            params.Add("%" & tarif & "%")
        End If
        If ed_tarifa <> "" Then
            If uslovie = "" Then
                uslovie = "ed_tarif like ? "
            Else
                uslovie = uslovie & " and ed_tarif like ? "
            End If
            params.Add("%" & ed_tarifa & "%")
        End If
        If skidka <> "" Then
            If uslovie = "" Then
                uslovie = "ur_skidka like ? "
            Else
                uslovie = uslovie & " and ur_skidka like ? "
            End If
            params.Add("%" & skidka & "%")
        End If
        If valuta <> "" Then
            If uslovie = "" Then
                uslovie = "valuta like ? "
            Else
                uslovie = uslovie & " and valuta like ? "
            End If
            params.Add("%" & valuta & "%")
        End If
        If min_part <> "" Then
            If uslovie = "" Then
                uslovie = "min_part like ? "
            Else
                uslovie = uslovie & " and min_part like ? "
            End If
            params.Add("%" & min_part & "%")
        End If
        If ed_izm <> "" Then
            If uslovie = "" Then
                uslovie = "ed_izm like ? "
            Else
                uslovie = uslovie & " and ed_izm like ? "
            End If
            params.Add("%" & ed_izm & "%")
        End If
        If srok_post <> "" Then
            If uslovie = "" Then
                uslovie = "srok_post like ? "
            Else
                uslovie = uslovie & " and srok_post like ? "
            End If
            params.Add("%" & srok_post & "%")
        End If
        If data_ceni <> "" Then
            If uslovie = "" Then
                uslovie = "data_price like ? "
            Else
                uslovie = uslovie & " and data_price like ? "
            End If
            params.Add("%" & data_ceni & "%")
        End If
        If tip_res <> "" Then
            If uslovie = "" Then
                uslovie = "tip_resursa like ? "
            Else
                uslovie = uslovie & " and tip_resursa like ? "
            End If
            params.Add("%" & tip_res & "%")
        End If
        If hyperlink <> "" Then
            If uslovie = "" Then
                uslovie = "hyperlink like ? "
            Else
                uslovie = uslovie & " and hyperlink like ? "
            End If
            params.Add("%" & hyperlink & "%")
        End If
        Dim sqlstr As String = ""
        sqlstr = "SELECT " & columns & " FROM price where " & uslovie & " order by article"
        ' Overwrites the shared con with a new read-only connection and closes it after Fill. Any
        ' connection the caller opened earlier is replaced and left for later methods in a closed
        ' state.
        con = connect_to_bd("Price", True) 'соединяемся с БД
        ' Exit Function here returns Nothing, since nothing has been assigned to the result yet.
        If IsNothing(con) Then Exit Function
        Dim sqlcomm As New OleDbCommand(sqlstr, con)
        sqlcomm.CommandType = CommandType.Text
        For Each p As Object In params
            sqlcomm.Parameters.AddWithValue("?", p)
        Next
        Dim da As New OleDbDataAdapter(sqlcomm)
        Dim dt As New DataTable
        da.Fill(dt)
        read_on_art_descr = dt
        con.Close()  'закрываем соединение с БД
        da = Nothing
' Successful runs fall through this label with Err.Number 0 and keep the filled table as the
' result.
obrab_ach:
        If Err.Number > 0 Then
            MsgBox(Err.Description)
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Runs caller-supplied SQL text unchanged on the current con. It returns the rows and sets
    ''' read_good True, or returns Nothing with read_good False when con is Nothing or the query
    ''' fails. The connection is left open.
    ''' </summary>
    Public Function read_on_zapros(ByVal zapros As String) As DataTable
        'Подключение к базе и чтение значений в соответствии с запросом
        On Error GoTo obrab_err
        ' read_good is reset first, so an early exit or an error always leaves it False.
        read_good = False
        If IsNothing(con) Then Exit Function
        Dim sqlcomm As New OleDbCommand(zapros, con)
        sqlcomm.CommandType = CommandType.Text
        Dim da As New OleDbDataAdapter(sqlcomm)
        Dim dt As New DataTable
        da.Fill(dt)
        read_on_zapros = dt
        read_good = True
        da = Nothing
obrab_err:
        If Err.Number > 0 Then
            MsgBox(Err.Description)
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Writes one price row keyed by supplier and article. It deletes the row, updates it if it
    ''' exists, or inserts a new one. It returns True when a statement ran, and False on any error
    ''' or when only_update finds no row.
    ''' </summary>
    Public Function insert_update_delete_db(ByVal sup As String, ByVal art As String, ByVal descr As String, ByVal tarif As String, ByVal ed_tar As String, ByVal skidka As String, ByVal val As String, ByVal min_part As String, ByVal ed_izm As String, ByVal srok_post As String, ByVal data_price As String, ByVal tip_res As String, ByVal hyperlink As String, Optional ByVal delete_records As Boolean = False, Optional only_update As Boolean = False) As Boolean
        'встравляем или удаляем или обновляем значение в БД
        'если передаем в delete_recordse=true, то по переданным параметрам удаляется по поставщику и артикулу
        'если only_update=true, то таблица только обновляется, а значения не добавляются, если они не найдены. Если False, то при необходимости добавляются значения
        On Error GoTo obrab_err
        If delete_records = False Then
            ' Empty numeric inputs get defaults (tarif 0, ed_tar 1, skidka 0, min_part 0), and
            ' data_price gets a fixed default date string, so the parses below always receive
            ' text.
            If tarif = "" Then tarif = 0
            If ed_tar = "" Then ed_tar = 1
            If skidka = "" Then skidka = 0
            If min_part = "" Then min_part = 0
            If data_price = "" Then data_price = "01.01.2000"
            ' заменяем в переданных значениях запятые на точки
            If InStr(tarif, ",") > 0 Then
                Dim m As Integer
                m = InStr(tarif, ",")
                tarif = Left(tarif, m - 1) & "." & Right(tarif, Len(tarif) - m)
            End If
            If InStr(skidka, ",") > 0 Then
                Dim m As Integer
                m = InStr(skidka, ",")
                skidka = Left(skidka, m - 1) & "." & Right(skidka, Len(skidka) - m)
            End If
            'выясняем есть ли такая запись в таблице
            Dim sql1 As String = "select data_price FROM price where supplier=? and article=?"
            Dim commandSel2 As New OleDbCommand(sql1, con)
            commandSel2.CommandType = CommandType.Text
            commandSel2.Parameters.AddWithValue("?", sup)
            commandSel2.Parameters.AddWithValue("?", GC_DLL.udalit_znaki(art))
            Dim daSel2 As New OleDbDataAdapter(commandSel2)
            Dim dtSel2 As New DataTable
            daSel2.Fill(dtSel2)
            If dtSel2.Rows.Count > 0 Then  'запись уже существует
                Dim sql As String
                ' only_update leaves ur_skidka out of the SET list, so the stored discount is
                ' kept. The skidka parameter is also skipped further down, because an extra value
                ' would shift every later positional binding.
                If only_update = True Then  'только обновляем значения
                    sql = "update price set description=?, tarif=?, ed_tarif=?, valuta=?, min_part=?, ed_izm=?, srok_post=?, data_price=?, tip_resursa=?, hyperlink=? where supplier=? and article=?"
                Else
                    sql = "update price set description=?, tarif=?, ed_tarif=?, ur_skidka=?, valuta=?, min_part=?, ed_izm=?, srok_post=?, data_price=?, tip_resursa=?, hyperlink=? where supplier=? and article=?"

                End If
                Dim command1 As New OleDbCommand    'обьявляем экземпляр объетка OleDBCommand
                command1.Connection = con  'указываем команде соединение
                command1.CommandText = sql   'передаем апросы команде 
                command1.Parameters.AddWithValue("?", descr)
                ' Parsed with InvariantCulture because commas were turned into points above.
                ' ed_tar and data_price are passed as strings for the provider to convert.
                command1.Parameters.AddWithValue("?", Double.Parse(tarif, NumberStyles.Float, CultureInfo.InvariantCulture))
                command1.Parameters.AddWithValue("?", ed_tar)
                If only_update = False Then
                    command1.Parameters.AddWithValue("?", Double.Parse(skidka, NumberStyles.Float, CultureInfo.InvariantCulture))
                End If
                command1.Parameters.AddWithValue("?", val)
                command1.Parameters.AddWithValue("?", Double.Parse(min_part, NumberStyles.Float, CultureInfo.InvariantCulture))
                command1.Parameters.AddWithValue("?", ed_izm)
                command1.Parameters.AddWithValue("?", srok_post)
                command1.Parameters.AddWithValue("?", data_price)
                command1.Parameters.AddWithValue("?", tip_res)
                command1.Parameters.AddWithValue("?", hyperlink)
                command1.Parameters.AddWithValue("?", sup)
                command1.Parameters.AddWithValue("?", GC_DLL.udalit_znaki(art))
                command1.ExecuteNonQuery()   'и выполняем 
                Return True
            Else  'таких записей нет
                ' When only_update is True and no row exists, nothing executes. Control reaches
                ' Exit Function, which returns the default False.
                If only_update = False Then
                    'Вставляем запись в таблицу
                    Dim sql As String = "insert into price (supplier , article, description, tarif, ed_tarif, ur_skidka, valuta, min_part, ed_izm, srok_post, data_price, tip_resursa, hyperlink) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?,?)"
                    Dim command As New OleDbCommand    'обьявляем экземпляр объетка OleDBCommand
                    command.Connection = con    'указываем команде соединение
                    command.CommandText = sql   'передаем апросы команде 
                    command.Parameters.AddWithValue("?", sup)
                    command.Parameters.AddWithValue("?", GC_DLL.udalit_znaki(art))
                    command.Parameters.AddWithValue("?", descr)
                    command.Parameters.AddWithValue("?", Double.Parse(tarif, NumberStyles.Float, CultureInfo.InvariantCulture))
                    command.Parameters.AddWithValue("?", ed_tar)
                    command.Parameters.AddWithValue("?", Double.Parse(skidka, NumberStyles.Float, CultureInfo.InvariantCulture))
                    command.Parameters.AddWithValue("?", val)
                    command.Parameters.AddWithValue("?", Double.Parse(min_part, NumberStyles.Float, CultureInfo.InvariantCulture))
                    command.Parameters.AddWithValue("?", ed_izm)
                    command.Parameters.AddWithValue("?", srok_post)
                    command.Parameters.AddWithValue("?", data_price)
                    command.Parameters.AddWithValue("?", tip_res)
                    command.Parameters.AddWithValue("?", hyperlink)
                    command.ExecuteNonQuery()   'и выполняем 
                    Return True
                End If
            End If
        Else
            'удаляем запись в таблине
            Dim sql As String = "delete from price where supplier=? and article=?"
            Dim command As New OleDbCommand    'обьявляем экземпляр объетка OleDBCommand
            command.Connection = con    'указываем команде соединение
            command.CommandText = sql   'передаем апросы команде 
            command.Parameters.AddWithValue("?", sup)
            command.Parameters.AddWithValue("?", GC_DLL.udalit_znaki(art))
            command.ExecuteNonQuery()   'и выполняем 
            Return True
        End If
        Exit Function
obrab_err:
        Return False
    End Function
    ''' <summary>
    ''' Executes any statement text on the current con. It returns True unless the statement throws;
    ''' the number of affected rows is not checked.
    ''' </summary>
    Public Function insert_update_on_zapros(ByVal zapros As String) As Boolean
        'вставляем или показываем выборку запросом
        'обновляем в цикле БД настроек
        On Error GoTo obrab_err

        Dim command As New OleDbCommand    'обьявляем экземпляр объетка OleDBCommand
        command.CommandType = CommandType.Text
        command.Connection = con    'указываем команде соединение
        command.CommandText = zapros  'передаем запрос
        command.ExecuteNonQuery()   'и выполняем 
        Return True
obrab_err:
        Return False
    End Function
    ''' <summary>
    ''' Sets a new password by login. It returns True even when no users_db row has that login,
    ''' because the count from ExecuteNonQuery is ignored.
    ''' </summary>
    Public Function change_pass(ByVal user_name As String, ByVal nov_pas As String) As Boolean
        'выполянем смену пароля пользователя user_name на пароль nov_pas
        On Error GoTo obrab_err
        Dim sql As String
        sql = "update users_db set user_pass=? where user_login=?"
        Dim command As New OleDbCommand
        command.CommandType = CommandType.Text
        command.Connection = con    'указываем команде соединение
        command.CommandText = sql   'передаем запрос
        command.Parameters.AddWithValue("?", nov_pas)
        command.Parameters.AddWithValue("?", user_name)
        command.ExecuteNonQuery()   'и выполняем 
        Return True
obrab_err:
        Return False
    End Function
    ''' <summary>
    ''' If several rows share the login, the last row's password wins. A missing row, a null
    ''' password (the String cast throws) or any other error returns "".
    ''' </summary>
    Public Function get_pass(ByVal user_name As String) As String
        'получаем пароль пользователя user_name
        'если в БД нет такой записи, то возвращаем пустую строку
        On Error GoTo obrab_err
        Dim command As OleDbCommand
        command = con.CreateCommand
        command.CommandText = "SELECT user_pass FROM users_db where user_login=?"
        command.Parameters.AddWithValue("?", user_name)
        Dim reader As OleDbDataReader
        reader = command.ExecuteReader
        Dim user_pass As String = ""
        While reader.Read
            user_pass = reader("user_pass")
        End While
        reader.Close()
        get_pass = user_pass
obrab_err:
        ' The normal path falls through here with Err.Number 0 and returns the value assigned to
        ' get_pass just above.
        If Err.Number > 0 Then Return ""
    End Function
End Class
