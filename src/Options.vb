''' <summary>
''' Defines plain data holders: DNSChange pairs a DNS name with a server and a changed flag, and
''' Contact stores a person's or organization's contact fields. Contact can copy its data into
''' another instance, and it can read or write any public field named by a string through
''' reflection.
''' </summary>
Class DNSChange
    Public DNS As String
    Public Server As String
    Public Changed As Boolean
    Sub New(ByVal strDNS As String, ByVal strServer As String, bChanged As Boolean)
        DNS = strDNS
        Server = strServer
        Changed = bChanged
    End Sub
End Class
Class Contact
    Public FirstName As String
    Public LastName As String
    Public Address1 As String
    Public City As String
    Public Country As String
    Public StateProvince As String
    Public PostalCode As String
    Public Phone As String
    Public Fax As String
    Public EmailAddress As String
    Public OrganizationName As String
    Public Identificacion As String
    ''' <summary>
    ''' Neither constructor sets this field, and CopyTo does not copy it, so it stays TriState.False
    ''' unless a caller assigns it.
    ''' </summary>
    Public CloneAdminData As TriState = TriState.False
    Sub New(ByVal strFirstName As String, ByVal strLastName As String, ByVal strAddress1 As String, ByVal strCity As String, ByVal strCountry As String, ByVal strStateProvince As String, _
            ByVal strPostalCode As String, ByVal strPhone As String, ByVal strFax As String, ByVal strEmailAddress As String, ByVal strOrganizationName As String, ByVal strIdentificacion As String)
        FirstName = strFirstName
        LastName = strLastName
        Address1 = strAddress1
        City = strCity
        Country = strCountry
        StateProvince = strStateProvince
        PostalCode = strPostalCode
        Phone = strPhone
        Fax = strFax
        EmailAddress = strEmailAddress
        OrganizationName = strOrganizationName
        Identificacion =strIdentificacion
    End Sub
    Public Sub New() 

    End Sub
    ''' <summary>
    ''' Overwrites the twelve text fields of cnt with this instance's values, and leaves
    ''' CloneAdminData alone; cnt must not be Nothing.
    ''' </summary>
    Public Sub CopyTo(ByRef cnt As Contact)
        cnt.FirstName = Me.FirstName
        cnt.LastName = Me.LastName
        cnt.Address1 = Me.Address1
        cnt.City = Me.City
        cnt.Country = Me.Country
        cnt.StateProvince = Me.StateProvince
        cnt.PostalCode = Me.PostalCode
        cnt.Phone = Me.Phone
        cnt.Fax = Me.Fax
        cnt.EmailAddress = Me.EmailAddress
        cnt.OrganizationName = Me.OrganizationName
        cnt.Identificacion = Me.Identificacion
    End Sub
    ''' <summary>
    ''' GetField matches only public instance fields by exact, case-sensitive name; an unknown name
    ''' returns Nothing and the following GetValue call throws.
    ''' </summary>
    Public Function GetReflectionValue(ByVal strField As String) As String
        Return Me.GetType().GetField(strField).GetValue(Me)
    End Function
    ''' <summary>
    ''' Only the String fields accept the value; CloneAdminData is a TriState, so SetValue rejects a
    ''' string for it.
    ''' </summary>
    Public Sub SetReflectionValue(ByVal strField As String, ByVal strValue As String)
        Me.GetType().GetField(strField).SetValue(Me, strValue)
    End Sub
End Class
