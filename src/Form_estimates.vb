' Declares part of a Windows Forms estimates form: the control fields the designer wires up,
' tooltip texts that define three process-control terms, and class-level fields for one resource
' and for table 3. Every field here is shared state of the class, so any method of the partial
' class can read or overwrite it, and the values last as long as the form instance. The resource
' fields are single values, not a list, so they describe one resource at a time: loading a second
' resource overwrites the first. The Office interop and OLE DB imports let the rest of the class
' use those types without full qualification.
Imports Microsoft.Office.Interop
Imports Microsoft.Office

Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_estimates
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents LinkLabel34 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events; assigning a
    ''' different control instance to a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents LinkLabel35 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel36 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel37 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Lab_proekt2 As System.Windows.Forms.Label
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Lab_proekt8 As System.Windows.Forms.Label
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel49 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Each grid column has its own field, so code can refer to a column through the field instead
    ''' of by index or by name string; a column's position in the grid comes from the grid's Columns
    ''' collection and display index, not from the order of these declarations.
    ''' </summary>
    Friend WithEvents number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naimenovanie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kolvo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kolvo_operacii As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kolvo_peremennih As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kolvo_upr_vozd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tou1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tou2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents popravoch_koef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lab2_obekti_upr As System.Windows.Forms.Label
    Friend WithEvents CB_3SelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_add_to_spec_in_res As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage

    '****************************************************************************************************************
#Region "Глобальные переменные"
    Const UID_KTS As String = "324123falkfqsdgnpn534dshd265" ' уникальный номер программного средства (на основании реестра Мининобрнауки России) 

    ''' <summary>
    ''' Each tooltip text is joined from literals with &amp; and vbCrLf, so it is still one
    ''' compile-time constant string with hard line breaks; the breaks keep a long definition
    ''' readable, since the tooltip would otherwise draw it as one wide line.
    ''' </summary>
    Const ВСПЛЫВАЮЩАЯ_ПОДСКАЗКА_2ОБЪЕКТЫ_ОПЕРАЦИЯ As String = "Законченная часть (стадия) технологического процесса, характеризуемая однородностью действий, производимых над предметом производства," & vbCrLf & _
        "и в связи с этим сосредоточенностью. как правило, в пределах одного рабочего места, одного механизма, одной зоны агрегата (установки)." & vbCrLf & _
        "Примечание. Примерами технологической операции являются: загрузка, нагрев, томление, штамповка, травление, дробление, резка, сварка, рассев, обжиг, клеймение," & vbCrLf & _
        "окраска, подача газа к горелке, подача воды в контур рециркуляции, создание разрежения в топке, упаковка, транспортирование, складирование и т.д."

    ''' <summary>
    ''' Defines a process variable as an analog or discrete value that describes the state of the
    ''' complex, how it runs, or its results, and gives examples such as furnace temperature or
    ''' shaft speed.
    ''' </summary>
    Const ВСПЛЫВАЮЩАЯ_ПОДСКАЗКА_2ОБЪЕКТЫ_ПЕРЕМЕННАЯ As String = "Аналоговая или дискретная величина (параметр), принимающая различные значения и характеризующая либо состояние АТК, либо процесс функционирования АТК, либо его результаты." & vbCrLf & _
        "Примечание. Примерами переменной являются: температура в рабочем пространстве печи, давление под колошником, расход охлаждающей жидкости, скорость вращения вала," & vbCrLf & _
        "напряжение на клеммах, содержание окиси кальция в сырьевой муке, сигнал о состоянии, в котором находится механизм (агрегат), и т. д."

    ''' <summary>
    ''' Defines a control action as a signal or command the automation produces by an algorithm to
    ''' act on the process, and gives examples such as switching a unit on or an emergency stop.
    ''' </summary>
    Const ВСПЛЫВАЮЩАЯ_ПОДСКАЗКА_2ОБЪЕКТЫ_УПР_ВОЗД As String = "Воздействие (сигнал, совокупность сигналов, команда), вырабатываемое комплексом средств автоматизации АСУТП но определенному алгоритму," & vbCrLf & _
        "предназначенное для целенаправленного влияния (непосредственно или через персонал) на процесс функционирования АТК и характеризующееся" & vbCrLf & _
        "специфической (присущей только ему) логической структурой на цифровом уровне и линией связи с управляемым органом на физическом уровне." & vbCrLf & _
        "Примечание. Примерами управляющих воздействий являются: включение механизма (агрегата), аварийное отключение механизма (агрегата), выбор" & vbCrLf & _
        "стеллажа для складирования изделия, изменение расхода воды на oxлаждение рабочего инструмента, команда на повалку конвентера," & vbCrLf & _
        "запрет включения двигателя, рекомендация по содержанию легирующей добавки в шихте и т. д."

    '---------------------------------------------------------------------

    'Ресурсы

    Dim Ресурс_Артикул As String
    ''' <summary>
    ''' A class-level Dim is Private to the form. Until assigned, the strings are Nothing and the
    ''' Doubles are 0, so code that reads these fields before a resource is loaded gets those
    ''' defaults.
    ''' </summary>
    Dim Ресурс_Компания As String
    Dim Ресурс_наименование As String
    Dim ед_измерения_ресурса As String
    Dim Цена_ресурса As Double
    Dim Ресурс_Единица_Тарифа As Double
    Dim Ресурс_Валюта As String

    '-----------

    '*************************************************************************************
    'Таблица 3
    ''' <summary>
    ''' Starts at 0. Nothing in the declaration binds it to the bounds of arr_table3, so any use as
    ''' an index must be checked against UBound separately.
    ''' </summary>
    Dim k_table3 As Integer

#End Region
    '-------------------------------------------------------------------------------------------------

End Class
