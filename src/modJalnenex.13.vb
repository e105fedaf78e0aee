Partial Module modJalnenex

    ''' <summary>
    ''' How results are stored for the internet (vMetodoArmazenamento); Versao2 is the web
    ''' database of the results site.
    ''' </summary>
    Public Enum EnmMetodosArmazenamento
        Versao2 = 2
    End Enum

End Module
