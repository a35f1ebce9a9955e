' Stand-in for Excel and the VSTO runtime starting an add-in: ExcelHost.exe <DalroZo.dll> [workbook.xlsx]
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Tools
Imports Microsoft.Office.Tools.Ribbon

Namespace ExcelHost
    Public Module Program
        <STAThread>
        Public Sub Main(ByVal args() As String)
            System.Windows.Forms.Application.EnableVisualStyles()
            ' As Office, the host shows an error that escapes an add-in handler and goes on.
            System.Windows.Forms.Application.SetUnhandledExceptionMode(System.Windows.Forms.UnhandledExceptionMode.CatchException)
            AddHandler System.Windows.Forms.Application.ThreadException, Sub(s, e) System.Windows.Forms.MessageBox.Show(e.Exception.Message, "Excel (stand-in)")
            Dim app As New Application()
            Dim addIn = LoadAddIn(args(0), app)
            If args.Length > 1 Then app.UserOpenWorkbook(IO.Path.GetFullPath(args(1))) Else app.Workbooks.Add()
            System.Windows.Forms.Application.Run(New HostWindow(app))
            addIn.HostShutdown()
        End Sub

        ' Does what Office and VSTO do: the add-in's ThisAddIn by its factory constructor, its ribbons, then Startup.
        Public Function LoadAddIn(ByVal dllPath As String, ByVal app As Application) As AddInBase
            Dim asm = Reflection.Assembly.LoadFrom(dllPath)
            ' VSTO hands the add-in its settings defaults in its .dll.config; Mono's settings provider would save a
            ' setting still at its default as empty, so each default is written once as a value.
            For Each t In asm.GetTypes().Where(Function(x) GetType(Configuration.ApplicationSettingsBase).IsAssignableFrom(x))
                Dim settings = CType(Activator.CreateInstance(t, True), Configuration.ApplicationSettingsBase)
                For Each p As Configuration.SettingsProperty In settings.Properties
                    settings(p.Name) = settings(p.Name)
                Next
                settings.Save()
            Next
            Dim factory As New Microsoft.Office.Tools.Excel.ApplicationFactory(app)
            Dim addInType = asm.GetTypes().First(Function(t) GetType(AddInBase).IsAssignableFrom(t))
            Dim addIn = CType(Activator.CreateInstance(addInType, factory, Nothing), AddInBase)
            RibbonCollectionBase.HostRibbons.Clear()
            For Each t In asm.GetTypes().Where(Function(x) GetType(RibbonBase).IsAssignableFrom(x) AndAlso Not x.IsAbstract)
                RibbonCollectionBase.HostRibbons.Add(CType(Activator.CreateInstance(t, True), RibbonBase))
            Next
            addIn.HostStart()
            Return addIn
        End Function
    End Module
End Namespace
