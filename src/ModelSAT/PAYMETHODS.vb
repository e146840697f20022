Namespace ModelSAT
''' <summary>
''' Tipos de pago: os números son os id dos tipos da táboa t6 da conta.
''' </summary>
Public Enum PAYMETHODS
    Contado = 1
    Tarjeta = 2
    eMonedero = 4
End Enum
End Namespace
