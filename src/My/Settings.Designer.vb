Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0"),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property mostrarBarraFerramentas() As Boolean
            Get
                Return CType(Me("mostrarBarraFerramentas"), Boolean)
            End Get
            Set(value As Boolean)
                Me("mostrarBarraFerramentas") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property mostrarBarraStatus() As Boolean
            Get
                Return CType(Me("mostrarBarraStatus"), Boolean)
            End Get
            Set(value As Boolean)
                Me("mostrarBarraStatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property BarraFerramentasTopo() As Boolean
            Get
                Return CType(Me("BarraFerramentasTopo"), Boolean)
            End Get
            Set(value As Boolean)
                Me("BarraFerramentasTopo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BarraFerramentasEsquerda() As Boolean
            Get
                Return CType(Me("BarraFerramentasEsquerda"), Boolean)
            End Get
            Set(value As Boolean)
                Me("BarraFerramentasEsquerda") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BarraFerramentasDireita() As Boolean
            Get
                Return CType(Me("BarraFerramentasDireita"), Boolean)
            End Get
            Set(value As Boolean)
                Me("BarraFerramentasDireita") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property mostrartextomenuprin() As Boolean
            Get
                Return CType(Me("mostrartextomenuprin"), Boolean)
            End Get
            Set(value As Boolean)
                Me("mostrartextomenuprin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>
        Public Property vcorfontes() As Global.System.Drawing.Color
            Get
                Return CType(Me("vcorfontes"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("vcorfontes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("White")>
        Public Property vcorpadrao() As Global.System.Drawing.Color
            Get
                Return CType(Me("vcorpadrao"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("vcorpadrao") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Control")>
        Public Property vcorfundoform() As Global.System.Drawing.Color
            Get
                Return CType(Me("vcorfundoform"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("vcorfundoform") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Control")>
        Public Property vcorfundoformpesq() As Global.System.Drawing.Color
            Get
                Return CType(Me("vcorfundoformpesq"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("vcorfundoformpesq") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("LightYellow")>
        Public Property vcordestaque() As Global.System.Drawing.Color
            Get
                Return CType(Me("vcordestaque"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("vcordestaque") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property padraovet() As Boolean
            Get
                Return CType(Me("padraovet"), Boolean)
            End Get
            Set(value As Boolean)
                Me("padraovet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Datachk() As String
            Get
                Return CType(Me("Datachk"), String)
            End Get
            Set(value As String)
                Me("Datachk") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property confirmarimpressora() As Boolean
            Get
                Return CType(Me("confirmarimpressora"), Boolean)
            End Get
            Set(value As Boolean)
                Me("confirmarimpressora") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("50")>
        Public Property qtdregpgpedidos() As String
            Get
                Return CType(Me("qtdregpgpedidos"), String)
            End Get
            Set(value As String)
                Me("qtdregpgpedidos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>
        Public Property IPServer() As String
            Get
                Return CType(Me("IPServer"), String)
            End Get
            Set(value As String)
                Me("IPServer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("3306")>
        Public Property PortaBase() As String
            Get
                Return CType(Me("PortaBase"), String)
            End Get
            Set(value As String)
                Me("PortaBase") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("jalnenex")>
        Public Property UserBanco() As String
            Get
                Return CType(Me("UserBanco"), String)
            End Get
            Set(value As String)
                Me("UserBanco") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("jalnenex")>
        Public Property PswBanco() As String
            Get
                Return CType(Me("PswBanco"), String)
            End Get
            Set(value As String)
                Me("PswBanco") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("jalnenex")>
        Public Property DataBaseName() As String
            Get
                Return CType(Me("DataBaseName"), String)
            End Get
            Set(value As String)
                Me("DataBaseName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>
        Public Property IPServerWeb() As String
            Get
                Return CType(Me("IPServerWeb"), String)
            End Get
            Set(value As String)
                Me("IPServerWeb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("3306")>
        Public Property PortaBaseWeb() As String
            Get
                Return CType(Me("PortaBaseWeb"), String)
            End Get
            Set(value As String)
                Me("PortaBaseWeb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("jalnenex")>
        Public Property UserBancoWeb() As String
            Get
                Return CType(Me("UserBancoWeb"), String)
            End Get
            Set(value As String)
                Me("UserBancoWeb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("jalnenex")>
        Public Property PswBancoWeb() As String
            Get
                Return CType(Me("PswBancoWeb"), String)
            End Get
            Set(value As String)
                Me("PswBancoWeb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("jalnenexweb")>
        Public Property DataBaseNameWeb() As String
            Get
                Return CType(Me("DataBaseNameWeb"), String)
            End Get
            Set(value As String)
                Me("DataBaseNameWeb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("jalnenexmonitor")>
        Public Property DataBaseNameMonitor() As String
            Get
                Return CType(Me("DataBaseNameMonitor"), String)
            End Get
            Set(value As String)
                Me("DataBaseNameMonitor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8087/smsbarato/enviar?chave={0}&telefone={1}&mensagem={2}")>
        Public Property EnderecoEnvioSMSBarato() As String
            Get
                Return CType(Me("EnderecoEnvioSMSBarato"), String)
            End Get
            Set(value As String)
                Me("EnderecoEnvioSMSBarato") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8087/smsbarato/saldo?chave={0}")>
        Public Property EnderecoSaldoSMSBarato() As String
            Get
                Return CType(Me("EnderecoSaldoSMSBarato"), String)
            End Get
            Set(value As String)
                Me("EnderecoSaldoSMSBarato") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8087/smslegal/?ta=")>
        Public Property EnderecoSMSLegal() As String
            Get
                Return CType(Me("EnderecoSMSLegal"), String)
            End Get
            Set(value As String)
                Me("EnderecoSMSLegal") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8087/locasms/enviar?usuario={0}&senha={1}&telefone={2}&mensagem={3}")>
        Public Property EnderecoEnvioLocaSMS() As String
            Get
                Return CType(Me("EnderecoEnvioLocaSMS"), String)
            End Get
            Set(value As String)
                Me("EnderecoEnvioLocaSMS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8087/locasms/saldo?usuario={0}&senha={1}")>
        Public Property EnderecoSaldoLocaSMS() As String
            Get
                Return CType(Me("EnderecoSaldoLocaSMS"), String)
            End Get
            Set(value As String)
                Me("EnderecoSaldoLocaSMS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8087/comtele/")>
        Public Property EnderecoSMSComtele() As String
            Get
                Return CType(Me("EnderecoSMSComtele"), String)
            End Get
            Set(value As String)
                Me("EnderecoSMSComtele") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>
        Public Property EnderecoTesteInternet() As String
            Get
                Return CType(Me("EnderecoTesteInternet"), String)
            End Get
            Set(value As String)
                Me("EnderecoTesteInternet") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.Jalnenex.My.MySettings
            Get
                Return Global.Jalnenex.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
