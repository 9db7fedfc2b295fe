' Loads and wires the Bultos form when it opens, and keeps its computed totals current as the user
' types. The load handler takes one of two paths on bulto_espera. With 1, it fills the address and
' subject lists into tabla21, tabla22 and tabla23 and starts with empty fields. Otherwise it takes
' the porte id, revision and route from idportebl, revisionbl and rutabl, reads the porte's stored
' data, and enables controls by transport type and current state. All queries share the class's
' cnx connection, which the helpers shown here close when done, so callers reopen it before the
' next query; TextChanged handlers attached during loading run sumadimensiones_volumenes and
' ejecutar_sumas on each edit.
Imports MySql.Data.MySqlClient

Partial Public Class Bultos
    Inherits Form

    ''' <summary>
    ''' Runs once when the form opens. The contact list in ComboBox3 is loaded first in both modes.
    ''' The final block that ticks CheckBox5 also runs in both modes, but only acts once TextBox45
    ''' holds a porte id.
    ''' </summary>
    Private Sub Bultos_Load(sender As Object, e As EventArgs) Handles Me.Load

        '-----------------------------------------------------------------------------------------------------------
        cargaPersonaDestino()

        '-------------------------------------------------------------------------------------------------------------

        If bulto_espera = 1 Then
            ' Waiting mode has no porte loaded yet, so the lists come from the full address table
            ' and the open subjects, and the fields start blank.
            cargarasuntosbl_es()
            cargardireccionorigenbl_es()
            cargardirecciondestinobl_es()

            ' The helpers bound ComboBox1, ComboBox2 and the subject combo straight to their
            ' tables; rebinding through a BindingSource replaces that with the same display and
            ' value columns.
            Dim bindingSource1 As New BindingSource()

            bindingSource1.DataSource = tabla21
            ComboBox1.DataSource = bindingSource1
            ComboBox1.DisplayMember = "nombre_direccion"
            ComboBox1.ValueMember = "id_direccionDelegacion"

            ' ComboBox2_Validated is detached in this mode and attached only when a porte is being
            ' edited.
            RemoveHandler ComboBox2.Validated, AddressOf ComboBox2_Validated
            Dim bindingSource2 As New BindingSource()

            bindingSource2.DataSource = tabla22
            ComboBox2.DataSource = bindingSource2
            ComboBox2.DisplayMember = "nombre_direccion"
            ComboBox2.ValueMember = "id_direccionDelegacion"


            Dim bindingSource3 As New BindingSource()

            bindingSource3.DataSource = tabla23
            ComboBoxAsuntoDatosGenerales.DataSource = bindingSource3
            ComboBoxAsuntoDatosGenerales.DisplayMember = "asunto"
            ComboBoxAsuntoDatosGenerales.ValueMember = "id_asunto"

            ' Only the side sum and the volume are kept live here; the cost totals of
            ' ejecutar_sumas are never hooked up in this mode.
            AddHandler TextBox4.TextChanged, AddressOf sumadimensiones_volumenes
            AddHandler TextBox5.TextChanged, AddressOf sumadimensiones_volumenes
            AddHandler TextBox6.TextChanged, AddressOf sumadimensiones_volumenes

            ' Binding selects the first row of each list, so the texts are cleared to leave
            ' nothing chosen; ComboBox3 was bound by cargaPersonaDestino at the top.
            ComboBox1.ResetText()
            ComboBox2.ResetText()
            ComboBox3.ResetText()
            ' The integer becomes the text "100", the same default weight that edit mode assigns.
            TextBox2.Text = 100
            TextBox86.Text = 0
            ComboBoxAsuntoDatosGenerales.ResetText()

        Else
            ' Edit mode: the id and revision written into TextBox45 and TextBox46 below are the
            ' parameters of every porte query that follows, so they must be set before those
            ' queries.
            AddHandler ComboBox2.Validated, AddressOf ComboBox2_Validated
            'Asignación del id y revisión del porte
            TextBox45.Text = idportebl
            TextBox46.Text = revisionbl
            'Asignación de la ruta a la que pertenece el porte
            TextBox86.Text = rutabl


            '-------------------------------------------------------------------------------------
            ' Rellena los combobox con las tablas de la base de datos
            cargar_asuntos()
            cargar_origen()
            cargar_destino()

            'Creo un nuevo objeto BindingSource
            Dim bindingSource1 As New BindingSource()
            ' cargar_origen and cargar_destino wrote the route's names before the lists were bound,
            ' and binding selects the first row, so the names are put back after binding.
            Dim origen_ruta As String = ComboBox1.Text
            Dim destino_ruta As String = ComboBox2.Text

            bindingSource1.DataSource = tabla1
            ComboBox1.DataSource = bindingSource1
            ComboBox1.DisplayMember = "nombre_direccion"
            ComboBox1.ValueMember = "id_direccionDelegacion"
            ComboBox1.Text = origen_ruta

            'Creo un nuevo objeto BindingSource
            Dim bindingSource2 As New BindingSource()

            bindingSource2.DataSource = tabla2
            ComboBox2.DataSource = bindingSource2
            ComboBox2.DisplayMember = "nombre_direccion"
            ComboBox2.ValueMember = "id_direccionDelegacion"
            ComboBox2.Text = destino_ruta


            'Creo un nuevo objeto BindingSource
            Dim bindingSource3 As New BindingSource()

            bindingSource3.DataSource = tabla
            ComboBoxAsuntoDatosGenerales.DataSource = bindingSource3
            ComboBoxAsuntoDatosGenerales.DisplayMember = "asunto"
            ComboBoxAsuntoDatosGenerales.ValueMember = "id_asunto"
            '-------------------------------------------------------------------------------------------
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            ComboBox3.ResetText()

            'OBTENCION DE LA CLASIFICACION DE ENVIO DEL PORTE QUE ESTEMOS SELECCIONANDO-----------------
            Dim clasificacion_envio As String = Nothing
            ' If several rows match, the While loop keeps the last one; with no row,
            ' clasificacion_envio stays Nothing.
            Dim consultaclasificacion_envio As String = "SELECT clasificacion_envio FROM prts_cabecera_portes WHERE  id_propio=@id_propio and revision_porte=@revision_porte"
            Using cmdClasificacion As New MySqlCommand(consultaclasificacion_envio, cnx.conexion)
                cmdClasificacion.Parameters.AddWithValue("@id_propio", TextBox45.Text)
                cmdClasificacion.Parameters.AddWithValue("@revision_porte", TextBox46.Text)
                Using lectClasificacion As MySqlDataReader = cmdClasificacion.ExecuteReader()
                    While lectClasificacion.Read
                        clasificacion_envio = lectClasificacion.Item("clasificacion_envio")
                    End While
                End Using
            End Using
            ' Every control in this group box is cast to RadioButton, and the one whose caption
            ' equals the stored classification text is checked.
            For Each ctr As Control In GroupBoxClasificacionEnvioAsuntoDatosGenerales.Controls
                Dim rb As RadioButton = CType(ctr, RadioButton)
                If rb.Text = clasificacion_envio Then
                    rb.Checked = True
                End If
            Next
            'Obtencion del tipo de transporte del porte
            Dim consultaagencia As String = "SELECT
	dp.transporte 
FROM
	prts_datos_porte AS dp
WHERE
	dp.id_porte_cabecera=@id_porte_cabecera and dp.revision_porte=@revision_porte"
            Using cmdAgencia As New MySqlCommand(consultaagencia, cnx.conexion)
                cmdAgencia.Parameters.AddWithValue("@id_porte_cabecera", TextBox45.Text)
                cmdAgencia.Parameters.AddWithValue("@revision_porte", TextBox46.Text)
                Using lectAgencia As MySqlDataReader = cmdAgencia.ExecuteReader()
                    While lectAgencia.Read
                        ' Label46 ends up with the transport type of the last matching row, and
                        ' its text picks the branch below that sets up the agency or carrier
                        ' fields.
                        Label46.Text = lectAgencia.Item("transporte")
                    End While
                End Using
            End Using

            ' activar_añadir sets Button1 from the current fields, but each transport branch below
            ' sets Button1 again by state. Its result stands only when the type is none of
            ' Agencia, Camión, Furgón or Portacontenedor.
            activar_añadir()


            'FIN OBTENCION CLASIFICACION ENVIO-------------

            'Añadir los manejadores de eventos
            AddHandler TextBox4.TextChanged, AddressOf sumadimensiones_volumenes
            AddHandler TextBox5.TextChanged, AddressOf sumadimensiones_volumenes
            AddHandler TextBox6.TextChanged, AddressOf sumadimensiones_volumenes

            ' Assigning a new DataSource changes ComboBox4's selection. Detaching the handler
            ' while cargaAgencias binds keeps ComboBox4_SelectedIndexChanged from running on that
            ' automatic change.
            RemoveHandler ComboBox4.SelectedIndexChanged, AddressOf ComboBox4_SelectedIndexChanged
            cargaAgencias()
            AddHandler ComboBox4.SelectedIndexChanged, AddressOf ComboBox4_SelectedIndexChanged

            ComboBox4.ResetText()
            ' cargaAgencias closes cnx when it finishes, so the connection is reopened here for
            ' the state query.
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            'OBTENCIÓN DEL ESTADO DEL PORTE - ESTO VA EN FUNCIÓN DE EL TIPO DE TRANSPORTE---------------------------------------------------------------------
            Dim estado As String
            ' Only the state row with no end date is the current one. estado is text but is
            ' compared with numbers below, so VB converts it: "3" counts as 3.
            Dim consultaestado As String = "SELECT
	id_tipo_estado 
FROM
	prts_estados_porte 
WHERE
	id_propio = @id_propio AND fecha_fin IS NULL"
            Using cmdEstado As New MySqlCommand(consultaestado, cnx.conexion)
                cmdEstado.Parameters.AddWithValue("@id_propio", TextBox45.Text)
                Using lectEstado As MySqlDataReader = cmdEstado.ExecuteReader()
                    While lectEstado.Read
                        estado = lectEstado.Item("id_tipo_estado")
                    End While
                End Using
            End Using

            'OBTENCIÓN DEL TIPO DE TRANSPORTE
            If Label46.Text = "Agencia" Then
                ' Same pattern as ComboBox4: the selection handler is off while cargaservicios
                ' binds, then the shown text is cleared.
                RemoveHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged
                cargaservicios()
                AddHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged
                ComboBox5.ResetText()
                ' Edits to the three sides and to these cost boxes rerun ejecutar_sumas, so
                ' TextBox4 to TextBox6 drive both this and sumadimensiones_volumenes.
                AddHandler TextBox4.TextChanged, AddressOf Me.ejecutar_sumas
                AddHandler TextBox5.TextChanged, AddressOf Me.ejecutar_sumas
                AddHandler TextBox6.TextChanged, AddressOf Me.ejecutar_sumas

                AddHandler TextBox36.TextChanged, AddressOf Me.ejecutar_sumas
                AddHandler TextBox35.TextChanged, AddressOf Me.ejecutar_sumas
                AddHandler TextBox34.TextChanged, AddressOf Me.ejecutar_sumas
                AddHandler TextBox33.TextChanged, AddressOf Me.ejecutar_sumas
                AddHandler TextBox32.TextChanged, AddressOf Me.ejecutar_sumas
                AddHandler TextBox75.TextChanged, AddressOf Me.ejecutar_sumas
                AddHandler TextBox74.TextChanged, AddressOf Me.ejecutar_sumas
                AddHandler TextBox70.TextChanged, AddressOf Me.ejecutar_sumas
                AddHandler TextBox65.TextChanged, AddressOf Me.ejecutar_sumas

                ' For an agency porte, the five buttons stay usable only in state 1; any other
                ' state disables all of them.
                If estado = 1 Then
                    Button1.Enabled = True
                    Button2.Enabled = True
                    Button3.Enabled = True
                    Button4.Enabled = True
                    Button5.Enabled = True
                Else
                    Button1.Enabled = False
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Button4.Enabled = False
                    Button5.Enabled = False
                End If

                desactivar_agencia()

            ElseIf Label46.Text = "Camión" Or Label46.Text = "Furgón" Then
                ' Carrier branch: the four carrier lists are loaded and their texts cleared, and
                ' edits to TextBox104 rerun calcularpreciokm.
                cargaAgenciastr01()
                cargaAgenciastr02()
                cargaAgenciastr03()
                cargaAgenciastr04()
                AddHandler TextBox104.TextChanged, AddressOf calcularpreciokm
                ComboBox6.ResetText()
                ComboBox7.ResetText()
                ComboBox8.ResetText()
                ComboBox9.ResetText()

                ' Carriers keep the buttons usable for every state below 5: state 4 enables them,
                ' and state 5 disables them.
                If estado < 5 Then
                    'estem en transit/transit intern
                    Button1.Enabled = True
                    Button2.Enabled = True
                    Button3.Enabled = True
                    Button4.Enabled = True
                    Button5.Enabled = True
                Else
                    Button1.Enabled = False
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Button4.Enabled = False
                    Button5.Enabled = False
                End If

                ' Carriers call activar_agencia while agencies call desactivar_agencia. The stored
                ' carrier costs are read only after the fields are set up.
                activar_agencia()
                recuperar_costes_transportistas()
            ElseIf Label46.Text = "Portacontenedor" Then
                cargaAgenciastr01()
                cargaAgenciastr02()
                cargaAgenciastr03()
                cargaAgenciastr04()

                ' The container branch repeats the carrier setup and, in addition, enables
                ' CheckBox2 and TextBox106.
                CheckBox2.Enabled = True
                TextBox106.Enabled = True
                AddHandler TextBox104.TextChanged, AddressOf calcularpreciokm
                ComboBox6.ResetText()
                ComboBox7.ResetText()
                ComboBox8.ResetText()
                ComboBox9.ResetText()
                'Activar y desactivar parámetros en función del estado
                If estado < 5 Then
                    'estem en transit/transit intern
                    Button1.Enabled = True
                    Button2.Enabled = True
                    Button3.Enabled = True
                    Button4.Enabled = True
                    Button5.Enabled = True
                Else
                    Button1.Enabled = False
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Button4.Enabled = False
                    Button5.Enabled = False
                End If

                activar_agencia()
                recuperar_costes_transportistas()

            End If


            ' This runs after every transport branch, so Button2 ends disabled even when the state
            ' enabled the other buttons. Setting the subject combo's Text to asunto then shows the
            ' porte's subject in the list filled by cargar_asuntos.
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            '------------------------------------------------------------------------------------------------------------------------
            Button2.Enabled = False

            'Asignación por defecto del peso del bulto
            TextBox2.Text = 100

            'Extraemos el asunto del porte a bultos datos generales (volumen control)
            ComboBoxAsuntoDatosGenerales.Text = asunto

            'Recuparamos los bultos si estoy en modo modificar o eliminar porte
            Dim id_porte_cabecera As Integer
            ' id_porte_cabecera keeps its default 0 when no bulto row exists, and <> Nothing on an
            ' Integer means nonzero. So extraer_bultos runs only when the porte already has
            ' bultos; rows are matched on the id alone, whatever their revision.
            Dim consultabultos As String = "SELECT id_porte_cabecera FROM prts_bultos WHERE prts_bultos.id_porte_cabecera=@id_porte_cabecera"
            Using cmdBultos As New MySqlCommand(consultabultos, cnx.conexion)
                cmdBultos.Parameters.AddWithValue("@id_porte_cabecera", TextBox45.Text)
                Using lectBultos As MySqlDataReader = cmdBultos.ExecuteReader()
                    While lectBultos.Read
                        id_porte_cabecera = lectBultos.Item("id_porte_cabecera")
                    End While
                End Using
            End Using
            If id_porte_cabecera <> Nothing Then
                extraer_bultos()
            End If


            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            'AÑADIR CONTADOR DE BULTOS
            Dim co As String = "SELECT COUNT(orden_bulto) FROM prts_bultos WHERE id_porte_cabecera=@id_porte_cabecera"
            ' COUNT always returns one row, 0 when there are no bultos, so TextBox3 is always
            ' overwritten, and rows with a null orden_bulto are not counted. The column is read by
            ' its expression text, which is its name in the result.
            Using cmdCo As New MySqlCommand(co, cnx.conexion)
                cmdCo.Parameters.AddWithValue("@id_porte_cabecera", TextBox45.Text)
                Using lectCo As MySqlDataReader = cmdCo.ExecuteReader()
                    While lectCo.Read
                        TextBox3.Text = lectCo.Item("COUNT(orden_bulto)")
                    End While
                End Using
            End Using
            cnx.cerrarConexion()
            'OBTENER LA PERSONA DE CONTACTO DEL 
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            ' The contact is taken from the route's Destino element. Setting SelectedValue looks
            ' it up among ComboBox3's cod_empleado values, which hold both employee codes and
            ' external contact ids.
            Dim cc = "SELECT
	Persona_contacto 
FROM
	prts_elementos_ruta 
WHERE
	id_ruta= @id_ruta AND odp = 'Destino'"
            Using cmdCc As New MySqlCommand(cc, cnx.conexion)
                cmdCc.Parameters.AddWithValue("@id_ruta", rutabl)
                Using lectCc As MySqlDataReader = cmdCc.ExecuteReader()

                    While lectCc.Read
                        ComboBox3.SelectedValue = lectCc.Item("Persona_contacto")
                    End While
                End Using
            End Using
            cnx.cerrarConexion()

        End If


        ' MARCAR CEHCKBOX
        If TextBox45.Text <> "" Then
            ' CheckBox5 reflects incluye_BEE for this porte revision. bee starts as the marker
            ' "a": with no row or a null value it stays "a" and the box is cleared, while any
            ' non-null value, even a zero, ticks it.
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If

            Dim bee As String = "a"
            Dim consultabee As String = "SELECT
	incluye_BEE
FROM
	prts_datos_porte
	WHERE id_porte_cabecera= @id_porte_cabecera AND revision_porte = @revision_porte"

            Using cmdBee As New MySqlCommand(consultabee, cnx.conexion)
                cmdBee.Parameters.AddWithValue("@id_porte_cabecera", TextBox45.Text)
                cmdBee.Parameters.AddWithValue("@revision_porte", TextBox46.Text)
                Using lectBee As MySqlDataReader = cmdBee.ExecuteReader()
                    While lectBee.Read
                        bee = IIf(IsDBNull(lectBee.Item("incluye_BEE")), "a", lectBee.Item("incluye_BEE"))
                    End While
                End Using
            End Using

            If bee <> "a" Then
                CheckBox5.Checked = True
            Else
                CheckBox5.Checked = False
            End If
            cnx.cerrarConexion()
        End If


    End Sub

    ''' <summary>
    ''' Loads every delivery address into the shared tabla21 for the waiting-mode origin list. Fill
    ''' adds rows to whatever tabla21 already holds, and the load handler rebinds ComboBox1 to it
    ''' through a BindingSource right after.
    ''' </summary>
    Private Sub cargardireccionorigenbl_es()

        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        Dim consultadireccionesenvio As String = "SELECT * from prts_direcciones_envio"
        Dim sqladapterdirecciones As New MySqlDataAdapter(consultadireccionesenvio, cnx.conexion)
        sqladapterdirecciones.Fill(tabla21)

        ComboBox1.DataSource = tabla21
        ComboBox1.DisplayMember = "nombre_direccion"
        ComboBox1.ValueMember = "id_direccionDelegacion"
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Same as the origin load but into tabla22 for ComboBox2, so the origin and destination lists
    ''' each have their own table.
    ''' </summary>
    Private Sub cargardirecciondestinobl_es()

        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        Dim consultadireccionesenvio As String = "SELECT * from prts_direcciones_envio"
        Dim sqladapterdirecciones As New MySqlDataAdapter(consultadireccionesenvio, cnx.conexion)
        sqladapterdirecciones.Fill(tabla22)

        ComboBox2.DataSource = tabla22
        ComboBox2.DisplayMember = "nombre_direccion"
        ComboBox2.ValueMember = "id_direccionDelegacion"
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Lists only subjects whose estado_asunto_libro is neither Cerrado nor Terminado. A row with a
    ''' null state is left out too, since a null compared with &lt;&gt; is not true in SQL.
    ''' </summary>
    Private Sub cargarasuntosbl_es()

        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        Dim consultaasuntos As String = "SELECT * from asuntos WHERE estado_asunto_libro <> 'Cerrado' AND estado_asunto_libro <> 'Terminado'"
        Dim sqladapterasuntos As New MySqlDataAdapter(consultaasuntos, cnx.conexion)
        sqladapterasuntos.Fill(tabla23)

        ComboBoxAsuntoDatosGenerales.DataSource = tabla23
        ComboBoxAsuntoDatosGenerales.DisplayMember = "asunto"
        ComboBoxAsuntoDatosGenerales.ValueMember = "id_asunto"
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' The UNION merges employees and external contacts into one list. Its columns take the names
    ''' of the first SELECT, so external ids sit under cod_empleado, the ValueMember, and UNION
    ''' drops rows whose code and name both repeat. On any error the message is shown and the
    ''' connection closed.
    ''' </summary>
    Private Sub cargaPersonaDestino()
        'se cargará tanto los empleados como los contactos externos 
        Try
            'Comprobar si la conexión está abierta o cerrada
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            'creamos un datatable para almacenar los datos
            Dim dt As New DataTable
            'consulta
            Dim consulta As String = "SELECT cod_empleado, nombre_completo FROM empleados UNION SELECT id_contacto_externo, nombre_completo FROM prts_contactos_externos"
            Dim sqladapter As New MySqlDataAdapter(consulta, cnx.conexion)
            sqladapter.Fill(dt)

            ComboBox3.DataSource = dt
            ComboBox3.DisplayMember = "nombre_completo"
            ComboBox3.ValueMember = "cod_empleado"
            cnx.cerrarConexion()

        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Fills ComboBox4 with the transport agencies, showing the name and keeping id_agencia as the
    ''' value. The load handler detaches ComboBox4_SelectedIndexChanged around this call because
    ''' assigning the DataSource selects the first agency.
    ''' </summary>
    Private Sub cargaAgencias()
        'Comprobar si la conexión está abierta o cerrada
        Try
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            'creamos un datatable para almacenar los datos
            Dim dt As New DataTable
            'consulta
            Dim consulta As String = "SELECT id_agencia, agencia FROM agencias_de_transporte"
            Dim sqladapter As New MySqlDataAdapter(consulta, cnx.conexion)
            sqladapter.Fill(dt)

            ComboBox4.DataSource = dt
            ComboBox4.DisplayMember = "agencia"
            ComboBox4.ValueMember = "id_agencia"
            cnx.cerrarConexion()

        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Fills ComboBox5 with the services in the same way. The load handler calls it only for agency
    ''' portes, with the selection handler detached.
    ''' </summary>
    Private Sub cargaservicios()
        Try
            'Comprobar si la conexión está abierta o cerrada
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            'creamos un datatable para almacenar los datos
            Dim dt As New DataTable
            'consulta
            Dim consulta As String = "SELECT id_servicios, servicio FROM prts_servicios"
            Dim sqladapter As New MySqlDataAdapter(consulta, cnx.conexion)
            sqladapter.Fill(dt)

            ComboBox5.DataSource = dt
            ComboBox5.DisplayMember = "servicio"
            ComboBox5.ValueMember = "id_servicios"
            cnx.cerrarConexion()

        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Button1 is enabled only when TextBox4, TextBox5, TextBox6 and TextBox8 are all non-empty and
    ''' a radio button with a caption is checked in GroupBoxBultosDatosRecogida. FirstOrDefault
    ''' gives Nothing when none is checked.
    ''' </summary>
    Private Sub activar_añadir()

        Dim CheckedRadioButtonTipoBulto As RadioButton = (From r As RadioButton In GroupBoxBultosDatosRecogida.Controls.OfType(Of RadioButton)()
                                               Where r.Checked).FirstOrDefault()


        ' AndAlso binds looser than And, so CheckedRadioButtonTipoBulto.Text is read only after the
        ' whole And chain, including the IsNot Nothing check, is True.
        If TextBox4.Text <> "" And TextBox5.Text <> "" And TextBox6.Text <> "" And TextBox8.Text <> "" And CheckedRadioButtonTipoBulto IsNot Nothing AndAlso CheckedRadioButtonTipoBulto.Text <> "" Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Totals one column of a group box: every TextBox in gb at the same X as sender and higher on
    ''' screen (smaller Y) is added. An empty box counts as 0, and a dot is swapped for a comma so
    ''' it reads as the decimal separator of a comma culture. Each value is rounded to two decimals
    ''' before adding, so 12.5, an empty box and 3,25 above sender give 15.75.
    ''' </summary>
    Private Function sumaagenciaservicio(sender As TextBox, gb As GroupBox) As Decimal
        ' sender is reset to 0 before summing, and it is never added to itself because its own Y
        ' is not smaller than itself.
        sender.Text = 0
        Dim resultado As Decimal = 0
        For Each y As Control In gb.Controls
            If TypeOf y Is TextBox Then
                If y.Location.X = sender.Location.X And y.Location.Y < sender.Location.Y Then
                    resultado += FormatNumber(IIf(y.Text = "", 0, y.Text.Replace(".", ",")), 2)
                End If
            End If
        Next
        Return resultado
    End Function
    ''' <summary>
    ''' Recomputes the side sum in TextBox1 and the volume in TextBox10 from the three sides in
    ''' TextBox4 to TextBox6.
    ''' </summary>
    Private Sub sumadimensiones_volumenes()
        Try
            ' Each side is empty or a number in the current culture, decimals included; other text
            ' is reported and leaves both sums as they were. 1200 + 800 + 1000 shows as 3000 with
            ' two decimals.
            TextBox1.Text = FormatNumber(Double.Parse(IIf(TextBox4.Text = "", 0, TextBox4.Text)) + Double.Parse(IIf(TextBox5.Text = "", 0, TextBox5.Text)) + Double.Parse(IIf(TextBox6.Text = "", 0, TextBox6.Text)), 2)
            ' Each side is divided by 1000 before the product, which is shown with three decimals:
            ' 1200, 800 and 1000 give 1.2 × 0.8 × 1 = 0.960. Here the text is converted by VB's
            ' implicit conversion, not by Double.Parse.
            TextBox10.Text = FormatNumber((IIf(TextBox4.Text = "", 0, TextBox4.Text) / 1000) * (IIf(TextBox5.Text = "", 0, TextBox5.Text) / 1000) * (IIf(TextBox6.Text = "", 0, TextBox6.Text) / 1000), 3)
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes every column total in GroupBox3, GroupBox6, GroupBox14 and GroupBox15 whenever a
    ''' watched box changes. The total boxes are detached first so that writing them does not
    ''' re-enter this method. The remove-then-add pair leaves at most one subscription per box, and
    ''' from the first call on, typing into a total box also triggers a recompute.
    ''' </summary>
    Private Sub ejecutar_sumas(sender As Object, e As EventArgs)

        RemoveHandler TextBox41.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox40.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox39.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox38.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox37.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox48.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox47.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox44.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox42.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox115.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox116.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox117.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox110.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox114.TextChanged, AddressOf Me.ejecutar_sumas
        RemoveHandler TextBox118.TextChanged, AddressOf Me.ejecutar_sumas

        RemoveHandler TextBox130.TextChanged, AddressOf Me.ejecutar_sumas

        ' Totals are written in this order. When a total lies above another in the same column of
        ' the same group, the lower one adds the value just written.
        TextBox41.Text = sumaagenciaservicio(TextBox41, GroupBox3).ToString
        TextBox40.Text = sumaagenciaservicio(TextBox40, GroupBox3).ToString
        TextBox39.Text = sumaagenciaservicio(TextBox39, GroupBox3).ToString
        TextBox38.Text = sumaagenciaservicio(TextBox38, GroupBox3).ToString
        TextBox37.Text = sumaagenciaservicio(TextBox37, GroupBox3).ToString
        TextBox48.Text = sumaagenciaservicio(TextBox48, GroupBox6).ToString
        TextBox47.Text = sumaagenciaservicio(TextBox47, GroupBox6).ToString
        TextBox44.Text = sumaagenciaservicio(TextBox44, GroupBox6).ToString
        TextBox42.Text = sumaagenciaservicio(TextBox42, GroupBox6).ToString
        TextBox115.Text = sumaagenciaservicio(TextBox115, GroupBox14).ToString
        TextBox116.Text = sumaagenciaservicio(TextBox116, GroupBox14).ToString
        TextBox117.Text = sumaagenciaservicio(TextBox117, GroupBox14).ToString
        TextBox110.Text = sumaagenciaservicio(TextBox110, GroupBox15).ToString
        TextBox114.Text = sumaagenciaservicio(TextBox114, GroupBox15).ToString
        TextBox118.Text = sumaagenciaservicio(TextBox118, GroupBox15).ToString
        TextBox130.Text = sumaagenciaservicio(TextBox130, GroupBox15).ToString

        AddHandler TextBox41.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox40.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox39.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox38.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox37.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox48.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox47.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox44.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox42.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox115.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox116.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox117.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox110.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox114.TextChanged, AddressOf Me.ejecutar_sumas
        AddHandler TextBox118.TextChanged, AddressOf Me.ejecutar_sumas

        AddHandler TextBox130.TextChanged, AddressOf Me.ejecutar_sumas
    End Sub


End Class
