Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Translates

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("solviLia.Translates", GetType(Translates).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Activo() As String
            Get
                Return ResourceManager.GetString("Activo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Actualizando_base_de_datos_local() As String
            Get
                Return ResourceManager.GetString("Actualizando_base_de_datos_local", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Actualizando_tabla_tal__() As String
            Get
                Return ResourceManager.GetString("Actualizando_tabla_tal__", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Actualizando_tablas_o_cancelar() As String
            Get
                Return ResourceManager.GetString("Actualizando_tablas_o_cancelar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property admin() As String
            Get
                Return ResourceManager.GetString("admin", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Administrativo() As String
            Get
                Return ResourceManager.GetString("Administrativo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Alguna_de_estas_etiquetas() As String
            Get
                Return ResourceManager.GetString("Alguna_de_estas_etiquetas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Alta() As String
            Get
                Return ResourceManager.GetString("Alta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property apellidos() As String
            Get
                Return ResourceManager.GetString("apellidos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property autorenovacion() As String
            Get
                Return ResourceManager.GetString("autorenovacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Cancelada() As String
            Get
                Return ResourceManager.GetString("Cancelada", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Cargando_tareas_pendientes() As String
            Get
                Return ResourceManager.GetString("Cargando_tareas_pendientes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property comienza_con() As String
            Get
                Return ResourceManager.GetString("comienza_con", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property contiene() As String
            Get
                Return ResourceManager.GetString("contiene", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Copia_de_seguridad_de_la_tabla___() As String
            Get
                Return ResourceManager.GetString("Copia_de_seguridad_de_la_tabla___", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Copia_de_seguridad_o_cancelar() As String
            Get
                Return ResourceManager.GetString("Copia_de_seguridad_o_cancelar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Crear_usuario___() As String
            Get
                Return ResourceManager.GetString("Crear_usuario___", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Deberia_actualizar_la_version_() As String
            Get
                Return ResourceManager.GetString("Deberia_actualizar_la_version_", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Desactivado() As String
            Get
                Return ResourceManager.GetString("Desactivado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property distintValues() As String
            Get
                Return ResourceManager.GetString("distintValues", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property dominio() As String
            Get
                Return ResourceManager.GetString("dominio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ejecutando_n_de_m() As String
            Get
                Return ResourceManager.GetString("Ejecutando_n_de_m", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ejecutar_tareas_pendientes() As String
            Get
                Return ResourceManager.GetString("Ejecutar_tareas_pendientes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Eliminar_etiquetas_con_dominios() As String
            Get
                Return ResourceManager.GetString("Eliminar_etiquetas_con_dominios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Eliminar_etiquetas_sin_dominios() As String
            Get
                Return ResourceManager.GetString("Eliminar_etiquetas_sin_dominios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property email_del_admin() As String
            Get
                Return ResourceManager.GetString("email_del_admin", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property email_registrante() As String
            Get
                Return ResourceManager.GetString("email_registrante", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property empresa() As String
            Get
                Return ResourceManager.GetString("empresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property En_ejecucion() As String
            Get
                Return ResourceManager.GetString("En_ejecucion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property En_proceso_de_traslado_a_Sytatro() As String
            Get
                Return ResourceManager.GetString("En_proceso_de_traslado_a_Sytatro", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property entre_fechas() As String
            Get
                Return ResourceManager.GetString("entre_fechas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Error_al_abrir_la_conexion_() As String
            Get
                Return ResourceManager.GetString("Error_al_abrir_la_conexion_", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Error_al_cargar_el_DataSet_() As String
            Get
                Return ResourceManager.GetString("Error_al_cargar_el_DataSet_", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Error_al_cargar_los_datos_() As String
            Get
                Return ResourceManager.GetString("Error_al_cargar_los_datos_", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Error_desconocido() As String
            Get
                Return ResourceManager.GetString("Error_desconocido", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Error_simple() As String
            Get
                Return ResourceManager.GetString("Error_simple", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Espere_a_que_se_actualice_la_base_de_datos() As String
            Get
                Return ResourceManager.GetString("Espere_a_que_se_actualice_la_base_de_datos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property estado() As String
            Get
                Return ResourceManager.GetString("estado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property facturacion() As String
            Get
                Return ResourceManager.GetString("facturacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property fin() As String
            Get
                Return ResourceManager.GetString("fin", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Finalizada() As String
            Get
                Return ResourceManager.GetString("Finalizada", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Finalizada_la_actualizacion_de_la_tabla___() As String
            Get
                Return ResourceManager.GetString("Finalizada_la_actualizacion_de_la_tabla___", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Finalizada_la_carga_de_tareas_pendientes() As String
            Get
                Return ResourceManager.GetString("Finalizada_la_carga_de_tareas_pendientes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Finalizada_la_carga_de_tareas_pendientes_con_errores_() As String
            Get
                Return ResourceManager.GetString("Finalizada_la_carga_de_tareas_pendientes_con_errores_", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Finalizada_restauracion_conectar_nuevo() As String
            Get
                Return ResourceManager.GetString("Finalizada_restauracion_conectar_nuevo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Finalizando_la_conexion_() As String
            Get
                Return ResourceManager.GetString("Finalizando_la_conexion_", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Guardando_acciones_pendentes() As String
            Get
                Return ResourceManager.GetString("Guardando_acciones_pendentes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ha_finalizado_la_actualizacion_de_las_tablas() As String
            Get
                Return ResourceManager.GetString("Ha_finalizado_la_actualizacion_de_las_tablas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ha_finalizado_la_copia_de_seguridad_de_las_tablas() As String
            Get
                Return ResourceManager.GetString("Ha_finalizado_la_copia_de_seguridad_de_las_tablas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ha_finalizado_la_restauracion_de_la_copia_de_seguridad_de_las_tablas() As String
            Get
                Return ResourceManager.GetString("Ha_finalizado_la_restauracion_de_la_copia_de_seguridad_de_las_tablas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Hay_1_accion_pendiente() As String
            Get
                Return ResourceManager.GetString("Hay_1_accion_pendiente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Hay_n_acciones_pendientes() As String
            Get
                Return ResourceManager.GetString("Hay_n_acciones_pendientes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property igual_a() As String
            Get
                Return ResourceManager.GetString("igual_a", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Informacion_del_dominio_tal() As String
            Get
                Return ResourceManager.GetString("Informacion_del_dominio_tal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Iniciando_la_actualizacion_de_las_tablas() As String
            Get
                Return ResourceManager.GetString("Iniciando_la_actualizacion_de_las_tablas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Iniciando_la_copia_de_seguridad_de_las_tablas() As String
            Get
                Return ResourceManager.GetString("Iniciando_la_copia_de_seguridad_de_las_tablas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Iniciando_la_restauracion_de_la_copia_de_seguridad_de_las_tablas() As String
            Get
                Return ResourceManager.GetString("Iniciando_la_restauracion_de_la_copia_de_seguridad_de_las_tablas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Insertanto_datos_en___() As String
            Get
                Return ResourceManager.GetString("Insertanto_datos_en___", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Introduzca_el_dominio_que_desea_buscar() As String
            Get
                Return ResourceManager.GetString("Introduzca_el_dominio_que_desea_buscar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Introduzca_el_nombre_del_contacto_que_desea_buscar() As String
            Get
                Return ResourceManager.GetString("Introduzca_el_nombre_del_contacto_que_desea_buscar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Introduzca_el_nombre_del_servidor_DNS_que_desea_buscar() As String
            Get
                Return ResourceManager.GetString("Introduzca_el_nombre_del_servidor_DNS_que_desea_buscar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Introduzca_la_fecha_de_expiración_que_desea_buscar() As String
            Get
                Return ResourceManager.GetString("Introduzca_la_fecha_de_expiración_que_desea_buscar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Introduzca_la_fecha_del_dominio_que_desea_buscar() As String
            Get
                Return ResourceManager.GetString("Introduzca_la_fecha_del_dominio_que_desea_buscar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property La_pantalla_se_cerrara_Guardar() As String
            Get
                Return ResourceManager.GetString("La_pantalla_se_cerrara_Guardar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property La_validacion_no_es_correcta() As String
            Get
                Return ResourceManager.GetString("La_validacion_no_es_correcta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Lector_PDF_Ayuda() As String
            Get
                Return ResourceManager.GetString("Lector_PDF_Ayuda", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Meses_tantos() As String
            Get
                Return ResourceManager.GetString("Meses_tantos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Meses_un() As String
            Get
                Return ResourceManager.GetString("Meses_un", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property N() As String
            Get
                Return ResourceManager.GetString("N", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ninguna_de_estas_etiquetas() As String
            Get
                Return ResourceManager.GetString("Ninguna_de_estas_etiquetas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property no_contiene() As String
            Get
                Return ResourceManager.GetString("no_contiene", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No_debe_existir_la_tabla() As String
            Get
                Return ResourceManager.GetString("No_debe_existir_la_tabla", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No_hay_acciones_pendientes() As String
            Get
                Return ResourceManager.GetString("No_hay_acciones_pendientes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No_hay_elementos_que_mostrar() As String
            Get
                Return ResourceManager.GetString("No_hay_elementos_que_mostrar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No_hay_excel() As String
            Get
                Return ResourceManager.GetString("No_hay_excel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No_hay_filtros_busqueda() As String
            Get
                Return ResourceManager.GetString("No_hay_filtros_busqueda", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No_se_pueden_modificar_los_datos_del_contacto_tal() As String
            Get
                Return ResourceManager.GetString("No_se_pueden_modificar_los_datos_del_contacto_tal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No_se_utiliza_APR() As String
            Get
                Return ResourceManager.GetString("No_se_utiliza_APR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No_se_utiliza_ENV() As String
            Get
                Return ResourceManager.GetString("No_se_utiliza_ENV", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No_se_utiliza_PDR() As String
            Get
                Return ResourceManager.GetString("No_se_utiliza_PDR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No_se_utiliza_RDP() As String
            Get
                Return ResourceManager.GetString("No_se_utiliza_RDP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No_tiene_informacion_de_metodos_de_pago() As String
            Get
                Return ResourceManager.GetString("No_tiene_informacion_de_metodos_de_pago", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property nombre() As String
            Get
                Return ResourceManager.GetString("nombre", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Numero_dominios() As String
            Get
                Return ResourceManager.GetString("Numero_dominios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Obteniendo_datos_para___() As String
            Get
                Return ResourceManager.GetString("Obteniendo_datos_para___", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Pendiente() As String
            Get
                Return ResourceManager.GetString("Pendiente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Pendiente_de_alta() As String
            Get
                Return ResourceManager.GetString("Pendiente_de_alta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Pendiente_de_aprobacion() As String
            Get
                Return ResourceManager.GetString("Pendiente_de_aprobacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Por_autorrenovacion() As String
            Get
                Return ResourceManager.GetString("Por_autorrenovacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Por_contacto_secundario_asignado() As String
            Get
                Return ResourceManager.GetString("Por_contacto_secundario_asignado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Por_DNS_asignadas() As String
            Get
                Return ResourceManager.GetString("Por_DNS_asignadas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Por_fecha_de_caducidad() As String
            Get
                Return ResourceManager.GetString("Por_fecha_de_caducidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Por_terminacion() As String
            Get
                Return ResourceManager.GetString("Por_terminacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Por_tipo_de_servicio() As String
            Get
                Return ResourceManager.GetString("Por_tipo_de_servicio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Por_titular_asignado() As String
            Get
                Return ResourceManager.GetString("Por_titular_asignado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Proceso_cancelado() As String
            Get
                Return ResourceManager.GetString("Proceso_cancelado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Realizando_copia_seguridad() As String
            Get
                Return ResourceManager.GetString("Realizando_copia_seguridad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Recomendamos_actualizar_la_version_() As String
            Get
                Return ResourceManager.GetString("Recomendamos_actualizar_la_version_", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property registrante() As String
            Get
                Return ResourceManager.GetString("registrante", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Renovacion() As String
            Get
                Return ResourceManager.GetString("Renovacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Restaurando_copia_de_seguridad() As String
            Get
                Return ResourceManager.GetString("Restaurando_copia_de_seguridad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Restaurando_la_tabla___() As String
            Get
                Return ResourceManager.GetString("Restaurando_la_tabla___", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property S() As String
            Get
                Return ResourceManager.GetString("S", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Se_ha_cancelado_la_ejecucion_del_proceso() As String
            Get
                Return ResourceManager.GetString("Se_ha_cancelado_la_ejecucion_del_proceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SE_TERMINARON_DE_guardar_las_acciones_pendientes() As String
            Get
                Return ResourceManager.GetString("SE_TERMINARON_DE_guardar_las_acciones_pendientes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Se_va_actualizar_la_version_() As String
            Get
                Return ResourceManager.GetString("Se_va_actualizar_la_version_", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Seleccione_las_etiquetas_de_los_dominios_que_desea_buscar() As String
            Get
                Return ResourceManager.GetString("Seleccione_las_etiquetas_de_los_dominios_que_desea_buscar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property soporte() As String
            Get
                Return ResourceManager.GetString("soporte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tareas_pendientes_continuar_restauracion() As String
            Get
                Return ResourceManager.GetString("Tareas_pendientes_continuar_restauracion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tecnico() As String
            Get
                Return ResourceManager.GetString("Tecnico", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property termina_en() As String
            Get
                Return ResourceManager.GetString("termina_en", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tiene_que_indicar_cada_cuantas_horas_se_actualizan_los_datos() As String
            Get
                Return ResourceManager.GetString("Tiene_que_indicar_cada_cuantas_horas_se_actualizan_los_datos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property tipo_contacto() As String
            Get
                Return ResourceManager.GetString("tipo_contacto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property tipo_contratacion() As String
            Get
                Return ResourceManager.GetString("tipo_contratacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property tipo_producto() As String
            Get
                Return ResourceManager.GetString("tipo_producto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Todas_estas_etiquetas() As String
            Get
                Return ResourceManager.GetString("Todas_estas_etiquetas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Traslado() As String
            Get
                Return ResourceManager.GetString("Traslado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ultima_actualizacion_() As String
            Get
                Return ResourceManager.GetString("Ultima_actualizacion_", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ultima_actualizacion_no_es_correcta() As String
            Get
                Return ResourceManager.GetString("Ultima_actualizacion_no_es_correcta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ultimo_backup_() As String
            Get
                Return ResourceManager.GetString("Ultimo_backup_", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WebException() As String
            Get
                Return ResourceManager.GetString("WebException", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XMLRPC_Exception_Auth() As String
            Get
                Return ResourceManager.GetString("XMLRPC_Exception_Auth", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XMLRPC_Exception_Command() As String
            Get
                Return ResourceManager.GetString("XMLRPC_Exception_Command", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XMLRPC_Exception_Data() As String
            Get
                Return ResourceManager.GetString("XMLRPC_Exception_Data", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XMLRPC_Exception_Structure() As String
            Get
                Return ResourceManager.GetString("XMLRPC_Exception_Structure", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
