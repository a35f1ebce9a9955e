<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_KV
    Inherits System.Windows.Forms.Form

    'Требуется для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control here is declared WithEvents, so event handlers elsewhere in this partial class
    ''' can attach through Handles clauses. Renaming or removing one of these fields breaks those
    ''' clauses at compile time, and the handler code must be updated with it.
    ''' </summary>
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Nothing in these declarations links a numbered label such as Label81 to any neighbouring
    ''' control. The numeric suffixes carry no order or grouping, so find a label by its Text or its
    ''' placement on the form before changing it.
    ''' </summary>
    Friend WithEvents Label81 As System.Windows.Forms.Label
    ''' <summary>
    ''' Panel9 is a container. Hiding, disabling or moving it does the same to every control placed
    ''' inside it, and disposing it disposes those child controls too.
    ''' </summary>
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Friend makes each control field reachable from any code in the same assembly. Assigning a
    ''' different control through the WithEvents property moves Handles-bound handlers from the old
    ''' control to the new one, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents Label104 As System.Windows.Forms.Label
    ''' <summary>
    ''' Visual Basic accepts Cyrillic identifiers, so these names are kept exactly as spelled. A
    ''' handler or lookup that uses a near-identical Latin spelling will not bind to them.
    ''' </summary>
    Friend WithEvents СИ_Температура_после_регулятора As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The order of this field list has no effect on layout, tab order or z-order. Windows Forms
    ''' takes those from each control's properties and from the order controls are added to their
    ''' parent, so reordering these declarations changes nothing on screen.
    ''' </summary>
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive. A local variable or parameter in any method
    ''' of this partial class that matches tk, or another one- or two-letter field, in any mix of
    ''' case hides the control inside that method, and the bare name then means the local.
    ''' </summary>
    Friend WithEvents tk As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox raises TextChanged whenever its Text changes, including when code assigns it. A
    ''' handler that writes one of these boxes from another box's TextChanged therefore runs further
    ''' handlers for each assignment it makes, and two boxes that update each other can loop.
    ''' </summary>
    Friend WithEvents СИ_Скорость_потока_после_регулятора As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents СИ_Скорость_потока_на_вых_регулятора As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents СИ_Скорость_потока_до_регулятора As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents СИ_Плотность_нормальная As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents СИ_Динамическая_вязкость As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents СИ_Кинематическая_вязкость As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents СИ_Критическое_давление As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents СИ_Давление_насыщенных_паров As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents СИ_Давление_атмосферное As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents СИ_Давление_на_выходе As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents СИ_Давление_на_входе As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    ''' <summary>
    ''' With the default DropDown style a ComboBox lets the user type any text. Its Text can then
    ''' match no item, and SelectedIndex is -1 in that case and before any selection. Only the
    ''' DropDownList style limits the value to the listed items.
    ''' </summary>
    Friend WithEvents skorost_na_vih_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents skorost_regulator As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The Text of each of these TextBox fields is always a String. Arithmetic on it needs a
    ''' conversion, and that conversion throws on empty or non-numeric input. Parsing with the
    ''' current culture also takes the decimal separator from the machine's regional settings, so
    ''' the same input can read differently on another machine.
    ''' </summary>
    Friend WithEvents Ff As System.Windows.Forms.TextBox
    Friend WithEvents Pnp_Pkr As System.Windows.Forms.TextBox
    Friend WithEvents Kz As System.Windows.Forms.TextBox
    Friend WithEvents dPkr As System.Windows.Forms.TextBox
    Friend WithEvents Температура_Т0 As System.Windows.Forms.TextBox
    Friend WithEvents Динамическая_вязкость_0 As System.Windows.Forms.TextBox
    Friend WithEvents Постоянная_сазерленда As System.Windows.Forms.TextBox
    Friend WithEvents d_min As System.Windows.Forms.TextBox
    Friend WithEvents rez_d_rasch As System.Windows.Forms.TextBox
    Friend WithEvents Patm As System.Windows.Forms.TextBox
    Friend WithEvents P2_si As System.Windows.Forms.TextBox
    Friend WithEvents P1_si As System.Windows.Forms.TextBox
    Friend WithEvents dP As System.Windows.Forms.TextBox
    Friend WithEvents P2_si_pa As System.Windows.Forms.TextBox
    Friend WithEvents P1_si_pa As System.Windows.Forms.TextBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    ''' <summary>
    ''' Panel8 behaves like Panel9. A child control that is hidden because its panel is hidden still
    ''' keeps its Text and selection, so code can read values from it while the user cannot see
    ''' them.
    ''' </summary>
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents p_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents p As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents СИ_Плотность_рабочая2 As System.Windows.Forms.TextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents СИ_Плотность_рабочая1 As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents p_rab2 As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents p_rab As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Qrab2_m3_s As System.Windows.Forms.TextBox
    Friend WithEvents Qrab_m3_s As System.Windows.Forms.TextBox
    Friend WithEvents Qrab As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Малярная_доля_Ху As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Малярная_доля_Ха As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Button raises Click from mouse or keyboard activation and from PerformClick. A handler on
    ''' CommandButton4 therefore cannot assume the user clicked it. While the button is disabled,
    ''' the user cannot raise Click at all.
    ''' </summary>
    Friend WithEvents CommandButton4 As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Kc As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Fs1 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Fd As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Xt As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Fl As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Kvusl_d2 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' ListBox1 stores its items as Objects and displays each one through ToString. While nothing
    ''' is selected, SelectedIndex is -1 and SelectedItem is Nothing, so code reading the selection
    ''' must check for that first.
    ''' </summary>
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckBox raises CheckedChanged when code sets Checked as well as when the user clicks it.
    ''' With ThreeState off, Checked is only True or False, so this field never reports an
    ''' indeterminate state.
    ''' </summary>
    Friend WithEvents Авт_подобрать_Ду_от_скорости As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Controls on a TabPage that is not selected are not shown, but they still exist and keep
    ''' their values. Code can read and write them while another tab is displayed.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents vid_reg_organa As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Q_tip_rashoda As System.Windows.Forms.ComboBox
    Friend WithEvents P1_tip_davlen As System.Windows.Forms.ComboBox
    Friend WithEvents Q_edizm As System.Windows.Forms.ComboBox
    Friend WithEvents P1 As System.Windows.Forms.TextBox
    Friend WithEvents Q As System.Windows.Forms.TextBox
    Friend WithEvents P1_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents P2_tip_davlen As System.Windows.Forms.ComboBox
    Friend WithEvents P2 As System.Windows.Forms.TextBox
    Friend WithEvents P2_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents m_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents m As System.Windows.Forms.TextBox
    Friend WithEvents t As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Frame_gaz and Frame_jidkost (declared further down) are both Panels. Switching Visible
    ''' between them shows one set of child controls and hides the other at once. Values typed into
    ''' the hidden set stay in place and can still be read.
    ''' </summary>
    Friend WithEvents Frame_gaz As System.Windows.Forms.Panel
    Friend WithEvents Степень_сухости_пара As System.Windows.Forms.TextBox
    Friend WithEvents Label_K As System.Windows.Forms.Label
    Friend WithEvents K As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_Степень_сухости_пара As System.Windows.Forms.Label
    Friend WithEvents a As System.Windows.Forms.TextBox
    Friend WithEvents t_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents Frame_jidkost As System.Windows.Forms.Panel
    Friend WithEvents Pkr_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents Pkr As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Pnp_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents Pnp As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents kin_v_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents kin_v As System.Windows.Forms.TextBox
    Friend WithEvents Плотность_рабочая1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Плотность_рабочая1_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' SelectedIndexChanged fires when code changes SelectedIndex or clears the selection, not only
    ''' when the user picks an item. Filling or resetting sreda or sreda_sost from code therefore
    ''' runs any handler attached to them.
    ''' </summary>
    Friend WithEvents sreda As System.Windows.Forms.ComboBox
    Friend WithEvents sreda_sost As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CommandButton3 As System.Windows.Forms.Button
    Friend WithEvents СИ_Расход_кг_ч As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Because rez_prim is a Label, the user cannot edit or focus it. With UseMnemonic at its
    ''' default of True, an ampersand in its Text is drawn as an underline on the next character
    ''' rather than shown.
    ''' </summary>
    Friend WithEvents rez_prim As System.Windows.Forms.Label
    Friend WithEvents rez_techenie As System.Windows.Forms.Label
    Friend WithEvents T1_C As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents P1_si_Kpa As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Assigning a new Image to a PictureBox such as this one or Диффузор_левый does not dispose
    ''' the previous image. An image loaded and then replaced stays in memory until it is disposed
    ''' or collected.
    ''' </summary>
    Friend WithEvents Диффузор_правый As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Диффузор_левый As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents skorost_V2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents skorost_V2_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents dP_KPa As System.Windows.Forms.TextBox
    Friend WithEvents D2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents skorost_V1 As System.Windows.Forms.TextBox
    Friend WithEvents T2_C As System.Windows.Forms.TextBox
    Friend WithEvents skorost_V1_ediz As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents D1 As System.Windows.Forms.ComboBox
    Friend WithEvents P2_si_Kpa As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents rez_Kv_rasch As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' d_usl holds its items as Objects, like the other ComboBoxes. A number shown in its list
    ''' reaches code only as the item object or its Text, and the Text must be converted before use
    ''' in any calculation.
    ''' </summary>
    Friend WithEvents d_usl As System.Windows.Forms.ComboBox
    Friend WithEvents rez_Kv_prin As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The pages belong to TabControl1 through its TabPages collection. Removing a page from that
    ''' collection hides it without disposing it. SelectedIndexChanged fires when code sets
    ''' SelectedIndex or SelectedTab as well as when the user switches tabs.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Unlike the control fields above, the state declared after these labels is not WithEvents and
    ''' is Private. It has no Handles wiring, and code outside this class cannot reach it.
    ''' </summary>
    Friend WithEvents Label_V2 As System.Windows.Forms.Label
    Friend WithEvents Label_V1 As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private and a Boolean starts as False. Code that reads gotov before it
    ''' is first assigned sees False.
    ''' </summary>
    Dim gotov As Boolean
    ''' <summary>
    ''' Access_BD starts as Nothing. It and the two standard tables declared below must be assigned
    ''' before any member call or indexing, or a NullReferenceException follows.
    ''' </summary>
    Private Access_BD As Class_access_bd

    'Стандартная таблица Ду
    Dim arr_du_standart As UInt32()
    'Стандартная таблица Kvу
    Dim arr_kvu_standart As Double()

    ''' <summary>
    ''' k_iter is a Double and starts at 0.0 until something assigns it.
    ''' </summary>
    Dim k_iter As Double
End Class
