' Eleven action kinds, covering DNS, contacts, locks and whois, valued zero to ten.
Namespace Tasks
Public Enum TipoAccion
    DNSReplace
    DNSServers
    DNSDelete
    ContactRegistrant
    ContactAdmin
    ContactTech
    ContactBilling
    Autos
    Lock
    Whois
    NicHandle
End Enum
End Namespace
