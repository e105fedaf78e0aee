' Types named by the drvDBSync contract and records that no file held. Only the members the other
' files of this folder use are written; the rest of each record stays out.
Namespace drvDBSync

    ''' <summary>
    ''' Base of ct_AmostraEtiqueta_v2, which calls RaisePropertyChanged from its setter.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_AmostraEtiqueta_v2))>  _
    Public Class ct_Amostra_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_Resultado_v1
        Inherits Object
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ResultadoTexto_v2
        Inherits Object
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ResultadoImagem_v2
        Inherits Object
    End Class

End Namespace
