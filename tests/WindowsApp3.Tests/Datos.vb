''' <summary>
''' Datos de prueba: un porte (id 10, revisión 0, ruta 5) de Madrid a Coruña pedido por el
''' empleado 7, con sus asuntos, direcciones, agencias y estado.
''' </summary>
Public Module Datos
    ''' <summary>
    ''' This is both id_porte_cabecera and id_propio of the header, which is why queries filter on
    ''' id_propio=10.
    ''' </summary>
    Public Const Porte As Integer = 10
    ''' <summary>
    ''' The route id shared by the route row and its two elements.
    ''' </summary>
    Public Const Ruta As Integer = 5
    ''' <summary>
    ''' This is cod_empleado 7, the porte's solicitante and origin contact, passed as text to the
    ''' window openers.
    ''' </summary>
    Public Const Empleado As String = "7"

    ''' <summary>
    ''' Todo lo común: provincias, delegaciones, direcciones, asuntos, empleados, agencias y
    ''' servicios.
    ''' </summary>
    Public Sub Maestros()
        ' Starting from an emptied base lets tests assert exact rows, counts and ids.
        VaciarBase()
        Insertar("provincias", "cod_prov", 28, "provincia", "Madrid")
        Insertar("provincias", "cod_prov", 15, "provincia", "A Coruña")
        Insertar("delegaciones", "id_delegacion", 1, "cod_delegacion", "MAD", "delegacion", "Madrid")
        Insertar("delegaciones", "id_delegacion", 2, "cod_delegacion", "COR", "delegacion", "Coruña")
        Insertar("prts_direcciones_envio", "id_direccionDelegacion", 1, "id_delegacion", 1, "nombre_direccion", "Almacén Madrid", "calle", "Calle Mayor", "numero", "1", "cod_postal", "28001", "localidad", "Madrid", "provincia", "Madrid", "pais", "España")
        Insertar("prts_direcciones_envio", "id_direccionDelegacion", 2, "id_delegacion", 2, "nombre_direccion", "Almacén Coruña", "calle", "Rúa Real", "numero", "2", "cod_postal", "15001", "localidad", "A Coruña", "provincia", "A Coruña", "pais", "España")
        ' Asunto 1 is the porte's own and fills the fixed reparto row; asunto 3 is the only closed
        ' one.
        Insertar("asuntos", "id_asunto", 1, "asunto", "Obra Norte", "estado_asunto_libro", "Abierto")
        Insertar("asuntos", "id_asunto", 2, "asunto", "Obra Sur", "estado_asunto_libro", "Abierto")
        Insertar("asuntos", "id_asunto", 3, "asunto", "Obra Vieja", "estado_asunto_libro", "Cerrado")
        Insertar("emails_zimbra", "id_email", 1, "email", "ana@transportes.example")
        Insertar("emails_zimbra", "id_email", 2, "email", "luis@transportes.example")
        Insertar("empleados", "cod_empleado", 7, "nombre_completo", "Ana Pérez", "id_email", 1)
        Insertar("empleados", "cod_empleado", 8, "nombre_completo", "Luis Gil", "id_email", 2)
        ' Contact 100 is the external destination person that waiting rows refer to.
        Insertar("prts_contactos_externos", "id_contacto_externo", 100, "nombre_completo", "Cliente Externo")
        Insertar("lineas_telefonicas", "id_linea", 1, "num_largo", "600000001")
        Insertar("historico_lineas_empleados", "id_empleado", 7, "id_linea", 1)
        ' Insertion order matters: tests use ids 1 to 4 for the first four agencies, and 5 and 6
        ' for the last two as carriers.
        For Each agencia In {"MRW", "SEUR", "NACEX", "TNT", "Transportes Norte", "Transportes Sur"}
            Insertar("agencias_de_transporte", "agencia", agencia)
        Next
        For Each servicio In {"08:30", "10:00", "12:00", "13:30", "14:00", "19:00"}
            Insertar("prts_servicios", "servicio", servicio)
        Next
        ' The state types are 1, 2 and 4; PorteCon's estado picks one of them.
        Insertar("prts_tipos_estado", "id_tipo_estado", 1, "tipo_estado", "Pendiente")
        Insertar("prts_tipos_estado", "id_tipo_estado", 2, "tipo_estado", "Solicitado")
        Insertar("prts_tipos_estado", "id_tipo_estado", 4, "tipo_estado", "En tránsito")
    End Sub

    ''' <summary>
    ''' Los maestros y un porte con el transporte y el estado abierto dados.
    ''' </summary>
    Public Sub PorteCon(transporte As String, estado As Integer, Optional bee As Object = Nothing)
        Maestros()
        ' The route leaves on 16 December and arrives on 18 December.
        Insertar("prts_ruta", "id_ruta", Ruta, "id_porte_cabecera", Porte, "Fecha_salida", New DateTime(2026, 12, 16), "Fecha_entrada", New DateTime(2026, 12, 18), "camion", "", "observaciones", "")
        ' The origin element is address 1 with contact 7, and the destination is address 2 with
        ' contact 8. Added bultos take origin, destination and PersonaDestino from these.
        Insertar("prts_elementos_ruta", "id_ruta", Ruta, "id_direccionDelegacion", 1, "odp", "Origen", "Persona_contacto", 7, "Fecha_llegada", New DateTime(2026, 12, 16), "horario", "8-14")
        Insertar("prts_elementos_ruta", "id_ruta", Ruta, "id_direccionDelegacion", 2, "odp", "Destino", "Persona_contacto", 8, "Fecha_llegada", New DateTime(2026, 12, 18), "horario", "9-13")
        ' The header carries asunto 1 and classification 'Materiales', which new bultos copy.
        Insertar("prts_cabecera_portes", "id_porte_cabecera", Porte, "id_propio", Porte, "revision_porte", 0, "id_asunto", 1, "solicitante", 7, "clasificacion_envio", "Materiales", "palabra_clave", "tubos")
        ' transporte changes how prices are computed: PrecioPorKm gets a different factor for
        ' 'Camión', 'Furgón' and 'Portacontenedor'.
        Insertar("prts_datos_porte", "id_porte_cabecera", Porte, "revision_porte", 0, "transporte", transporte, "incluye_BEE", bee)
        ' The state row uses the given estado, starting 1 December, recorded by employee 7.
        Insertar("prts_estados_porte", "id_propio", Porte, "revision", 0, "id_tipo_estado", estado, "fecha_inicio", New DateTime(2026, 12, 1), "cod_empleado", 7)
    End Sub

    ''' <summary>
    ''' Un bulto guardado del porte, de Madrid (1) a Coruña (2), de 500 de alto y 400 de ancho.
    ''' </summary>
    Public Sub Bulto(orden As Integer, largo As Integer, peso As Integer, persona As String, Optional revision As Integer = 0)
        ' The fixed fields let tests vary only largo, peso, orden and persona; revision lets a
        ' bulto belong to another revision.
        Insertar("prts_bultos", "id_porte_cabecera", Porte, "revision_porte", revision, "id_ruta", Ruta, "origen", 1, "destino", 2,
                 "largo", largo, "alto", 500, "ancho", 400, "peso", peso, "tipo_bulto", "Caja", "apilable", "Sí", "fragil", "No",
                 "documentacion", "No", "medios_carga", "Manual", "medios_descarga", "Manual", "aereo_maritimo", "No aplica",
                 "paletizado", "Correcto", "tipo_contenedor", "No aplica", "orden_bulto", orden, "clasificacion", "Materiales",
                 "PersonaDestino", persona)
    End Sub
End Module
