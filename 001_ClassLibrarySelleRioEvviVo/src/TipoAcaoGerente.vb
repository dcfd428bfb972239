''' <summary>
''' Enumerates manager action kinds, with Nenhum declared last for none.
''' </summary>
Public Enum TipoAcaoGerente
    ExclusoesAlteracoes
    GerenteGeral
    OperadorCaixa
    TransferMesa
    ABRE_FECHA_MOVIMENTO
    Nenhum
End Enum
