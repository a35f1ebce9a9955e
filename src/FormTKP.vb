' Windows Forms dialog that declares nine checkboxes, two text boxes, three buttons and a label,
' together with Excel interop references to an application, a list object, two workbooks and four
' worksheets, plus integer counters. The constructor builds the controls through
' InitializeComponent, and Dispose releases the designer's component container before the base
' form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormTKP
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even when releasing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, not from the finalizer,
            ' and only if a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TKP_Prim9 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim8 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim7 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim6 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim5 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim4 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim3 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim2 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim1 As System.Windows.Forms.CheckBox
    Friend WithEvents TKP_Prim_tip2 As System.Windows.Forms.TextBox
    Friend WithEvents TKP_Prim_tip1 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_make_nomer_kp As System.Windows.Forms.Button
    Friend WithEvents Btn_select_date As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Btn_apply As System.Windows.Forms.Button

    Const pass = "<password>"

    ''' <summary>
    ''' These counters start at 0 for each new form instance.
    ''' </summary>
    Dim nomer_tek_str As Integer = 0
    Dim nomer_prilojeniya As Integer = 0

    Dim nomer_posledney_stroki_PRIMECHANIYA As Integer = 0

    ''' <summary>
    ''' Every Excel reference here starts as Nothing and must be assigned before use.
    ''' </summary>
    Dim apl As Microsoft.Office.Interop.Excel.Application
    Dim list_KTS As Microsoft.Office.Interop.Excel.ListObject
    Dim WB_raschet As Microsoft.Office.Interop.Excel.Workbook
    Dim WB_KP As Microsoft.Office.Interop.Excel.Workbook
    Dim WS_KP As Microsoft.Office.Interop.Excel.Worksheet
    Dim WS_KP_spec As Microsoft.Office.Interop.Excel.Worksheet
    Dim WS_raschet_spec As Microsoft.Office.Interop.Excel.Worksheet
    Dim worksheet_set As Microsoft.Office.Interop.Excel.Worksheet

    ''' <summary>
    ''' With no initializer, this Integer also defaults to 0.
    ''' </summary>
    Dim nomer_pervoy_strok As Integer

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents controls exist before any handler can
    ''' touch them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
