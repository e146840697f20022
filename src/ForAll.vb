' Holds program-wide state and lookup tables used by the forms and the task queue. ExecutorAgent
' is the Executor that runs queued tasks, and actLogin is the session it reads. Each table
' property builds its collection on first read and returns that same instance afterwards.
' ChangeCulture drops the two tables built from translated resources, so the next read rebuilds
' them in the new language. GetTranslatedValue chooses a table or a rule by column name to turn a
' stored code into display text.
Imports System.Reflection
Imports System.Globalization
Public Module ForAll
    ''' <summary>
    ''' The Executor reads this for the window Tag, the update type, the remote call and the pending
    ''' task list.
    ''' </summary>
    Public actLogin As LoginInfo
    Public Log As Boolean = False
    Public ViewFullInfo As Boolean = False
    ''' <summary>
    ''' Built when the module initializes. Executor's DoWork and ExecuteTask call back through this
    ''' field, so tasks have to be added to this same instance to run.
    ''' </summary>
    Public ExecutorAgent As Executor = New Executor()
    Public thThreadingUpdate As System.Threading.Thread
    Public thThreadingBackup As System.Threading.Thread
    Public DH As AppConfig = AppConfig.Instancia
    Public k_badColor As Color = Color.FromArgb(237, 202, 202)
    Public k_ColorSelected As Color = Color.FromArgb(206, 255, 191)
    Public Const k_DeleteValue As String = "<Eliminar_Valor>"
    Public ReleaseVersion As Boolean = True
    Public k_SaveSerialized As Boolean = False

    ''' <summary>
    ''' Only the status and contract tables hold resource text, so only they are reset here. The
    ''' product suffixes, action lists and contact field names don't depend on the culture and are
    ''' kept.
    ''' </summary>
    Public Sub ChangeCulture()
        dictTranslateEstado = Nothing
        dictTranslateContratacion = Nothing

    End Sub
    Public Const WriteFileLog As Boolean = True
    Private dictTranslateTipo As Dictionary(Of String, String)
    ''' <summary>
    ''' Maps three-letter product codes to domain suffixes. Some codes share a suffix (ESE and ESP
    ''' both give .es, ECU and EUC both give .eu.com), so the table can't be inverted.
    ''' Dictionary.Add throws on a duplicate key, so any new code has to be unique or the first read
    ''' fails.
    ''' </summary>
    Public ReadOnly Property TranslateTipoProducto As Dictionary(Of String, String)
        Get
            If dictTranslateTipo Is Nothing Then
                dictTranslateTipo = New Dictionary(Of String, String)
                dictTranslateTipo.Add("COM", ".com")
                dictTranslateTipo.Add("CMX", ".com.mx")
                dictTranslateTipo.Add("CUK", ".co.uk")
                dictTranslateTipo.Add("NET", ".net")
                dictTranslateTipo.Add("ORG", ".org")
                dictTranslateTipo.Add("ESE", ".es")
                dictTranslateTipo.Add("ESP", ".es")
                dictTranslateTipo.Add("ESC", ".com.es")
                dictTranslateTipo.Add("ESO", ".org.es")
                dictTranslateTipo.Add("ESN", ".nom.es")
                dictTranslateTipo.Add("ESG", ".gob.es")
                dictTranslateTipo.Add("ESU", ".edu.es")
                dictTranslateTipo.Add("BIZ", ".biz")
                dictTranslateTipo.Add("US0", ".us")
                dictTranslateTipo.Add("INF", ".info")
                dictTranslateTipo.Add("WS0", ".ws")
                dictTranslateTipo.Add("CC0", ".cc")
                dictTranslateTipo.Add("CN0", ".cn")
                dictTranslateTipo.Add("BZ0", ".bz")
                dictTranslateTipo.Add("TV0", ".tv")
                dictTranslateTipo.Add("NAM", ".name")
                dictTranslateTipo.Add("0EU", ".eu")
                dictTranslateTipo.Add("CAT", ".cat")
                dictTranslateTipo.Add("MOB", ".mobi")
                dictTranslateTipo.Add("ECU", ".eu.com")
                dictTranslateTipo.Add("EUC", ".eu.com")
                dictTranslateTipo.Add("ME0", ".me")
                dictTranslateTipo.Add("IT0", ".it")
                dictTranslateTipo.Add("TEL", ".tel")
                dictTranslateTipo.Add("GL0", ".gl")
                dictTranslateTipo.Add("PT0", ".pt")
                dictTranslateTipo.Add("PTC", ".com.pt")
            End If
            Return dictTranslateTipo
        End Get
    End Property

    Private lColsDNS As List(Of Tasks.TipoAccion)
    ''' <summary>
    ''' The same list instance is returned on every read, so a caller that adds or removes entries
    ''' changes it for all later callers; the contact list below behaves the same way.
    ''' </summary>
    Public ReadOnly Property ColActionsDNSs As List(Of Tasks.TipoAccion)
        Get
            If lColsDNS Is Nothing Then
                lColsDNS = New List(Of Tasks.TipoAccion)
                lColsDNS.Add(Tasks.TipoAccion.DNSDelete)
                lColsDNS.Add(Tasks.TipoAccion.DNSReplace)
                lColsDNS.Add(Tasks.TipoAccion.DNSServers)
            End If
            Return lColsDNS
        End Get
    End Property
    Private lColsContacts As List(Of Tasks.TipoAccion)
    Public ReadOnly Property ColActionsContacts As List(Of Tasks.TipoAccion)
        Get
            If lColsContacts Is Nothing Then
                lColsContacts = New List(Of Tasks.TipoAccion)
                lColsContacts.Add(Tasks.TipoAccion.ContactAdmin)
                lColsContacts.Add(Tasks.TipoAccion.ContactBilling)
                lColsContacts.Add(Tasks.TipoAccion.ContactRegistrant)
                lColsContacts.Add(Tasks.TipoAccion.ContactTech)
            End If
            Return lColsContacts
        End Get
    End Property


    Private dictFieldsContacts As Serializing.ListKeyValue
    ''' <summary>
    ''' Pairs local column names with contact field names, for example nombre with FirstName and nif
    ''' with Identificacion; built once on first read.
    ''' </summary>
    Public ReadOnly Property ColFieldsContacts As Serializing.ListKeyValue
        Get
            If dictFieldsContacts Is Nothing Then
                dictFieldsContacts = New Serializing.ListKeyValue
                dictFieldsContacts.Add("nombre", "FirstName")
                dictFieldsContacts.Add("apellidos", "LastName")
                dictFieldsContacts.Add("direccion", "Address1")
                dictFieldsContacts.Add("poblacion", "City")
                dictFieldsContacts.Add("pais", "Country")
                dictFieldsContacts.Add("provincia", "StateProvince")
                dictFieldsContacts.Add("cp", "PostalCode")
                dictFieldsContacts.Add("telefono", "Phone")
                dictFieldsContacts.Add("fax", "Fax")
                dictFieldsContacts.Add("email_contacto", "EmailAddress")
                dictFieldsContacts.Add("empresa", "OrganizationName")
                dictFieldsContacts.Add("nif", "Identificacion")
            End If
            Return dictFieldsContacts
        End Get
    End Property

    Private dictTranslateEstado As Dictionary(Of String, String)
    ''' <summary>
    ''' Codes mapped to resource text read when the table is first built, so the text stays in that
    ''' language until ChangeCulture clears it. Unknown codes are handled in GetTranslatedValue, not
    ''' here.
    ''' </summary>
    Public ReadOnly Property TranslateEstado As Dictionary(Of String, String)
        Get
            If dictTranslateEstado Is Nothing Then
                dictTranslateEstado = New Dictionary(Of String, String)
                dictTranslateEstado.Add("ACT", My.Resources.Translates.Activo)
                dictTranslateEstado.Add("PDT", My.Resources.Translates.Pendiente_de_alta)
                dictTranslateEstado.Add("DST", My.Resources.Translates.Desactivado)
                dictTranslateEstado.Add("TSL", My.Resources.Translates.En_proceso_de_traslado_a_Sytatro)
                dictTranslateEstado.Add("PAP", My.Resources.Translates.Pendiente_de_aprobacion)
                dictTranslateEstado.Add("RDP", My.Resources.Translates.No_se_utiliza_RDP)
                dictTranslateEstado.Add("PDR", My.Resources.Translates.No_se_utiliza_PDR)
                dictTranslateEstado.Add("ENV", My.Resources.Translates.No_se_utiliza_ENV)
                dictTranslateEstado.Add("APR", My.Resources.Translates.No_se_utiliza_APR)

            End If
            Return dictTranslateEstado
        End Get
    End Property
    Private dictTranslateContratacion As Dictionary(Of String, String)
    Public ReadOnly Property TranslateContratacion As Dictionary(Of String, String)
        Get
            If dictTranslateContratacion Is Nothing Then
                dictTranslateContratacion = New Dictionary(Of String, String)
                dictTranslateContratacion.Add("TRA", My.Resources.Translates.Traslado)
                dictTranslateContratacion.Add("ALT", My.Resources.Translates.Alta)
                dictTranslateContratacion.Add("REN", My.Resources.Translates.Renovacion)
            End If
            Return dictTranslateContratacion
        End Get
    End Property


    Private dictSymbolsNotAllowed As Dictionary(Of Integer, String)
    ''' <summary>
    ''' Keyed by Integer rather than by character, so callers look a symbol up by its number; a
    ''' number that isn't listed makes Item throw.
    ''' </summary>
    Public ReadOnly Property SymbolsNotAllowed As Dictionary(Of Integer, String)

        Get
            If dictSymbolsNotAllowed Is Nothing Then
                dictSymbolsNotAllowed = New Dictionary(Of Integer, String)
                dictSymbolsNotAllowed.Add(220, "º")
                dictSymbolsNotAllowed.Add(222, "´")
                dictSymbolsNotAllowed.Add(186, "`")
                dictSymbolsNotAllowed.Add(187, "+")
                dictSymbolsNotAllowed.Add(191, "ç")

            End If
            Return dictSymbolsNotAllowed
        End Get
    End Property
    ''' <summary>
    ''' Message is fetched from the resources on every read rather than fixed when the exception is
    ''' created, so it follows the resource culture in effect at that moment.
    ''' </summary>
    Public Class CancelProccess
        Inherits Exception
        Public Sub New()

        End Sub
        Public Overrides ReadOnly Property Message As String
            Get
                Return My.Resources.Translates.Proceso_cancelado
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Chooses the conversion by column name. Columns without a rule are logged to the console with
    ''' their value, and the value comes back as text.
    ''' </summary>
    Public Function GetTranslatedValue(ByVal strColumnName As String, ByVal oValue As Object) As String

        Select Case strColumnName

            Case "tipo_contacto"
                Dim lTipo As New List(Of String)
                ' The value is padded to four digits, and each digit is a flag read from the
                ' right: 101 becomes 0101, which sets the last and second digits, so the result is
                ' the registrant text then the support text, comma separated. A value of 0 gives
                ' an empty string.
                Dim strAux As String = Format(oValue, "0000")
                If strAux(3) = "1" Then lTipo.Add(My.Resources.Translates.registrante)
                If strAux(2) = "1" Then lTipo.Add(My.Resources.Translates.admin)
                If strAux(1) = "1" Then lTipo.Add(My.Resources.Translates.soporte)
                If strAux(0) = "1" Then lTipo.Add(My.Resources.Translates.facturacion)
                Return String.Join(",", lTipo.ToArray)
            Case "tipo_producto"
                ' Dictionary.Item throws KeyNotFoundException for a code that isn't in the table;
                ' unlike estado, this case and the next don't catch it.
                Return TranslateTipoProducto.Item(oValue)
            Case "tipo_contratacion"
                Return TranslateContratacion.Item(oValue)
            Case "estado"
                Try
                    ' An unknown status returns the raw code prefixed with (E), so XYZ becomes
                    ' (E)XYZ.
                    Return TranslateEstado.Item(oValue)
                Catch ex As Exception
                    Return "(E)" & oValue
                End Try
            Case "autorenovacion"
                ' The value itself is the resource name, looked up in the current UI culture;
                ' ResourceManager.GetString returns Nothing when no resource has that name.
                Return My.Resources.Translates.ResourceManager.GetString(oValue, CultureInfo.CurrentUICulture)
            Case Else
                Console.WriteLine(strColumnName & "....." & oValue)
                Return oValue
        End Select



    End Function

End Module
