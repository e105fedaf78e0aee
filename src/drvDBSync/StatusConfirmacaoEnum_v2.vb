Option Strict On
Option Explicit On


Namespace drvDBSync
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Enum StatusConfirmacaoEnum_v2
        
        '''<remarks/>
        NaoProcessado
        
        '''<remarks/>
        Processado
        
        '''<remarks/>
        PedidoReenviado
    End Enum
    
End Namespace
