' Six change kinds, with DNSs fixed at zero and the rest counting up.
Namespace XmlRpc
Public Enum TipoCambio
    DNSs = 0
    Contactos
    Autos
    Bloqueos
    Whois
    NicHandles
End Enum
End Namespace
