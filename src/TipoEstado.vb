''' <summary>
''' Five run states, Pendiente zero through Error four, with Error bracketed as a keyword.
''' </summary>
Public Enum TipoEstado
    Pendiente
    Ejecutando
    Finalizada
    Cancelada
    [Error]
End Enum
