''' <summary>
''' Supplies the colours a professional tool-strip renderer asks for when painting menus, overriding
''' the base colour table. It mixes fixed system colours with shared colour variables, which are
''' read each time a property is queried, so a change to those variables shows up on the next
''' repaint.
''' </summary>
Public Class CoresStrip
    Inherits ProfessionalColorTable

    ''' <summary>
    ''' The menu bar gradient runs from WhiteSmoke to the form background colour.
    ''' </summary>
    Public Overrides ReadOnly Property MenuStripGradientBegin() As System.Drawing.Color
        Get
            Return Color.WhiteSmoke
        End Get
    End Property

    Public Overrides ReadOnly Property MenuStripGradientEnd() As System.Drawing.Color
        Get
            Return vCorFundoFormulario
        End Get
    End Property

    Public Overrides ReadOnly Property MenuBorder() As System.Drawing.Color
        Get
            Return Color.Black
        End Get
    End Property

    ''' <summary>
    ''' Item fill and item border return the same highlight colour, so a hovered item shows as one
    ''' solid box.
    ''' </summary>
    Public Overrides ReadOnly Property MenuItemSelected() As System.Drawing.Color
        Get
            Return vCorDestaqueCampo
        End Get
    End Property
    Public Overrides ReadOnly Property MenuItemBorder() As System.Drawing.Color
        Get
            Return vCorDestaqueCampo
        End Get
    End Property
    Public Sub New()
    End Sub

    ''' <summary>
    ''' A pressed item is filled with a three-stop gradient: White, then NavajoWhite, then Khaki.
    ''' </summary>
    Public Overrides ReadOnly Property MenuItemPressedGradientBegin As Color
        Get
            Return Color.White
        End Get
    End Property

    Public Overrides ReadOnly Property MenuItemPressedGradientMiddle As Color
        Get
            Return Color.NavajoWhite
        End Get
    End Property

    Public Overrides ReadOnly Property MenuItemPressedGradientEnd As Color
        Get
            Return Color.Khaki
        End Get
    End Property

    ''' <summary>
    ''' The drop-down image margin blends three stops, ending on WhiteSmoke.
    ''' </summary>
    Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
        Get
            Return vcorFundoFormPesq
        End Get
    End Property

    Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
        Get
            Return vCorFundoFormulario
        End Get
    End Property

    Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
        Get
            Return Color.WhiteSmoke
        End Get
    End Property
End Class
