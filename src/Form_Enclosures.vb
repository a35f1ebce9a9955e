' Declares the controls and data-access fields of the enclosure form, and overrides Dispose so the
' designer's component container is released along with the form. The controls come in groups that
' share a name stem: a CheckBox for the item, a NumericUpDown ending in _kol and a Label ending in
' _err. They are all declared WithEvents, so handlers can attach to them with Handles clauses. The
' data fields combine one DataSet with several OleDbDataAdapter instances, a DataRelation and an
' OleDbCommandBuilder. Each of these keeps its state for the life of the form instance.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Excel = Microsoft.Office.Interop.Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Enclosures
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Form disposal run even if disposing the component
        ' container throws, so the window handle and child controls are still released.
        Try
            ' Components are disposed only on an explicit Dispose call, when disposing is True.
            ' During finalization other managed objects may already be collected, so only the base
            ' class runs then. The Nothing check covers a form that has no designer components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing on lets the base Form release its own resources in the same mode.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each _err Label shares its name stem with an item control, for example navesnoy_zamok_err
    ''' and navesnoy_zamok.
    ''' </summary>
    Friend WithEvents napolniy_Soed_shkaf_stand_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_Soed_shkaf_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_plata_kab_vvod_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_poper_reik_dveri_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_poper_reik_3_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_poper_reik_2_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_poper_reik_1_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_dver_vikl_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_karman_dok_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_ogranich_dver_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_rim_bolti_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_shkaf_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_naves_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_mont_plata_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_montaj_na_kolonne_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_proushini_usil_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_proushini_standart_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_proushini_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_poper_reika_dveri_err As System.Windows.Forms.Label
    ''' <summary>
    ''' napolniy_poper_reik_1 has a quantity control and an _err Label declared, but no CheckBox
    ''' with that stem.
    ''' </summary>
    Friend WithEvents napolniy_poper_reik_1_kol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The germo1 to germo3 triples repeat the CheckBox, quantity and _err pattern for three
    ''' variants of the panel_kab_vvod item.
    ''' </summary>
    Friend WithEvents napolniy_panel_kab_vvod_germo3_kol As System.Windows.Forms.NumericUpDown
    Friend WithEvents napolniy_panel_kab_vvod_germo3_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_panel_kab_vvod_germo3 As System.Windows.Forms.CheckBox
    Friend WithEvents napolniy_panel_kab_vvod_germo2_kol As System.Windows.Forms.NumericUpDown
    Friend WithEvents napolniy_panel_kab_vvod_germo2_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_panel_kab_vvod_germo2 As System.Windows.Forms.CheckBox
    Friend WithEvents napolniy_panel_kab_vvod_germo1_kol As System.Windows.Forms.NumericUpDown
    Friend WithEvents napolniy_panel_kab_vvod_germo1_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_panel_kab_vvod_germo1 As System.Windows.Forms.CheckBox
    Friend WithEvents napolniy_panel_kab_vvod_kol As System.Windows.Forms.NumericUpDown
    Friend WithEvents napolniy_panel_kab_vvod_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_panel_kab_vvod As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents napolniy_zamok_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_zamok As System.Windows.Forms.CheckBox
    Friend WithEvents napolniy_naves_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_naves As System.Windows.Forms.CheckBox
    Friend WithEvents navesnoy_zamok_err As System.Windows.Forms.Label
    Friend WithEvents navesnoy_zamok As System.Windows.Forms.CheckBox
    Friend WithEvents shkaf_v_komplekte_err As System.Windows.Forms.Label
    Friend WithEvents shkaf_v_sbore_err As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents napolniy_cokol As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_copy_to_buf As System.Windows.Forms.Button
    ''' <summary>
    ''' The seven grid columns are fields, so code can reach a column by name instead of by index.
    ''' </summary>
    Friend WithEvents article As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kolvo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stoimost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents srok As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naimen_from_price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents napolniy_cokol200_err As System.Windows.Forms.Label
    Friend WithEvents napolniy_cokol100_err As System.Windows.Forms.Label

    ''' <summary>
    ''' k_basket starts at 0 for each new form instance.
    ''' </summary>
    Private k_basket As Integer
    ''' <summary>
    ''' Two separate Class_access_bd fields are held side by side, and both are Nothing until
    ''' assigned.
    ''' </summary>
    Private DB_Price As Class_access_bd
    Private DB_puskoreg As Class_access_bd
    Private Data_Table As DataTable
    ''' <summary>
    ''' DS is Public, so code outside the form can read it. A DataRelation such as DRel links tables
    ''' only within one DataSet, so related tables must share DS.
    ''' </summary>
    Public DS As DataSet
    ''' <summary>
    ''' Each OleDbDataAdapter keeps its own commands, so several tables can be filled into DS
    ''' independently.
    ''' </summary>
    Private DA_suppliers As OleDbDataAdapter
    Private DA1 As OleDbDataAdapter
    Private DA_sizes As OleDbDataAdapter
    Private DA3 As OleDbDataAdapter
    Private DA4 As OleDbDataAdapter
    Public DRel As DataRelation
    ''' <summary>
    ''' An OleDbCommandBuilder derives insert, update and delete commands from a single-table
    ''' select, and it needs that select to return a key column.
    ''' </summary>
    Public CB As OleDbCommandBuilder

End Class
