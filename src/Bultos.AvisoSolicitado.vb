' Builds and sends the "requested" notice for one porte from this form, and loads the agency list
' into three combo boxes. mandar_email_solicitado reads the porte id from TextBox45 and the
' revision from TextBox46. It first gathers recipients into formportes.destinatarios, then
' collects attachment data into adjuntos and rel_nombre. It then refills seven shared DataTables
' and hands them to FormPortes.comvertToHTML and a Funciones instance for sending. The shared
' connection cnx is opened on demand and closed between stages, and the shared reader lect serves
' both email lookups. Each cargaAgenciastr method binds the same agency query to a different combo
' box.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the chosen service text in the shared serviciob field, then calls
    ''' diferencia_opcion_elegida, so that call runs after serviciob already holds the new
    ''' selection.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs)



        serviciob = ComboBox5.Text
        diferencia_opcion_elegida()
    End Sub

    ''' <summary>
    ''' Builds and sends the "requested" notice for the porte whose id is in TextBox45. Recipients
    ''' are appended to formportes.destinatarios, then the shared tables are refilled and rendered
    ''' to HTML. Any failure is shown in a message box and raised again to the caller.
    ''' </summary>
    Public Sub mandar_email_solicitado()

        Dim destinos As String = Nothing
        Dim asuntoemail As String = Nothing
        Dim htmlemail As String = Nothing
        ' Origendelegacion and Destinodelegacion are set only inside the two delegation loops
        ' below and end up holding the last row's delegation; both are then used in the subject.
        Dim Origendelegacion As String
        Dim Destinodelegacion As String

        Try
            ' The connection is opened only when it is closed, so a connection that is already
            ' open is reused as it stands.
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim estadoportes As String = "solicitado"
            Dim correoportes As String = "portes@transportes.example"
            ' The recipient list is not cleared here and this address is added without a Contains
            ' check, so entries already in the list stay and a second call adds this address
            ' again.
            formportes.destinatarios.Add(correoportes)
            Dim emaildatoscontorigen As String = Nothing
            Dim consultaemailsolicitante As String
            ' Finds the requester's email by going from the porte header's solicitante to the
            ' employee. The f_fin IS NULL filter keeps only open phone-line rows, so a requester
            ' with no open line gives no row here.
            consultaemailsolicitante = "SELECT
	lt.num_largo,
	ez.email 
FROM
	historico_lineas_empleados AS hle
	LEFT JOIN lineas_telefonicas AS lt ON lt.id_linea = hle.id_linea
	LEFT JOIN empleados AS em ON em.cod_empleado = hle.id_empleado
	LEFT JOIN emails_zimbra AS ez ON ez.id_email = em.id_email 
    LEFT JOIN prts_cabecera_portes AS cp ON cp.solicitante=em.cod_empleado
WHERE
cp.id_porte_cabecera = @idPorte And hle.f_fin Is NULL"

            Dim cmdemailsolicitante As New MySqlCommand(consultaemailsolicitante, cnx.conexion)
            cmdemailsolicitante.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            lect = cmdemailsolicitante.ExecuteReader()

            ' Only the email from the last row read is kept. With no rows, or no email in the last
            ' row, the variable stays Nothing and no address is added.
            Do While lect.Read()
                emaildatoscontorigen = IIf(IsDBNull(lect("email")), Nothing, lect("email"))

            Loop

            lect.Close()

            If emaildatoscontorigen IsNot Nothing Then
                If Not formportes.destinatarios.Contains(emaildatoscontorigen) Then
                    formportes.destinatarios.Add(emaildatoscontorigen)
                End If
            End If

            Dim emaildatoscontorigen1 As String = Nothing
            Dim consultaemailcontact As String

            ' Same joins without the f_fin filter, so a requester with no open phone line still
            ' yields an email. When the first query already found that address, the Contains check
            ' keeps it from being added twice.
            consultaemailcontact = "SELECT
	ez.email 
FROM
	historico_lineas_empleados AS hle
	LEFT JOIN lineas_telefonicas AS lt ON lt.id_linea = hle.id_linea
	LEFT JOIN empleados AS em ON em.cod_empleado = hle.id_empleado
	LEFT JOIN emails_zimbra AS ez ON ez.id_email = em.id_email 
LEFT JOIN prts_cabecera_portes AS cp ON cp.solicitante=em.cod_empleado
WHERE
cp.id_porte_cabecera = @idPorte"

            Dim cmdemailcontact As New MySqlCommand(consultaemailcontact, cnx.conexion)
            cmdemailcontact.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            lect = cmdemailcontact.ExecuteReader()

            Do While lect.Read()
                emaildatoscontorigen1 = IIf(IsDBNull(lect("email")), Nothing, lect("email"))

            Loop

            lect.Close()

            If emaildatoscontorigen1 IsNot Nothing Then
                If Not formportes.destinatarios.Contains(emaildatoscontorigen1) Then
                    formportes.destinatarios.Add(emaildatoscontorigen1)
                End If
            End If


            Dim tablaemailOrigenDelegacion As New DataTable
            Dim consultaemailOrigenDelegacion As String
            ' Returns one row per origin address of the porte's bundles, with the email of the
            ' route's 'Origen' contact person. The er.odp condition in WHERE drops any bundle
            ' whose route has no 'Origen' element, although the join is a LEFT JOIN.
            consultaemailOrigenDelegacion = "SELECT
	bl.id_ruta,
	bl.Origen,
	em.nombre_completo,
	de.id_delegacion,
    d.cod_delegacion,
	d.delegacion,
	ez.email AS emailPorigen,
    er.Fecha_llegada,
	COUNT( bl.id_bulto ) AS ctabultos 
FROM
	prts_bultos AS bl
	LEFT JOIN prts_direcciones_envio AS de ON de.id_direccionDelegacion = bl.Origen
	LEFT JOIN delegaciones AS d ON d.id_delegacion = de.id_delegacion 
	LEFT JOIN prts_elementos_ruta AS er ON er.id_ruta = bl.id_ruta
	LEFT JOIN empleados AS em ON em.cod_empleado = er.Persona_contacto
	LEFT JOIN emails_zimbra AS ez ON ez.id_email = em.id_email

WHERE
	bl.id_porte_cabecera = @idPorte AND er.odp= 'Origen'
GROUP BY
	bl.Origen"


            Dim adapterOrigenDelegacion As New MySqlDataAdapter(consultaemailOrigenDelegacion, cnx.conexion)
            adapterOrigenDelegacion.SelectCommand.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            adapterOrigenDelegacion.Fill(tablaemailOrigenDelegacion)


            For Each rowOrigenDelegacion As Object In tablaemailOrigenDelegacion.Rows
                Dim Formato_Fecha_Llegada_a_Mostrar = FormatDateTime(rowOrigenDelegacion("Fecha_llegada"), DateFormat.ShortDate)

                ' Overwritten on every row. For example, with two origin rows, Coruña then Sines,
                ' the subject later shows Sines.
                Origendelegacion = rowOrigenDelegacion("delegacion")

                ' A DBNull email is never found by Contains, so the inner test is what skips it,
                ' together with empty strings.
                If Not formportes.destinatarios.Contains(rowOrigenDelegacion("emailPorigen")) Then
                    If Not (IIf(IsDBNull(rowOrigenDelegacion("emailPorigen")), "", rowOrigenDelegacion("emailPorigen")) = "") Then
                        formportes.destinatarios.Add(rowOrigenDelegacion("emailPorigen"))
                    End If
                End If

                ' Warehouse mailbox for the delegation. Coruña and Sines get fixed addresses; any
                ' other name is lowercased into the local part, so "Vigo" gives almacen.vigo.
                ' Without its fixed case, Coruña's built local part would be almacen.coruña.
                If rowOrigenDelegacion("delegacion") = "Coruña" Then

                    Dim origencor = "almacen.coruna@transportes.example"

                    If Not formportes.destinatarios.Contains(origencor) Then
                        formportes.destinatarios.Add(origencor)
                    End If


                ElseIf rowOrigenDelegacion("delegacion") = "Sines" Then

                    Dim origensines = "armazem.sines@transportes-pt.example"

                    If Not formportes.destinatarios.Contains(origensines) Then
                        formportes.destinatarios.Add(origensines)
                    End If
                Else

                    Dim origenalmacen = "almacen." & LCase(rowOrigenDelegacion("delegacion")) & "@transportes.example"

                    If Not formportes.destinatarios.Contains(origenalmacen) Then
                        formportes.destinatarios.Add(origenalmacen)
                    End If
                End If

            Next




            Dim tablaemailDestinoDelegacion As New DataTable
            Dim consultaemailDestinoDelegacion As String

            ' One row per destination address. The person's email is found by matching the
            ' employee's full name exactly against PersonaDestino, so a name that differs in any
            ' character yields no address. There is no odp filter here, unlike the origin query.
            consultaemailDestinoDelegacion = "SELECT
	bl.id_ruta,
	bl.Destino,
	bl.PersonaDestino,
	de.id_delegacion,
	d.delegacion,
	ez.email AS emailPdest,
	COUNT( id_bulto ) AS ctabultos 
	
FROM
	prts_bultos AS bl
	LEFT JOIN prts_ruta AS r ON r.id_ruta = bl.id_ruta
	LEFT JOIN prts_direcciones_envio AS de ON de.id_direccionDelegacion = bl.Destino
	LEFT JOIN delegaciones AS d ON d.id_delegacion = de.id_delegacion
	LEFT JOIN empleados AS em ON em.nombre_completo = bl.PersonaDestino
	LEFT JOIN emails_zimbra AS ez ON ez.id_email=em.id_email
WHERE
	bl.id_porte_cabecera = @idPorte 
GROUP BY
	bl.Destino"


            Dim adapterDestinoLugar As New MySqlDataAdapter(consultaemailDestinoDelegacion, cnx.conexion)
            adapterDestinoLugar.SelectCommand.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            adapterDestinoLugar.Fill(tablaemailDestinoDelegacion)


            For Each rowDestinoDelegacion As Object In tablaemailDestinoDelegacion.Rows
                Destinodelegacion = rowDestinoDelegacion("delegacion")


                If Not formportes.destinatarios.Contains(rowDestinoDelegacion("emailPdest")) Then
                    If Not (IIf(IsDBNull(rowDestinoDelegacion("emailPdest")), "", rowDestinoDelegacion("emailPdest")) = "") Then
                        formportes.destinatarios.Add(rowDestinoDelegacion("emailPdest"))
                    End If
                End If


                ' Same warehouse rule as on the origin side. When origin and destination share a
                ' delegation, the Contains check keeps a single copy of its mailbox.
                If rowDestinoDelegacion("delegacion") = "Coruña" Then

                    Dim destinocor = "almacen.coruna@transportes.example"

                    If Not formportes.destinatarios.Contains(destinocor) Then
                        formportes.destinatarios.Add(destinocor)
                    End If


                ElseIf rowDestinoDelegacion("delegacion") = "Sines" Then

                    Dim destinosines = "armazem.sines@transportes-pt.example"

                    If Not formportes.destinatarios.Contains(destinosines) Then
                        formportes.destinatarios.Add(destinosines)
                    End If
                Else

                    Dim destinoalmacen = "almacen." & LCase(rowDestinoDelegacion("delegacion")) & "@transportes.example"

                    If Not formportes.destinatarios.Contains(destinoalmacen) Then
                        formportes.destinatarios.Add(destinoalmacen)
                    End If
                End If

            Next


            'Limpiamos las tablas que lleva por defecto y que son compartidas con otras funciones.

            tablaemail.Clear()
            ' These tables are shared with other functions and Fill adds rows to whatever a table
            ' already holds. Clearing them first keeps rows from an earlier porte out of this
            ' notice.
            tablaemaildestino.Clear()
            tablaemailorigen.Clear()
            tablaemail.Clear()
            tablaemailestados.Clear()
            tablaemailgenerales.Clear()
            tablaemailcontorigen.Clear()
            tablaemailcontdestino.Clear()

            ' Reopens only if something above closed the connection.
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            'Adjuntos  por prts_uploads_portes AS up

            Dim adjuntos_a_mandar As DataTable = New DataTable
            Dim consultaAdjuntos As String
            ' Attachment records of the porte, joined to the upload table for file name and
            ' extension.
            consultaAdjuntos = "SELECT up.*, u.* FROM prts_uploads_portes AS up
LEFT JOIN uploads AS u ON u.id_upload=up.id_upload
WHERE up.id_propio = @idPorte"
            Dim adapterAdjuntos As MySqlDataAdapter = New MySqlDataAdapter(consultaAdjuntos, cnx.conexion)
            adapterAdjuntos.SelectCommand.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            adapterAdjuntos.Fill(adjuntos_a_mandar)
            rel_nombre.Clear()
            For Each row As Object In adjuntos_a_mandar.Rows
                'todo funciona con estas 3 variables globales:

                adjuntos.Add("/var/www/html/portalSolvirel/uploads/portes/" & row("id_upload") & "." & row("extension"))
                ' For example, id_upload 57 with extension pdf and nombre_fichero "albaran" adds a
                ' server path ending in 57.pdf to adjuntos, and maps key "57" to "albaran.pdf" in
                ' rel_nombre.
                rel_nombre.Add(row("id_upload").ToString, row("nombre_fichero") & "." & row("extension"))

            Next


            ' The attachment lists are complete at this point. They are passed to the Funciones
            ' constructor on the next statement, together with the argument 2.
            cnx.cerrarConexion()

            'Parece que la opcion 3 es la de llegada.

            Dim automail1 As Funciones = New Funciones(adjuntos, rel_nombre, 2)

            ' Reopened for the content queries below, since it was just closed.
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            Dim consultabultos As String
            ' Bundle rows go into tablaemail. The aliases carry the units, kilograms for weight
            ' and millimetres for the three sizes.
            consultabultos = "SELECT 
bl.orden_bulto,
bl.peso AS 'Peso(Kg)',
bl.largo AS 'Largo(mm)',
bl.alto AS 'Alto(mm)',
bl.ancho AS 'Ancho(mm)',
bl.tipo_bulto,
bl.apilable,
bl.fragil,
bl.documentacion,
bl.paletizado,
bl.clasificacion,
bl.PersonaDestino
FROM prts_bultos as bl
WHERE bl.id_porte_cabecera = @idPorte"
            Dim adapterbultos As MySqlDataAdapter = New MySqlDataAdapter(consultabultos, cnx.conexion)
            adapterbultos.SelectCommand.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            adapterbultos.Fill(tablaemail)

            Dim consultaorigen As String
            ' GROUP BY on the porte id collapses all bundles into one row, so when bundles have
            ' different origins only one pickup address appears. The destination query below does
            ' the same for the delivery address.
            consultaorigen = "SELECT 
r.Fecha_salida AS 'Fecha de Recogida',
de_o.nombre_direccion,
bl.medios_carga,
bl.medios_descarga,
r.camion,
r.observaciones,
de_o.calle AS Direccion_de_Recogida,
de_o.numero,
de_o.escalera,
de_o.puerta,
de_o.cod_postal,
de_o.localidad,
de_o.provincia,
de_o.pais
FROM prts_bultos as bl
LEFT JOIN prts_direcciones_envio AS de_o ON de_o.id_direccionDelegacion=bl.Origen
LEFT JOIN prts_ruta AS r ON r.id_ruta=bl.id_ruta
WHERE bl.id_porte_cabecera = @idPorte GROUP BY bl.id_porte_cabecera"
            Dim adapterorigen As MySqlDataAdapter = New MySqlDataAdapter(consultaorigen, cnx.conexion)
            adapterorigen.SelectCommand.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            adapterorigen.Fill(tablaemailorigen)

            Dim consultadestino As String
            consultadestino = "SELECT 
r.Fecha_entrada AS 'Fecha de Entrega',
de_o.nombre_direccion,
de_o.calle AS Direccion_de_Entrega,
de_o.numero,
de_o.escalera,
de_o.puerta,
de_o.cod_postal,
de_o.localidad,
de_o.provincia,
de_o.pais
FROM prts_bultos as bl
LEFT JOIN prts_direcciones_envio AS de_o ON de_o.id_direccionDelegacion=bl.Destino
LEFT JOIN prts_ruta AS r ON r.id_ruta=bl.id_ruta
WHERE bl.id_porte_cabecera = @idPorte GROUP BY bl.id_porte_cabecera"
            Dim adapterdestino As MySqlDataAdapter = New MySqlDataAdapter(consultadestino, cnx.conexion)
            adapterdestino.SelectCommand.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            adapterdestino.Fill(tablaemaildestino)


            Dim consultaestados As String
            consultaestados = "SELECT 
te.tipo_estado,
ep.fecha_inicio,
e.nombre_completo
FROM prts_estados_porte as ep
LEFT JOIN prts_tipos_estado AS te ON te.id_tipo_estado=ep.id_tipo_estado
LEFT JOIN empleados AS e ON e.cod_empleado=ep.cod_empleado
WHERE ep.id_propio = @idPorte"
            Dim adapterestados As MySqlDataAdapter = New MySqlDataAdapter(consultaestados, cnx.conexion)
            adapterestados.SelectCommand.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            adapterestados.Fill(tablaemailestados)

            Dim consultagenerales As String
            ' With no GROUP BY, the COUNT makes this a single row per call. For example, a porte
            ' with three bundles gives Total_Bultos 3.
            consultagenerales = "SELECT 
ast.asunto AS Asunto,
cp.clasificacion_envio,
cp.palabra_clave,
dp.entrega_agencia AS Agencia,
dp.entrega_servicio AS Servicio,
COUNT(b.orden_bulto) AS Total_Bultos
FROM prts_datos_porte as dp
LEFT JOIN prts_cabecera_portes AS cp ON cp.id_propio=dp.id_porte_cabecera AND cp.revision_porte=dp.revision_porte
LEFT JOIN asuntos AS ast ON ast.id_asunto=cp.id_asunto
LEFT JOIN prts_bultos AS b ON b.id_porte_cabecera=dp.id_porte_cabecera
WHERE dp.id_porte_cabecera = @idPorte"
            Dim adaptergenerales As MySqlDataAdapter = New MySqlDataAdapter(consultagenerales, cnx.conexion)
            adaptergenerales.SelectCommand.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            adaptergenerales.Fill(tablaemailgenerales)

            Dim consultacontactosorigen As String

            ' The phone-line history is joined without an end-date filter, so a contact with
            ' several lines appears once per line. The destination contact query below behaves the
            ' same way.
            consultacontactosorigen = "SELECT
	e.nombre_completo AS Contacto,
	lt.num_largo AS Telefono,
	ez.email,
    er.horario AS 'Horario de Recogida'
FROM
	prts_elementos_ruta AS er
	LEFT JOIN prts_ruta AS r ON r.id_ruta = er.id_ruta
	LEFT JOIN empleados AS e ON e.cod_empleado = er.Persona_contacto
	LEFT JOIN historico_lineas_empleados AS hle ON hle.id_empleado = e.cod_empleado
	LEFT JOIN lineas_telefonicas AS lt ON lt.id_linea = hle.id_linea
	LEFT JOIN emails_zimbra AS ez ON ez.id_email = e.id_email 
WHERE
	r.id_porte_cabecera = @idPorte AND er.odp = 'Origen'"


            Dim adapterorigenconta As MySqlDataAdapter = New MySqlDataAdapter(consultacontactosorigen, cnx.conexion)
            adapterorigenconta.SelectCommand.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            adapterorigenconta.Fill(tablaemailcontorigen)


            Dim consultacontactosdestino As String

            consultacontactosdestino = "SELECT
	e.nombre_completo AS Contacto,
	lt.num_largo AS Telefono,
	ez.email,
    er.horario AS 'Horario de Entrega'
FROM
	prts_elementos_ruta AS er
	LEFT JOIN prts_ruta AS r ON r.id_ruta = er.id_ruta
	LEFT JOIN empleados AS e ON e.cod_empleado = er.Persona_contacto
	LEFT JOIN historico_lineas_empleados AS hle ON hle.id_empleado = e.cod_empleado
	LEFT JOIN lineas_telefonicas AS lt ON lt.id_linea = hle.id_linea
	LEFT JOIN emails_zimbra AS ez ON ez.id_email = e.id_email 
WHERE
	r.id_porte_cabecera = @idPorte AND er.odp = 'Destino'"

            Dim adapterdestinoconta As MySqlDataAdapter = New MySqlDataAdapter(consultacontactosdestino, cnx.conexion)
            adapterdestinoconta.SelectCommand.Parameters.AddWithValue("@idPorte", TextBox45.Text)
            adapterdestinoconta.Fill(tablaemailcontdestino)


            ' For example, a list holding two addresses a and b becomes "a; b".
            destinos = String.Join("; ", formportes.destinatarios.ToArray())


            ' A revision of "0" gives a subject with no prefix. For example, revision "2", asunto
            ' "Traslado" and delegations Coruña and Sines give "Rev. 2. PORTE: Traslado
            ' (Solicitado) Coruña a Sines".
            If TextBox46.Text = "0" Then
                asuntoemail = " PORTE: " & ComboBoxAsuntoDatosGenerales.Text & " (Solicitado) " & Origendelegacion & " a " & Destinodelegacion

            Else

                asuntoemail = "Rev. " & TextBox46.Text & ". PORTE: " & ComboBoxAsuntoDatosGenerales.Text & " (Solicitado) " & Origendelegacion & " a " & Destinodelegacion
            End If

            ' The seven freshly filled tables are passed in a fixed order, followed by 2 and the
            ' state text "solicitado". Any reordering has to match comvertToHTML's parameter list.
            htmlemail = FormPortes.comvertToHTML(tablaemailorigen, tablaemaildestino, tablaemail, tablaemailestados, tablaemailgenerales, tablaemailcontorigen, tablaemailcontdestino, 2, estadoportes)


            ' Sends with the Funciones instance that was built earlier from the attachment lists.
            automail1.EnvioMail(destinos, asuntoemail, htmlemail)


            cnx.cerrarConexion()

        Catch ex As Exception
            ' Err.Number and Err.Description describe the exception just caught.
            MsgBox("Error numero " & Err.Number & ": " & Err.Description)
            ' Closes the shared reader if one was opened, so that the connection can be closed
            ' afterwards.
            If lect IsNot Nothing Then lect.Close()
            cnx.cerrarConexion()
            ' The caller must not go on as if the notice had been sent.
            Throw
        End Try


    End Sub
    ''' <summary>
    ''' Binds the agency list to ComboBox6, showing agencia and holding id_agencia as the value.
    ''' Each loader fills its own DataTable. Combo boxes bound to one shared table on the same form
    ''' would move their selections together.
    ''' </summary>
    Private Sub cargaAgenciastr01()

        Try

            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            Dim tabla As New DataTable
            Dim consulta As String
            consulta = "SELECT id_agencia, agencia FROM agencias_de_transporte"
            Dim adapter As New MySqlDataAdapter(consulta, cnx.conexion)
            adapter.Fill(tabla)
            ComboBox6.DataSource = tabla
            ComboBox6.DisplayMember = "agencia"   'le indicamos el dato que queremos mostrar en el comboBox
            ComboBox6.ValueMember = "id_agencia"    'le indicamos el valor que queremos que tenga
            cnx.cerrarConexion()

        Catch ex As MySqlException
            ' Server errors show the MySQL error number; other errors show only the message.
            ' Neither is raised again, so after a failure the combo box stays unbound and the
            ' caller carries on.
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch e As Exception
            MsgBox("Error: " & e.Message)
            cnx.cerrarConexion()
        End Try
    End Sub
    ''' <summary>
    ''' Same load as cargaAgenciastr01, bound to ComboBox7 through a separate table.
    ''' </summary>
    Private Sub cargaAgenciastr02()

        Try

            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            Dim tabla As New DataTable
            Dim consulta As String
            consulta = "SELECT id_agencia, agencia FROM agencias_de_transporte"
            Dim adapter As New MySqlDataAdapter(consulta, cnx.conexion)
            adapter.Fill(tabla)
            ComboBox7.DataSource = tabla
            ComboBox7.DisplayMember = "agencia"   'le indicamos el dato que queremos mostrar en el comboBox
            ComboBox7.ValueMember = "id_agencia"    'le indicamos el valor que queremos que tenga
            cnx.cerrarConexion()

        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch e As Exception
            MsgBox("Error: " & e.Message)
            cnx.cerrarConexion()
        End Try
    End Sub
    ''' <summary>
    ''' Same load as cargaAgenciastr01, bound to ComboBox8 through a separate table.
    ''' </summary>
    Private Sub cargaAgenciastr03()

        Try

            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            Dim tabla As New DataTable
            Dim consulta As String
            consulta = "SELECT id_agencia, agencia FROM agencias_de_transporte"
            Dim adapter As New MySqlDataAdapter(consulta, cnx.conexion)
            adapter.Fill(tabla)
            ComboBox8.DataSource = tabla
            ComboBox8.DisplayMember = "agencia"   'le indicamos el dato que queremos mostrar en el comboBox
            ComboBox8.ValueMember = "id_agencia"    'le indicamos el valor que queremos que tenga
            cnx.cerrarConexion()

        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch e As Exception
            MsgBox("Error: " & e.Message)
            cnx.cerrarConexion()
        End Try
    End Sub


End Class
