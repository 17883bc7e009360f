Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0")>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=.;Initial Catalog=JETPOS;Integrated Security=True;")>
        Public ReadOnly Property B_SQL() As String
            Get
                Return CType(Me("B_SQL"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("System.Data.SqlClient")>
        Public ReadOnly Property SQL_Saglayici() As String
            Get
                Return CType(Me("SQL_Saglayici"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property L_SQL() As String
            Get
                Return CType(Me("L_SQL"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property T_SQL() As String
            Get
                Return CType(Me("T_SQL"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("tbl_001_")>
        Public ReadOnly Property KUL_tfrm() As String
            Get
                Return CType(Me("KUL_tfrm"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("tbl_001_01_")>
        Public ReadOnly Property KUL_tper() As String
            Get
                Return CType(Me("KUL_tper"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("tbl_001_")>
        Public ReadOnly Property KUL_tfrm_M() As String
            Get
                Return CType(Me("KUL_tfrm_M"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property KUL_FIRMA() As Integer
            Get
                Return CType(Me("KUL_FIRMA"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property DEPO_LOCAL() As Integer
            Get
                Return CType(Me("DEPO_LOCAL"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property SUBE_LOCAL() As Integer
            Get
                Return CType(Me("SUBE_LOCAL"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property LKASA1() As Integer
            Get
                Return CType(Me("LKASA1"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property LBANKA1() As Integer
            Get
                Return CType(Me("LBANKA1"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public ReadOnly Property LBANKA2() As Integer
            Get
                Return CType(Me("LBANKA2"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public ReadOnly Property KUR_EURO_ID() As Integer
            Get
                Return CType(Me("KUR_EURO_ID"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("3")>
        Public ReadOnly Property KUR_DOLAR_ID() As Integer
            Get
                Return CType(Me("KUR_DOLAR_ID"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property LSEHIR() As String
            Get
                Return CType(Me("LSEHIR"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public ReadOnly Property EFYSKontrol() As Boolean
            Get
                Return CType(Me("EFYSKontrol"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property EFYSMail() As String
            Get
                Return CType(Me("EFYSMail"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property EFYSSeriNo() As String
            Get
                Return CType(Me("EFYSSeriNo"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://efatura.izibiz.com.tr/AuthenticationWS")>
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)>
        Public ReadOnly Property JetPosMn_izibiz_login_AuthenticationWS() As String
            Get
                Return CType(Me("JetPosMn_izibiz_login_AuthenticationWS"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://efatura.izibiz.com.tr/EInvoiceWS")>
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)>
        Public ReadOnly Property JetPosMn_izibiz_efatura_EFaturaOIB() As String
            Get
                Return CType(Me("JetPosMn_izibiz_efatura_EFaturaOIB"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://efatura.izibiz.com.tr/EIArchiveWS/EFaturaArchive")>
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)>
        Public ReadOnly Property JetPosMn_izibiz_earsiv_EFaturaArchive() As String
            Get
                Return CType(Me("JetPosMn_izibiz_earsiv_EFaturaArchive"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.JetPosMn.My.MySettings
            Get
                Return Global.JetPosMn.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
