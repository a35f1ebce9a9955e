' Test helpers: the add-in loaded through the host stand-in, and answers to its modal dialogs.
Imports XL = Microsoft.Office.Interop.Excel

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Host
    Public App As XL.Application

    ' A fresh host with the add-in started as Excel starts it on a Russian system (the trial registry value is kept).
    Public Function Start() As Global.DalroZo.DalroZo
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ru-RU")
        App = New XL.Application()
        App.Workbooks.Add()
        Global.ExcelHost.Program.LoadAddIn(GetType(Global.DalroZo.GC_DLL).Assembly.Location, App)
        Return Global.DalroZo.Globals.Ribbons.Ribbon1
    End Function

    ' A fresh trial: what the registry holds before the first run.
    Public Sub FreshTrial()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\MSCF", False)
        Dim share = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        For Each config In If(IO.Directory.Exists(share), IO.Directory.GetFiles(share, "user.config", IO.SearchOption.AllDirectories), {}).Where(Function(p) p.Contains("DalroZo.Tests"))
            IO.File.Delete(config)
        Next
        Global.DalroZo.SettingsDalroZo.Default.Reload()
    End Sub

    ' Runs act; each modal form that opens meanwhile is handed to the next answer, in turn.
    Public Function Answering(ByVal act As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String), queue As New Queue(Of Action(Of Form))(answers)
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                   If known.Contains(f) OrElse Not f.Visible Then Continue For
                                   known.Add(f)
                                   seen.Add(f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                   If queue.Count > 0 Then queue.Dequeue()(f) Else f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

    ' A database file made from a shipped schema (db/<schema>.sql), then the given statements.
    Public Function MakeDb(ByVal schema As String, ByVal path As String, ParamArray sql() As String) As String
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        If IO.File.Exists(path) Then IO.File.Delete(path)
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & path)
            c.Open()
            Dim root = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(Host).Assembly.CodeBase).LocalPath), "../../../.."))
            For Each s In {IO.File.ReadAllText(IO.Path.Combine(root, "db", schema & ".sql"))}.Concat(sql)
                Using cmd = c.CreateCommand()
                    cmd.CommandText = s
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return path
    End Function

    Public ReadOnly Ok As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.OK
End Module
