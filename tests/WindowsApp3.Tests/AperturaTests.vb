''' <summary>
''' Apertura de la ventana, los campos que reaccionan al escribir o elegir y las reglas de la
''' carga: estado y transporte, BEE, clasificación, ruta.
''' </summary>
Public Class AperturaTests

    Private Shared Function Textos(c As ComboBox) As String()
        Return c.Items.Cast(Of Object).Select(Function(i) c.GetItemText(i)).ToArray()
    End Function

    Private Shared Sub Coste(revision As Integer, agencia As Integer, base As Decimal, disponibilidad As Decimal, suplemento As Decimal, total As Decimal)
        Insertar("prts_coste_transportistas", "id_propio", Porte, "revision", revision, "id_agencia", agencia, "precio_base", base,
                 "disponibilidad", disponibilidad, "suplemento", suplemento, "aereo_maritimo", 0, "total", total)
    End Sub

    <Fact>
    Public Sub AbrirPorteAgencia()
        PorteCon("Agencia", 1, "1")
        Valor("UPDATE prts_cabecera_portes SET id_asunto = 2")
        Insertar("asuntos", "id_asunto", 4, "asunto", "Obra Acabada", "estado_asunto_libro", "Terminado")
        Bulto(1, 1200, 30, "8")
        Bulto(2, 600, 30, "8")
        ' Un bulto cuyo origen ya no está entre las direcciones se lista con el origen vacío.
        Bulto(3, 900, 30, "8")
        Valor("UPDATE prts_bultos SET origen = 9 WHERE orden_bulto = 3")
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                Assert.Equal({"Obra Norte", "Obra Sur"}, Textos(v.ComboBoxAsuntoDatosGenerales))
                Assert.Equal("Obra Sur", v.ComboBoxAsuntoDatosGenerales.Text)
                Assert.Equal("Almacén Madrid", v.ComboBox1.Text)
                Assert.Equal("Almacén Coruña", v.ComboBox2.Text)
                Assert.Equal("Luis Gil", v.ComboBox3.Text)
                Assert.True(v.RadioButtonMaterialesDatosGenerales.Checked)
                Assert.Equal("Agencia", v.Label46.Text)
                Dim filas = v.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(f) Not f.IsNewRow).ToList()
                Assert.Equal({"1|Almacén Madrid|1200|1", "2|Almacén Madrid|600|2", "3||900|3"},
                             filas.Select(Function(f) f.Cells(1).Value & "|" & f.Cells(3).Value & "|" & f.Cells(5).Value & "|" & f.Cells(18).Value))
                Assert.Equal("3", v.TextBox3.Text)
                Assert.True(v.CheckBox5.Checked)
                Assert.True(v.Button1.Enabled And v.Button3.Enabled And v.Button4.Enabled And v.Button5.Enabled)
                Assert.Equal({"MRW", "SEUR", "NACEX", "TNT", "Transportes Norte", "Transportes Sur"}, Textos(v.ComboBox4))
                Assert.Equal({"08:30", "10:00", "12:00", "13:30", "14:00", "19:00"}, Textos(v.ComboBox5))
                Assert.Equal("", v.ComboBox4.Text & v.ComboBox5.Text)
                Assert.Empty(Mensajes)
            End Sub)
    End Sub

    ''' <summary>
    ''' Costes guardados: dos de la revisión 0 (Transportes Norte 5, Transportes Sur 6) y uno de la
    ''' revisión 1, que no debe aparecer.
    ''' </summary>
    <Fact>
    Public Sub AbrirPorteCamionConCostes()
        PorteCon("Camión", 1)
        Coste(0, 5, 300, 20, 0, 320)
        Coste(0, 6, 250, 0, 15, 265)
        Coste(1, 1, 999, 0, 0, 999)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                Assert.Equal("Camión", v.Label46.Text)
                For Each c In {v.ComboBox6, v.ComboBox7, v.ComboBox8, v.ComboBox9}
                    Assert.Equal({"MRW", "SEUR", "NACEX", "TNT", "Transportes Norte", "Transportes Sur"}, Textos(c))
                    Assert.True(c.Enabled)
                Next
                Assert.Equal({"Transportes Norte", "300", "20", "0", "0", "320"},
                             {v.ComboBox6.Text, v.TextBox79.Text, v.TextBox78.Text, v.TextBox77.Text, v.TextBox76.Text, v.TextBox80.Text})
                Assert.Equal({"Transportes Sur", "250", "0", "15", "0", "265"},
                             {v.ComboBox7.Text, v.TextBox103.Text, v.TextBox102.Text, v.TextBox101.Text, v.TextBox100.Text, v.TextBox99.Text})
                Assert.Equal("", v.ComboBox8.Text & v.TextBox98.Text & v.ComboBox9.Text & v.TextBox93.Text)
                Assert.True(v.TextBox79.Enabled And v.TextBox78.Enabled And v.TextBox77.Enabled And v.TextBox103.Enabled And v.TextBox102.Enabled And v.TextBox101.Enabled)
                Assert.False(v.CheckBox2.Enabled Or v.TextBox106.Enabled)
                Assert.Empty(Mensajes)
            End Sub)
    End Sub

    <Fact>
    Public Sub AbrirModoEspera()
        Maestros()
        Insertar("asuntos", "id_asunto", 4, "asunto", "Obra Acabada", "estado_asunto_libro", "Terminado")
        Insertar("asuntos", "id_asunto", 5, "asunto", "Obra Sin Estado", "estado_asunto_libro", Nothing)
        EnVentana(
            Sub()
                Dim v = AbrirEspera(Empleado)
                Assert.Equal({"Almacén Madrid", "Almacén Coruña"}, Textos(v.ComboBox1))
                Assert.Equal({"Almacén Madrid", "Almacén Coruña"}, Textos(v.ComboBox2))
                Assert.Equal({"Obra Norte", "Obra Sur"}, Textos(v.ComboBoxAsuntoDatosGenerales))
                Assert.Equal({"", "", "", ""}, {v.ComboBox1.Text, v.ComboBox2.Text, v.ComboBox3.Text, v.ComboBoxAsuntoDatosGenerales.Text})
                Assert.Equal("100", v.TextBox2.Text)
                Assert.Empty(Mensajes)
            End Sub)
    End Sub

    <Fact>
    Public Sub DimensionesYVolumen()
        PorteCon("Agencia", 1)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                v.TextBox4.Text = "1200"
                v.TextBox5.Text = "800"
                v.TextBox6.Text = "1000"
                Assert.Equal("3.000,00", v.TextBox1.Text)
                Assert.Equal("0,960", v.TextBox10.Text)
                ' Un lado con decimales entra en la suma; un texto que no es número se avisa y deja
                ' las sumas como estaban.
                v.TextBox4.Text = "1200,5"
                Assert.Equal("3.000,50", v.TextBox1.Text)
                v.TextBox5.Text = "8o0"
                Assert.Equal("3.000,50|0,960", v.TextBox1.Text & "|" & v.TextBox10.Text)
                Assert.StartsWith("Error: ", Mensajes.Single())
            End Sub)
    End Sub

    <Fact>
    Public Sub OpcionesDePaquete()
        PorteCon("Agencia", 1)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                v.RadioButtonPaqueteBultos.Checked = True
                Assert.True(v.GroupBox8.Enabled)
                v.RadioButtonPaletBultos.Checked = True
                Assert.False(v.GroupBox8.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub MediosDeCargaSeCopian()
        Maestros()
        EnVentana(
            Sub()
                Dim v = AbrirEspera(Empleado)
                v.TextBox9.Text = "Carretilla"
                Assert.Equal("Carretilla", v.TextBox25.Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' Agencia habilita los botones solo en estado 1; Camión, Furgón y Portacontenedor en
    ''' cualquier estado menor que 5. Button2 queda siempre deshabilitado. Cada caso añade, tras el
    ''' estado abierto, uno cerrado (fecha_fin) que daría el resultado contrario si se leyera. Agencia
    ''' carga servicios y deja los transportistas cerrados; los camiones al revés; solo
    ''' Portacontenedor abre CheckBox2 y TextBox106.
    ''' </summary>
    <Theory>
    <InlineData("Agencia", 1, True)>
    <InlineData("Agencia", 4, False)>
    <InlineData("Camión", 4, True)>
    <InlineData("Furgón", 5, False)>
    <InlineData("Portacontenedor", 4, True)>
    <InlineData("Portacontenedor", 5, False)>
    Public Sub BotonesSegunEstadoYTransporte(transporte As String, estado As Integer, botones As Boolean)
        PorteCon(transporte, estado)
        Insertar("prts_estados_porte", "id_propio", Porte, "revision", 0, "id_tipo_estado", If(botones, 5, 1),
                 "fecha_inicio", New DateTime(2026, 11, 1), "fecha_fin", New DateTime(2026, 11, 2), "cod_empleado", 7)
        Dim agencia = transporte = "Agencia"
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                Assert.Equal(transporte, v.Label46.Text)
                Assert.Equal({botones, False, botones, botones, botones},
                             {v.Button1.Enabled, v.Button2.Enabled, v.Button3.Enabled, v.Button4.Enabled, v.Button5.Enabled})
                Assert.Equal(If(agencia, 6, 0), v.ComboBox5.Items.Count)
                Assert.Equal(If(agencia, 0, 6), v.ComboBox9.Items.Count)
                Assert.Equal({Not agencia, agencia}, {v.ComboBox6.Enabled, v.TextBox32.Enabled})
                Assert.Equal({transporte = "Portacontenedor", transporte = "Portacontenedor"}, {v.CheckBox2.Enabled, v.TextBox106.Enabled})
                Assert.Empty(Mensajes)
            End Sub)
    End Sub

    ''' <summary>
    ''' incluye_BEE NULL deja CheckBox5 sin marcar; cualquier otro valor, también "0", lo marca.
    ''' </summary>
    <Theory>
    <InlineData(Nothing, False)>
    <InlineData("0", True)>
    Public Sub CasillaBEE(bee As String, marcado As Boolean)
        PorteCon("Camión", 1, bee)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                Assert.Equal(marcado, v.CheckBox5.Checked)
            End Sub)
    End Sub

    ''' <summary>
    ''' Se marca la opción cuyo texto es exactamente clasificacion_envio; un valor distinto de
    ''' todos (aquí en minúsculas) no marca ninguna.
    ''' </summary>
    <Theory>
    <InlineData("Envío cliente", "RadioButtonEnvioClienteDatosGenerales")>
    <InlineData("Correspondencia", "RadioButtonCorrespondenciaAsuntoDatosGenerales")>
    <InlineData("Herramientas", "RadioButtonHerramientasAsuntoDatosGenerales")>
    <InlineData("materiales", "")>
    Public Sub ClasificacionMarcada(clasificacion As String, opcion As String)
        PorteCon("Agencia", 1)
        Valor("UPDATE prts_cabecera_portes SET clasificacion_envio = @p0", clasificacion)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                Dim marcadas = v.GroupBoxClasificacionEnvioAsuntoDatosGenerales.Controls.OfType(Of RadioButton).Where(Function(r) r.Checked).Select(Function(r) r.Name)
                Assert.Equal(If(opcion = "", New String() {}, {opcion}), marcadas)
            End Sub)
    End Sub

    ''' <summary>
    ''' Ruta Origen, punto 1, Destino: el punto entra en las listas de origen y de destino, pero
    ''' lo elegido es el elemento Origen y el Destino, aunque el Destino no sea el primero de su
    ''' lista; la persona de contacto puede ser un contacto externo.
    ''' </summary>
    <Fact>
    Public Sub RutaConPuntoYContactoExterno()
        PorteCon("Agencia", 1)
        Insertar("prts_direcciones_envio", "id_direccionDelegacion", 3, "id_delegacion", 1, "nombre_direccion", "Nave Lugo")
        Valor("DELETE FROM prts_elementos_ruta")
        Insertar("prts_elementos_ruta", "id_ruta", Ruta, "id_direccionDelegacion", 1, "odp", "Origen", "Persona_contacto", 7)
        Insertar("prts_elementos_ruta", "id_ruta", Ruta, "id_direccionDelegacion", 3, "odp", "punto 1", "Persona_contacto", 7)
        Insertar("prts_elementos_ruta", "id_ruta", Ruta, "id_direccionDelegacion", 2, "odp", "Destino", "Persona_contacto", 100)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                Assert.Equal({"Almacén Madrid", "Nave Lugo"}, Textos(v.ComboBox1))
                Assert.Equal({"Nave Lugo", "Almacén Coruña"}, Textos(v.ComboBox2))
                Assert.Equal({"Almacén Madrid", "Almacén Coruña", "Cliente Externo"}, {v.ComboBox1.Text, v.ComboBox2.Text, v.ComboBox3.Text})
                Assert.Equal({1, 2}, {CInt(v.ComboBox1.SelectedValue), CInt(v.ComboBox2.SelectedValue)})
            End Sub)
    End Sub

    ''' <summary>
    ''' En el modo de espera los lados vacíos cuentan 0: 1500 + vacío + 200.
    ''' </summary>
    <Fact>
    Public Sub DimensionesConLadoVacio()
        Maestros()
        EnVentana(
            Sub()
                Dim v = AbrirEspera(Empleado)
                v.TextBox4.Text = "1500"
                v.TextBox6.Text = "200"
                Assert.Equal("1.700,00", v.TextBox1.Text)
                Assert.Equal("0,000", v.TextBox10.Text)
            End Sub)
    End Sub
End Class
