''' <summary>
''' Defines two colour themes as structures of shared Color fields, read by palette and role name
''' without creating any instance. Both themes use the same field names for menu, header, desktop,
''' footer and message colours, so a reference can move from one structure to the other when it uses
''' only those shared names. Esquema_1 also defines Logo_CorDeFundo and Aplicacao_CorDeFundo, which
''' Exemplo lacks.
''' </summary>
Module Estilo

    ''' <summary>
    ''' Fields are Shared and not constants, so any code can reassign them at run time and every
    ''' later reader then sees the new colour.
    ''' </summary>
    Structure Esquema_1
        Public Shared CordeFundo As Color = Color.FromArgb(31, 30, 68)
        Public Shared Logo_CorDeFundo As Color = Color.FromArgb(77, 77, 77)
        Public Shared Aplicacao_CorDeFundo As Color = Color.FromArgb(77, 77, 77)
        Public Shared Menu_CordeFundo As Color = Color.FromArgb(103, 103, 103)
        Public Shared Menu_CorDoTexto As Color = Color.FromArgb(255, 255, 255)
        Public Shared Menu_BotaoActivo As Color = Color.FromArgb(52, 116, 208)
        Public Shared Menu_BotaoActivoCorDoTexto As Color = Color.FromArgb(255, 255, 255)
        Public Shared Menu_Marcador As Color = Color.FromArgb(52, 116, 208)
        Public Shared Cabecalho_CordeFundo As Color = Color.FromArgb(77, 77, 77)
        Public Shared Desktop_CordeFundo As Color = Color.FromArgb(255, 255, 255)
        Public Shared Rodape_CordeFundo As Color = Color.FromArgb(77, 77, 77)
        Public Shared mensagem_CorDotexto As Color = Color.FromArgb(255, 255, 255)
        Public Shared Licenciado_CorDotexto As Color = Color.FromArgb(255, 255, 255)
        Public Shared DataValidade_CorDotexto As Color = Color.FromArgb(255, 255, 255)


    End Structure

    ''' <summary>
    ''' Here the menu, header, desktop and footer backgrounds all repeat CordeFundo.
    ''' </summary>
    Structure Exemplo
        Public Shared CordeFundo As Color = Color.FromArgb(31, 30, 68)
        Public Shared Menu_CordeFundo As Color = Color.FromArgb(31, 30, 68)
        Public Shared Menu_CorDoTexto As Color = Color.Gainsboro
        Public Shared Menu_BotaoActivo As Color = Color.Orange
        Public Shared Menu_BotaoActivoCorDoTexto As Color = Color.Orange
        Public Shared Menu_Marcador As Color = Color.Orange
        Public Shared Cabecalho_CordeFundo As Color = Color.FromArgb(31, 30, 68)
        Public Shared Desktop_CordeFundo As Color = Color.FromArgb(31, 30, 68)
        Public Shared Rodape_CordeFundo As Color = Color.FromArgb(31, 30, 68)
        Public Shared mensagem_CorDotexto As Color = Color.Gainsboro
        Public Shared Licenciado_CorDotexto As Color = Color.Gainsboro

        Public Shared DataValidade_CorDotexto As Color = Color.Gainsboro

    End Structure

End Module
