<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0")>  _
Friend NotInheritable Class SettingsDalroZo
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As SettingsDalroZo = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New SettingsDalroZo()),SettingsDalroZo)
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New()
    End Sub
    
    Public Shared ReadOnly Property [Default]() As SettingsDalroZo
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property full_path_bd() As String
        Get
            Return CType(Me("full_path_bd"),String)
        End Get
        Set
            Me("full_path_bd") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_nazvanie_organizacii() As String
        Get
            Return CType(Me("DK_nazvanie_organizacii"),String)
        End Get
        Set
            Me("DK_nazvanie_organizacii") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_logotip() As String
        Get
            Return CType(Me("DK_logotip"),String)
        End Get
        Set
            Me("DK_logotip") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_adres() As String
        Get
            Return CType(Me("DK_adres"),String)
        End Get
        Set
            Me("DK_adres") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_telephone() As String
        Get
            Return CType(Me("DK_telephone"),String)
        End Get
        Set
            Me("DK_telephone") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_email() As String
        Get
            Return CType(Me("DK_email"),String)
        End Get
        Set
            Me("DK_email") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_cite() As String
        Get
            Return CType(Me("DK_cite"),String)
        End Get
        Set
            Me("DK_cite") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_inn() As String
        Get
            Return CType(Me("DK_inn"),String)
        End Get
        Set
            Me("DK_inn") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_kpp() As String
        Get
            Return CType(Me("DK_kpp"),String)
        End Get
        Set
            Me("DK_kpp") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_nazvanie_banka() As String
        Get
            Return CType(Me("DK_nazvanie_banka"),String)
        End Get
        Set
            Me("DK_nazvanie_banka") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_rschet() As String
        Get
            Return CType(Me("DK_rschet"),String)
        End Get
        Set
            Me("DK_rschet") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_kschet() As String
        Get
            Return CType(Me("DK_kschet"),String)
        End Get
        Set
            Me("DK_kschet") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_bik() As String
        Get
            Return CType(Me("DK_bik"),String)
        End Get
        Set
            Me("DK_bik") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ZS_po_statusu() As Boolean
        Get
            Return CType(Me("ZS_po_statusu"),Boolean)
        End Get
        Set
            Me("ZS_po_statusu") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Проверен")>  _
    Public Property ZS_status_from() As String
        Get
            Return CType(Me("ZS_status_from"),String)
        End Get
        Set
            Me("ZS_status_from") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ZS_izmenit_status_poziciy() As Boolean
        Get
            Return CType(Me("ZS_izmenit_status_poziciy"),Boolean)
        End Get
        Set
            Me("ZS_izmenit_status_poziciy") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("В заказ")>  _
    Public Property ZS_status_to() As String
        Get
            Return CType(Me("ZS_status_to"),String)
        End Get
        Set
            Me("ZS_status_to") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ON_pokazivat_name_file_in_kolontitul() As Boolean
        Get
            Return CType(Me("ON_pokazivat_name_file_in_kolontitul"),Boolean)
        End Get
        Set
            Me("ON_pokazivat_name_file_in_kolontitul") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property ON_pokazivat_blok_reklami() As Boolean
        Get
            Return CType(Me("ON_pokazivat_blok_reklami"),Boolean)
        End Get
        Set
            Me("ON_pokazivat_blok_reklami") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("65")>  _
    Public Property nacenka_def() As Double
        Get
            Return CType(Me("nacenka_def"),Double)
        End Get
        Set
            Me("nacenka_def") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
    Public Property nacenka_rek() As Double
        Get
            Return CType(Me("nacenka_rek"),Double)
        End Get
        Set
            Me("nacenka_rek") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
    Public Property nacenka_min() As Double
        Get
            Return CType(Me("nacenka_min"),Double)
        End Get
        Set
            Me("nacenka_min") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property reg_state() As String
        Get
            Return CType(Me("reg_state"),String)
        End Get
        Set
            Me("reg_state") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property reg_serrial() As String
        Get
            Return CType(Me("reg_serrial"),String)
        End Get
        Set
            Me("reg_serrial") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property AL_level() As String
        Get
            Return CType(Me("AL_level"),String)
        End Get
        Set
            Me("AL_level") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property AL_password() As String
        Get
            Return CType(Me("AL_password"),String)
        End Get
        Set
            Me("AL_password") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Данное предложение носит предварительный характер и может являться предметом для дал"& _ 
        "ьнейшего обсуждения и согласования.")>  _
    Public Property TKP_Prim3() As String
        Get
            Return CType(Me("TKP_Prim3"),String)
        End Get
        Set
            Me("TKP_Prim3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property TKP_Prim4() As String
        Get
            Return CType(Me("TKP_Prim4"),String)
        End Get
        Set
            Me("TKP_Prim4") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property TKP_Prim5() As String
        Get
            Return CType(Me("TKP_Prim5"),String)
        End Get
        Set
            Me("TKP_Prim5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property TKP_Prim6() As String
        Get
            Return CType(Me("TKP_Prim6"),String)
        End Get
        Set
            Me("TKP_Prim6") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property TKP_Prim7() As String
        Get
            Return CType(Me("TKP_Prim7"),String)
        End Get
        Set
            Me("TKP_Prim7") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property TKP_Prim8() As String
        Get
            Return CType(Me("TKP_Prim8"),String)
        End Get
        Set
            Me("TKP_Prim8") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property TKP_Prim9() As String
        Get
            Return CType(Me("TKP_Prim9"),String)
        End Get
        Set
            Me("TKP_Prim9") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property TKP_Prim10() As String
        Get
            Return CType(Me("TKP_Prim10"),String)
        End Get
        Set
            Me("TKP_Prim10") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property TKP_Prim_on3() As Boolean
        Get
            Return CType(Me("TKP_Prim_on3"),Boolean)
        End Get
        Set
            Me("TKP_Prim_on3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_Prim_on4() As Boolean
        Get
            Return CType(Me("TKP_Prim_on4"),Boolean)
        End Get
        Set
            Me("TKP_Prim_on4") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_Prim_on5() As Boolean
        Get
            Return CType(Me("TKP_Prim_on5"),Boolean)
        End Get
        Set
            Me("TKP_Prim_on5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_Prim_on6() As Boolean
        Get
            Return CType(Me("TKP_Prim_on6"),Boolean)
        End Get
        Set
            Me("TKP_Prim_on6") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_Prim_on7() As Boolean
        Get
            Return CType(Me("TKP_Prim_on7"),Boolean)
        End Get
        Set
            Me("TKP_Prim_on7") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_Prim_on8() As Boolean
        Get
            Return CType(Me("TKP_Prim_on8"),Boolean)
        End Get
        Set
            Me("TKP_Prim_on8") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_Prim_on9() As Boolean
        Get
            Return CType(Me("TKP_Prim_on9"),Boolean)
        End Get
        Set
            Me("TKP_Prim_on9") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_Prim_on10() As Boolean
        Get
            Return CType(Me("TKP_Prim_on10"),Boolean)
        End Get
        Set
            Me("TKP_Prim_on10") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property TKP_Prim_on2() As Boolean
        Get
            Return CType(Me("TKP_Prim_on2"),Boolean)
        End Get
        Set
            Me("TKP_Prim_on2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property TKP_Prim_on1() As Boolean
        Get
            Return CType(Me("TKP_Prim_on1"),Boolean)
        End Get
        Set
            Me("TKP_Prim_on1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property Nacenka_po_tarifu() As Boolean
        Get
            Return CType(Me("Nacenka_po_tarifu"),Boolean)
        End Get
        Set
            Me("Nacenka_po_tarifu") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property full_path_folder() As String
        Get
            Return CType(Me("full_path_folder"),String)
        End Get
        Set
            Me("full_path_folder") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property AL_predupr_o_poteri_bd() As Boolean
        Get
            Return CType(Me("AL_predupr_o_poteri_bd"),Boolean)
        End Get
        Set
            Me("AL_predupr_o_poteri_bd") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property DK_Ruk_s_pravom_podpis() As Boolean
        Get
            Return CType(Me("DK_Ruk_s_pravom_podpis"),Boolean)
        End Get
        Set
            Me("DK_Ruk_s_pravom_podpis") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Директор")>  _
    Public Property DK_podpisant_doljnost() As String
        Get
            Return CType(Me("DK_podpisant_doljnost"),String)
        End Get
        Set
            Me("DK_podpisant_doljnost") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property DK_podpisant() As String
        Get
            Return CType(Me("DK_podpisant"),String)
        End Get
        Set
            Me("DK_podpisant") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property Oshibka_activacii_prob_versii() As Boolean
        Get
            Return CType(Me("Oshibka_activacii_prob_versii"),Boolean)
        End Get
        Set
            Me("Oshibka_activacii_prob_versii") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property BD_ispolzovat_local_BD() As Boolean
        Get
            Return CType(Me("BD_ispolzovat_local_BD"),Boolean)
        End Get
        Set
            Me("BD_ispolzovat_local_BD") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property Predup_o_konce_prob_versii() As Boolean
        Get
            Return CType(Me("Predup_o_konce_prob_versii"),Boolean)
        End Get
        Set
            Me("Predup_o_konce_prob_versii") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property reg_pole1() As String
        Get
            Return CType(Me("reg_pole1"),String)
        End Get
        Set
            Me("reg_pole1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property reg_pole2() As String
        Get
            Return CType(Me("reg_pole2"),String)
        End Get
        Set
            Me("reg_pole2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property reg_pole3() As String
        Get
            Return CType(Me("reg_pole3"),String)
        End Get
        Set
            Me("reg_pole3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property reg_pole4() As String
        Get
            Return CType(Me("reg_pole4"),String)
        End Get
        Set
            Me("reg_pole4") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0.8")>  _
    Public Property Smeta_popr_koef() As Decimal
        Get
            Return CType(Me("Smeta_popr_koef"),Decimal)
        End Get
        Set
            Me("Smeta_popr_koef") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0,3")>  _
    Public Property Smeta_skidka_ot_tarifa() As String
        Get
            Return CType(Me("Smeta_skidka_ot_tarifa"),String)
        End Get
        Set
            Me("Smeta_skidka_ot_tarifa") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Проект")>  _
    Public Property Smeta_resurs_article() As String
        Get
            Return CType(Me("Smeta_resurs_article"),String)
        End Get
        Set
            Me("Smeta_resurs_article") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property Smeta_resurs_supplier() As String
        Get
            Return CType(Me("Smeta_resurs_supplier"),String)
        End Get
        Set
            Me("Smeta_resurs_supplier") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Разработка проектной документации")>  _
    Public Property Smeta_resurs_naimen() As String
        Get
            Return CType(Me("Smeta_resurs_naimen"),String)
        End Get
        Set
            Me("Smeta_resurs_naimen") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("ч.-м.")>  _
    Public Property Smeta_resurs_ed_izm() As String
        Get
            Return CType(Me("Smeta_resurs_ed_izm"),String)
        End Get
        Set
            Me("Smeta_resurs_ed_izm") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100000")>  _
    Public Property Smeta_resurs_cena_res() As String
        Get
            Return CType(Me("Smeta_resurs_cena_res"),String)
        End Get
        Set
            Me("Smeta_resurs_cena_res") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property Smeta_resurs_from_bd() As Boolean
        Get
            Return CType(Me("Smeta_resurs_from_bd"),Boolean)
        End Get
        Set
            Me("Smeta_resurs_from_bd") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property TKP_Proekt_cena_za_poz() As Boolean
        Get
            Return CType(Me("TKP_Proekt_cena_za_poz"),Boolean)
        End Get
        Set
            Me("TKP_Proekt_cena_za_poz") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_Proekt_article() As Boolean
        Get
            Return CType(Me("TKP_Proekt_article"),Boolean)
        End Get
        Set
            Me("TKP_Proekt_article") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property TKP_Proekt_group() As Boolean
        Get
            Return CType(Me("TKP_Proekt_group"),Boolean)
        End Get
        Set
            Me("TKP_Proekt_group") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property TKP_Spec_obsh_stoimost() As Boolean
        Get
            Return CType(Me("TKP_Spec_obsh_stoimost"),Boolean)
        End Get
        Set
            Me("TKP_Spec_obsh_stoimost") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_Spec_cena_za_poz() As Boolean
        Get
            Return CType(Me("TKP_Spec_cena_za_poz"),Boolean)
        End Get
        Set
            Me("TKP_Spec_cena_za_poz") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property TKP_Spec_article() As Boolean
        Get
            Return CType(Me("TKP_Spec_article"),Boolean)
        End Get
        Set
            Me("TKP_Spec_article") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property TKP_Spec_supplier() As Boolean
        Get
            Return CType(Me("TKP_Spec_supplier"),Boolean)
        End Get
        Set
            Me("TKP_Spec_supplier") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property TKP_Spec_kolvo() As Boolean
        Get
            Return CType(Me("TKP_Spec_kolvo"),Boolean)
        End Get
        Set
            Me("TKP_Spec_kolvo") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_skrit_raboti_v_mater() As Boolean
        Get
            Return CType(Me("TKP_skrit_raboti_v_mater"),Boolean)
        End Get
        Set
            Me("TKP_skrit_raboti_v_mater") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_raboti_odnoy_poz() As Boolean
        Get
            Return CType(Me("TKP_raboti_odnoy_poz"),Boolean)
        End Get
        Set
            Me("TKP_raboti_odnoy_poz") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Электромонтажные работы")>  _
    Public Property TKP_raboti_odnoy_poz_naimen() As String
        Get
            Return CType(Me("TKP_raboti_odnoy_poz_naimen"),String)
        End Get
        Set
            Me("TKP_raboti_odnoy_poz_naimen") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property TKP_raboti_odnoy_poz_procent() As Double
        Get
            Return CType(Me("TKP_raboti_odnoy_poz_procent"),Double)
        End Get
        Set
            Me("TKP_raboti_odnoy_poz_procent") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_show_comments() As Boolean
        Get
            Return CType(Me("TKP_show_comments"),Boolean)
        End Get
        Set
            Me("TKP_show_comments") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_group_odinak_poz() As Boolean
        Get
            Return CType(Me("TKP_group_odinak_poz"),Boolean)
        End Get
        Set
            Me("TKP_group_odinak_poz") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property TKP_Proekt() As Boolean
        Get
            Return CType(Me("TKP_Proekt"),Boolean)
        End Get
        Set
            Me("TKP_Proekt") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TKP_Spec() As Boolean
        Get
            Return CType(Me("TKP_Spec"),Boolean)
        End Get
        Set
            Me("TKP_Spec") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property ZS_Grup_suppliers() As Boolean
        Get
            Return CType(Me("ZS_Grup_suppliers"),Boolean)
        End Get
        Set
            Me("ZS_Grup_suppliers") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property Poisk_analogov_Pokaz_all_element_dostupn_dlya_zameni() As Boolean
        Get
            Return CType(Me("Poisk_analogov_Pokaz_all_element_dostupn_dlya_zameni"),Boolean)
        End Get
        Set
            Me("Poisk_analogov_Pokaz_all_element_dostupn_dlya_zameni") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property Poisk_analogov_Avtomatich_markirovka() As Boolean
        Get
            Return CType(Me("Poisk_analogov_Avtomatich_markirovka"),Boolean)
        End Get
        Set
            Me("Poisk_analogov_Avtomatich_markirovka") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property Poisk_analogov_Ubrat_markirovk_pri_zakritii() As Boolean
        Get
            Return CType(Me("Poisk_analogov_Ubrat_markirovk_pri_zakritii"),Boolean)
        End Get
        Set
            Me("Poisk_analogov_Ubrat_markirovk_pri_zakritii") = value
        End Set
    End Property
End Class
